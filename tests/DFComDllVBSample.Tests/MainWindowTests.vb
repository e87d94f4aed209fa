Imports System.Reflection

<Collection("Program")>
Public Class MainWindowTests
    Private ReadOnly F As ProgramFixture

    Public Sub New(ByVal Fixture As ProgramFixture)
        F = Fixture
    End Sub

    <Fact>
    Public Sub Start_ShowsTheTreeAndTheSchnittstellePageBesideIt()
        F.Run(Sub()
                  ' Pages gives the program's default form instances, the same ones its own code
                  ' uses.
                  Dim Main As DFComDLLSample = Pages.DFComDLLSample
                  Assert.True(Main.Visible)
                  Assert.True(Main.TreeView1.Nodes(0).IsExpanded)
                  Dim Area As MdiClient = Main.Controls.OfType(Of MdiClient)().Single()
                  ' The MDI area is exactly FRM_SIZE, the size every page gets.
                  Assert.Equal(Area.ClientSize, FRM_SIZE)
                  ' The MDI area lies to the right of the tree, not under it.
                  Assert.True(Area.Left >= Main.TreeView1.Right)
                  Assert.Same(Pages.Schnittstelle, F.StartPage)
                  Assert.Equal(FRM_SIZE, F.StartPage.Size)
              End Sub)
    End Sub

    <Fact>
    Public Sub Tree_OpensEveryPageFillingTheArea()
        ' Keys are node paths below the root, as ClickNode expects; values are the page types
        ' those nodes must show.
        Dim Expected As New Dictionary(Of String, Type) From {
            {"Schnittstelle", GetType(Schnittstelle)}, {"Firmware Update", GetType(FirmwareUpdate)},
            {"Zeiterfassung", GetType(Zeiterfassung)}, {"Zeiterfassung\Setup laden", GetType(SetupLaden)},
            {"Zeiterfassung\Listen laden", GetType(ListenLaden)}, {"Zeiterfassung\Daten lesen", GetType(DatenLesen)},
            {"Zutrittskontrolle", GetType(Zutrittskontrolle)}, {"Zutrittskontrolle\ZK-Listen laden", GetType(ZKListenLaden)},
            {"Ping-Test", GetType(PingTest)}, {"Aktive-Connect", GetType(AktiveConnect)}, {"DLL Link Typ", GetType(LinkDLLVariation)}}
        F.Run(Sub()
                  ' The main window's load runs again (the test's list folders kept), so the clicks
                  ' start from the state the start leaves; every page twice, the second time after others.
                  Dim Listen As String = m_sListPath, ZKListen As String = m_sZKListPath
                  ' Form.OnLoad is protected, so reflection is used to raise the main window's
                  ' Load again.
                  GetType(Form).GetMethod("OnLoad", BindingFlags.NonPublic Or BindingFlags.Instance) _
                      .Invoke(Pages.DFComDLLSample, New Object() {EventArgs.Empty})
                  m_sListPath = Listen
                  m_sZKListPath = ZKListen
                  ' The reversed list followed by the forward list opens every page twice, each
                  ' time after a different page.
                  For Each Entry In Expected.Reverse().Concat(Expected)
                      ClickNode(Entry.Key)
                      Dim Page As Form = Pages.DFComDLLSample.ActiveMdiChild
                      Assert.IsType(Entry.Value, Page)
                      ' Opening a page must leave it as the only visible MDI child.
                      Assert.Equal({Page}, Pages.DFComDLLSample.MdiChildren.Where(Function(p) p.Visible))
                      Assert.Equal(New Point(0, 0), Page.Location)
                      ' Each page sits at the area's origin with FRM_SIZE, so it fills the area.
                      Assert.Equal(FRM_SIZE, Page.Size)
                  Next
              End Sub)
    End Sub

    <Fact>
    Public Sub SetupLaden_UnderEachParent_ServesThatPart()
        F.Run(Sub()
                  ClickNode("Zeiterfassung\Setup laden")
                  ' The same SetupLaden instance serves both parents: m_nThema is 1 under
                  ' Zeiterfassung and 2 under Zutrittskontrolle, and the label must follow.
                  Assert.Equal(1, m_nThema)
                  Assert.Contains("Zeiterfassung", Pages.SetupLaden.lblThema.Text)
                  ClickNode("Zutrittskontrolle\Setup laden")
                  Assert.Equal(2, m_nThema)
                  Assert.Contains("Zutrittskontrolle", Pages.SetupLaden.lblThema.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub LinkDllPage_Choice_SetsTheLinkType()
        F.Run(Sub()
                  ClickNode("DLL Link Typ")
                  Pages.LinkDLLVariation.LinkDLLANSI.Checked = True
                  ' The ANSI choice sets type 4 and Import sets type 2, each with its matching
                  ' text.
                  Assert.Equal(4, m_nLinkDLLType)
                  Assert.Equal("DLL Link Typ = ANSI", m_sLinkDLLType)
                  Pages.LinkDLLVariation.LinkDLLImport.Checked = True
                  Assert.Equal(2, m_nLinkDLLType)
                  Assert.Equal("DLL Link Typ = Import", m_sLinkDLLType)
              End Sub)
    End Sub
End Class
