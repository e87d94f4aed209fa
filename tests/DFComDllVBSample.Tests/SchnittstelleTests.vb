''' <summary>
''' Opens and closes channels on the Schnittstelle page over serial, TCP/IP and modem, checking the
''' main window's status line, the message boxes on bad input and the modem replies in RichDataBox.
''' OpenPingAndClose runs one open, ping and close cycle for a given connection type and field
''' value. Every test body runs through F.Run on the program's UI thread and shows the Schnittstelle
''' page first, because its buttons are clicked with PerformClick. The modem test changes the
''' channel number and sets it back to 1, since the page's fields persist across tests.
''' </summary>
<Collection("Program")>
Public Class SchnittstelleTests
    Private ReadOnly F As ProgramFixture

    Public Sub New(ByVal Fixture As ProgramFixture)
        F = Fixture
    End Sub

    Private Shared Sub OpenPingAndClose(ByVal Radio As RadioButton, ByVal Field As Control, ByVal Value As String)
        ' The page is shown first so that the radio button, field and Open/Close button can be
        ' used.
        ClickNode("Schnittstelle")
        Radio.Checked = True
        Field.Text = Value
        Pages.Schnittstelle.Open_Close.PerformClick()
        Assert.Equal("Close", Pages.Schnittstelle.Open_Close.Text)
        ' Opening also pings the terminal, and the status line must end with the ping result.
        Assert.EndsWith("Ping = OK", Pages.DFComDLLSample.txtSampleState.Text)
        Pages.Schnittstelle.Open_Close.PerformClick()
        Assert.Equal("Open", Pages.Schnittstelle.Open_Close.Text)
        ' After closing, the status line must hold exactly the no-connection text.
        Assert.Equal("Connect: Es besteht keine aktive Verbindung!", Pages.DFComDLLSample.txtSampleState.Text)
    End Sub

    <Fact>
    Public Sub Com_OpensPingsAndCloses()
        F.Run(Sub() OpenPingAndClose(Pages.Schnittstelle.rbCOM, Pages.Schnittstelle.cbComPort, "COM1"))
    End Sub

    <Fact>
    Public Sub TcpIp_OpensPingsAndCloses()
        F.Run(Sub() OpenPingAndClose(Pages.Schnittstelle.rbTCP, Pages.Schnittstelle.TargetIP, "127.0.0.1"))
    End Sub

    <Fact>
    Public Sub EmptyPortOrBadAddress_CannotBeOpened()
        F.Run(Sub()
                  ClickNode("Schnittstelle")
                  Dim Page As Schnittstelle = Pages.Schnittstelle
                  Page.rbCOM.Checked = True
                  ' An empty COM port and an out-of-range address (300 exceeds 255) both fail with
                  ' the same message box and leave the button at Open.
                  Page.cbComPort.Text = ""
                  Assert.Equal({"Schnittstelle konnte nicht geöffnet werden!"}, WithModal(AddressOf Page.Open_Close.PerformClick))
                  Page.rbTCP.Checked = True
                  Page.TargetIP.Text = "127.0.0.300"
                  Assert.Equal({"Schnittstelle konnte nicht geöffnet werden!"}, WithModal(AddressOf Page.Open_Close.PerformClick))
                  Assert.Equal("Open", Page.Open_Close.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub Modem_InitialisesDialsAndHangsUp()
        F.Run(Sub()
                  ClickNode("Schnittstelle")
                  Dim Page As Schnittstelle = Pages.Schnittstelle
                  Page.rbModem.Checked = True
                  Page.cbModemTyp.SelectedIndex = 3
                  Page.cbComPort.Text = "COM2"
                  ' A channel other than 1: dialling and hanging up go to the channel that was opened
                  Page.txChannelID.Text = "2"
                  Page.Open_Close.PerformClick()
                  Assert.Equal("Close", Page.Open_Close.Text)
                  ' GSM: at&f is echoed, then ate0 (echoed, the last echo), then three replies
                  Dim Replies As String() = Page.RichDataBox.Lines.Where(Function(l) l.EndsWith("OK  ")).ToArray()
                  ' Only lines ending in "OK" and two spaces are kept, in the order they appear.
                  Assert.Equal({"at&f   OK  ", "ate0   OK  ", "OK  ", "OK  ", "OK  "}, Replies)

                  Page.ModemInit.PerformClick()
                  ' Initialising again must still leave exactly five such lines.
                  Assert.Equal(5, Page.RichDataBox.Lines.Count(Function(l) l.EndsWith("OK  ")))

                  Page.txRufnummer.Text = ""
                  ' An empty number is refused with a message box before dialling.
                  Assert.Equal({"Sie müssen eine Rufnummer eingeben!"}, WithModal(AddressOf Page.Connection.PerformClick))
                  Page.txRufnummer.Text = "0123456"
                  ' Dialling a number must succeed without any message box.
                  Assert.Empty(WithModal(AddressOf Page.Connection.PerformClick))
                  Assert.Contains("Verbindung erfolgreich hergestellt.", Page.RichDataBox.Text)
                  ' The button switches to hang up after a connection and back to dial after
                  ' hanging up.
                  Assert.Equal("Trennen", Page.Connection.Text)
                  Page.Connection.PerformClick()
                  Assert.Equal("Wählen", Page.Connection.Text)
                  Page.Open_Close.PerformClick()
                  Assert.Equal("Open", Page.Open_Close.Text)
                  ' The channel number is reset to 1 so that later tests open the usual channel.
                  Page.txChannelID.Text = "1"
              End Sub)
    End Sub
End Class
