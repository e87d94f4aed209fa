Imports System.IO

<Collection("Program")>
Public Class PageTests
    Private ReadOnly F As ProgramFixture

    Public Sub New(ByVal Fixture As ProgramFixture)
        F = Fixture
    End Sub

    <Fact>
    Public Sub FirmwareUpdate_UploadsAndReadsTheVersion()
        Dim Firmware As String = Path.Combine(F.NewFolder("Firmware"), "firmware.bin")
        ' The first line of the firmware file is what the version query reports after the upload.
        File.WriteAllText(Firmware, "V 4.9.7" & vbLf & "Programm" & vbLf)
        F.Run(Sub()
                  OpenChannel()
                  ClickNode("Firmware Update")
                  Dim Page As FirmwareUpdate = Pages.FirmwareUpdate
                  Page.txFirmwareFile.Text = Firmware
                  Page.btUpload.PerformClick()
                  Page.btVersion.PerformClick()
                  ' A path that doesn't exist makes the upload fail, so code 11 is the last log
                  ' line.
                  Page.txFirmwareFile.Text = Firmware & ".fehlt"
                  Page.btUpload.PerformClick()
                  CloseChannel()
                  Assert.Contains("Firmware erfolgreich geladen." & vbCrLf & "Firmware-Version: V 4.9.7", Page.rtbLog.Text)
                  Assert.EndsWith("Fehler 11: Datei oder Verbindung kann nicht geöffnet werden" & vbCrLf, Page.rtbLog.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub PingTest_AnswersOnAnOpenChannelOnly()
        F.Run(Sub()
                  ' Pinging before any channel is open must fail with code 3.
                  ClickNode("Ping-Test")
                  Pages.PingTest.btPing.PerformClick()
                  OpenChannel()
                  ' OpenChannel leaves the Schnittstelle page shown, and PerformClick acts only on
                  ' a button that can be selected, so the ping page is shown again.
                  ClickNode("Ping-Test")
                  Pages.PingTest.btPing.PerformClick()
                  CloseChannel()
                  Assert.EndsWith("Fehler 3: Schnittstelle ist geschlossen" & vbCrLf & "Ping OK" & vbCrLf, Pages.PingTest.rtbLog.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub SetupLaden_LoadsTheSetupIntoTheTerminal()
        Dim Setup As String = Path.Combine(F.NewFolder("Setup"), "Setup.txt")
        File.WriteAllText(Setup, "Datensatz;Buchung;Zeit:2:7;Ausweis:4:8" & vbLf)
        F.Run(Sub()
                  OpenChannel()
                  ClickNode("Zutrittskontrolle\Setup laden")
                  Dim Page As SetupLaden = Pages.SetupLaden
                  ' The missing file is loaded first and fails with code 11; the real file then
                  ' succeeds.
                  Page.txSetupFile.Text = Setup & ".fehlt"
                  Page.btSetupLaden.PerformClick()
                  Page.txSetupFile.Text = Setup
                  Page.btSetupLaden.PerformClick()
                  CloseChannel()
                  Assert.Contains("Fehler 11: ", Page.rtbLog.Text)
                  Assert.EndsWith("Setup erfolgreich geladen." & vbCrLf, Page.rtbLog.Text)
              End Sub)
        ' The terminal's Setup.txt must then equal the loaded file exactly.
        Assert.Equal(File.ReadAllText(Setup), F.TerminalFile("Setup.txt"))
    End Sub
End Class
