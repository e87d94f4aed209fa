Imports System.IO
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Starts the program the way its own start does (My.Application with the main window) on one UI
''' thread, with the terminal of the DFComDll stand-in in a new folder. Every test step runs on that
''' thread, where the program's default instances live.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public ReadOnly Terminal As String = Path.Combine(Path.GetTempPath(), "DFComTerminal-" & Guid.NewGuid().ToString("N"))
    Private Main As Form
    ''' <summary>
    ''' The page the main window showed when it started.
    ''' </summary>
    Public StartPage As Form

    Public Sub New()
        Directory.CreateDirectory(Terminal)
        Environment.SetEnvironmentVariable("DFCOM_TERMINAL", Terminal)
        Dim Started As New ManualResetEvent(False)
        Dim UiThread As New Thread(
            Sub()
                ' The first idle moment comes once the main window has loaded and shows.
                AddHandler Application.Idle, Sub()
                                                 If Main IsNot Nothing Then Return
                                                 Main = DFComDll_VB_Sample.My.MyProject.Forms.DFComDLLSample
                                                 StartPage = Main.ActiveMdiChild
                                                 Started.Set()
                                             End Sub
                DFComDll_VB_Sample.My.MyProject.Application.Run(New String() {})
            End Sub)
        UiThread.IsBackground = True
        UiThread.SetApartmentState(ApartmentState.STA)
        UiThread.Start()
        Started.WaitOne(30000)
        Run(Sub()
                m_sListPath = NewFolder("Listen")
                m_sZKListPath = NewFolder("ZK-Listen")
            End Sub)
    End Sub

    Public Sub Run(ByVal TestStep As Action)
        Main.Invoke(TestStep)
    End Sub

    ''' <summary>
    ''' A new empty folder beside the terminal.
    ''' </summary>
    Public Function NewFolder(ByVal Name As String) As String
        Dim Folder As String = Terminal & "-" & Name
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        Directory.CreateDirectory(Folder)
        Return Folder
    End Function

    ''' <summary>
    ''' A file in the terminal, or Nothing when the terminal doesn't hold it.
    ''' </summary>
    Public Function TerminalFile(ByVal Name As String) As String
        Dim FileName As String = Path.Combine(Terminal, Name)
        If File.Exists(FileName) Then Return File.ReadAllText(FileName)
        Return Nothing
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Run(Sub() Main.Close())
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

''' <summary>
''' Steps a user takes in the running program; they run on its UI thread.
''' </summary>
Friend Module UserSteps

    Friend ReadOnly Property Pages As DFComDll_VB_Sample.My.MyProject.MyForms
        Get
            Return DFComDll_VB_Sample.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Clicks a node of the main window's tree, given by its path below the root.
    ''' </summary>
    Friend Sub ClickNode(ByVal NodePath As String)
        Dim Tree As TreeView = Pages.DFComDLLSample.TreeView1
        Dim Node As TreeNode = Tree.Nodes(0)
        For Each Part As String In NodePath.Split("\"c)
            Node = Node.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = Part)
        Next
        GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance) _
            .Invoke(Tree, New Object() {New TreeNodeMouseClickEventArgs(Node, MouseButtons.Left, 1, 0, 0)})
    End Sub

    ''' <summary>
    ''' Runs a step that opens modal windows: message boxes are closed and their texts returned,
    ''' any other window is handed to Answer, which closes it.
    ''' </summary>
    Friend Function WithModal(ByVal TestStep As Action, Optional ByVal Answer As Action(Of Form) = Nothing) As List(Of String)
        Dim Texts As New List(Of String)
        Dim Answered As New HashSet(Of Form)
        Dim Poll As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler Poll.Tick,
            Sub()
                For Each Modal As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                    If Not Answered.Add(Modal) Then Continue For
                    If Modal.GetType().Name = "MessageBoxForm" Then
                        Texts.Add(CStr(Modal.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Modal)))
                        Modal.Close()
                    Else
                        Answer(Modal)
                    End If
                Next
            End Sub
        Poll.Start()
        Try
            TestStep()
        Finally
            Poll.Dispose()
        End Try
        Return Texts
    End Function

    ''' <summary>
    ''' Opens a TCP/IP channel on the Schnittstelle page, as a user does.
    ''' </summary>
    Friend Sub OpenChannel()
        CloseChannel()
        Pages.Schnittstelle.rbTCP.Checked = True
        Pages.Schnittstelle.TargetIP.Text = "127.0.0.1"
        Pages.Schnittstelle.Open_Close.PerformClick()
        Assert.Equal("Close", Pages.Schnittstelle.Open_Close.Text)
    End Sub

    Friend Sub CloseChannel()
        ClickNode("Schnittstelle")
        If Pages.Schnittstelle.Open_Close.Text = "Close" Then Pages.Schnittstelle.Open_Close.PerformClick()
    End Sub

End Module
