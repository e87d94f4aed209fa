Imports System.IO

<Collection("Program")>
Public Class ListenUndDatenTests
    Private ReadOnly F As ProgramFixture

    Public Sub New(ByVal Fixture As ProgramFixture)
        F = Fixture
        ' xUnit builds a new instance for each test, so every test starts with this setup: two
        ' record descriptions and three list descriptions. The last number of each field is its
        ' length, as the 18-byte record total shows.
        File.WriteAllText(Path.Combine(F.Terminal, "Setup.txt"),
            "Datensatz;Buchung;Zeit:2:7;Ausweis:4:8;Terminal:3:3" & vbLf &
            "Datensatz;Tuer;Zeit:2:7;Tuer:4:2" & vbLf &
            "Liste;Personal;1;Ausweis:4:8;Name:6:20" & vbLf &
            "Liste;Ausweise;1;Ausweis:4:8;Status:4:1" & vbLf &
            "Liste;Zutritt;2;Ausweis:4:8;Raum:4:4" & vbLf)
        ' The fixture and its terminal folder are shared across tests, so .lst files left by
        ' earlier tests are removed.
        For Each Liste As String In Directory.GetFiles(F.Terminal, "*.lst")
            File.Delete(Liste)
        Next
    End Sub

    <Fact>
    Public Sub DatenLesen_ShowsEveryPendingRecordAndLeavesNone()
        ' Three pending records; the second uses description 1, which has only two fields.
        File.WriteAllText(Path.Combine(F.Terminal, "Records.txt"),
            "0;2026-12-15 10:30:00;4711;T01" & vbLf & "1;2026-01-02 07:05:09;7" & vbLf & "0;2026-12-24 18:00:00;1234;T02" & vbLf)
        Dim Log As String = Nothing
        F.Run(Sub()
                  OpenChannel()
                  ClickNode("Zeiterfassung\Daten lesen")
                  ' The first click reads and acknowledges all three records; the second finds
                  ' none.
                  Pages.DatenLesen.btDatenLesen.PerformClick()
                  Pages.DatenLesen.btDatenLesen.PerformClick()
                  CloseChannel()
                  Log = Pages.DatenLesen.rtbLog.Text
              End Sub)
        ' Field values are padded to their described lengths, for example the 4-digit card number
        ' to 8 characters, and every field is followed by a tab.
        Assert.Contains("15.12.2026 10:30:00" & vbTab & "4711    " & vbTab & "T01" & vbTab, Log)
        ' The two-field record ends right after its second field, with the door value padded to 2
        ' characters.
        Assert.Contains(vbCrLf & "02.01.2026 07:05:09" & vbTab & "7 " & vbTab & vbCrLf, Log)
        Assert.Contains("24.12.2026 18:00:00" & vbTab & "1234    " & vbTab & "T02" & vbTab, Log)
        ' The log ends with the second click: the descriptions are listed again, followed by the
        ' empty message.
        Assert.EndsWith("3 Datensätze gelesen." & vbCrLf & "Datensatz 0: Buchung, 3 Felder, 18 Byte" & vbCrLf &
                        "Datensatz 1: Tuer, 2 Felder, 9 Byte" & vbCrLf & "Keine Datensätze vorhanden." & vbCrLf, Log)
        ' Acknowledging every record leaves the terminal's record file empty.
        Assert.Equal("", F.TerminalFile("Records.txt"))
    End Sub

    <Fact>
    Public Sub ListenLaden_SendsTheCheckedListsOnly()
        ' The name in the first line is longer than its 20-character field, and Andere.txt has no
        ' matching description.
        File.WriteAllText(Path.Combine(m_sListPath, "Personal.txt"), "815" & vbTab & "Schulze-Oberhausen-Nord" & vbLf & "4711" & vbTab & "Meier" & vbLf)
        File.WriteAllText(Path.Combine(m_sListPath, "Ausweise.txt"), "4711" & vbTab & "1" & vbLf)
        File.WriteAllText(Path.Combine(m_sListPath, "Andere.txt"), "1" & vbLf)
        Dim Rows As String() = Nothing
        F.Run(Sub()
                  OpenChannel()
                  ClickNode("Zeiterfassung\Listen laden")
                  ' The selection dialog is modal, so it is answered from the WithModal poll while
                  ' the click handler waits.
                  WithModal(AddressOf Pages.ListenLaden.btListenLaden.PerformClick,
                            Sub(Dlg)
                                Dim Auswahl As Dlg_Listenauswahl = DirectCast(Dlg, Dlg_Listenauswahl)
                                Dim Items As List(Of ListViewItem) = Auswahl.ctListView.Items.Cast(Of ListViewItem)().ToList()
                                ' The rows are taken before anything changes: both described files
                                ' start checked, and Andere.txt is not offered.
                                Rows = Items.Select(Function(i) i.Text & "=" & i.Checked.ToString).OrderBy(Function(r) r).ToArray()
                                ' Invert unchecks both files, then only Personal.txt is checked
                                ' again, so a single list must reach the terminal.
                                Auswahl.btInvert.PerformClick()
                                Items.First(Function(i) i.Text = "Personal.txt").Checked = True
                                Auswahl.OK_Button.PerformClick()
                            End Sub)
                  CloseChannel()
                  Assert.Contains("Liste Personal: 2 Einträge" & vbCrLf & "Listen erfolgreich geladen.", Pages.ListenLaden.rtbLog.Text)
              End Sub)
        Assert.Equal({"Ausweise.txt=True", "Personal.txt=True"}, Rows)
        ' Each entry is its fields joined, each padded or cut to its length: 8 for the card and 20
        ' for the name.
        Assert.Equal("815     Schulze-Oberhausen-N4711    Meier               ", F.TerminalFile("Personal.lst"))
        ' Personal.lst is the only list file, so the unchecked Ausweise list was not sent.
        Assert.Equal({Path.Combine(F.Terminal, "Personal.lst")}, Directory.GetFiles(F.Terminal, "*.lst"))
    End Sub

    <Fact>
    Public Sub ListenLaden_CancelledOrNothingChosen_SendsNothing()
        File.WriteAllText(Path.Combine(m_sListPath, "Personal.txt"), "4711" & vbTab & "Meier" & vbLf)
        F.Run(Sub()
                  OpenChannel()
                  ClickNode("Zeiterfassung\Listen laden")
                  ' Cancel is tried first. Then an empty list folder with OK gives the
                  ' nothing-chosen case.
                  WithModal(AddressOf Pages.ListenLaden.btListenLaden.PerformClick, Sub(Dlg) DirectCast(Dlg, Dlg_Listenauswahl).Cancel_Button.PerformClick())
                  Dim Listen As String = m_sListPath
                  m_sListPath = F.NewFolder("Leer")
                  WithModal(AddressOf Pages.ListenLaden.btListenLaden.PerformClick, Sub(Dlg) DirectCast(Dlg, Dlg_Listenauswahl).OK_Button.PerformClick())
                  ' The list folder is restored so later steps and tests see the one the fixture
                  ' created.
                  m_sListPath = Listen
                  CloseChannel()
                  Assert.EndsWith("Abgebrochen, es wurde nichts gesendet." & vbCrLf & "Keine Liste ausgewählt, es wurde nichts gesendet." & vbCrLf, Pages.ListenLaden.rtbLog.Text)
              End Sub)
        ' Neither case may leave a list file in the terminal.
        Assert.Empty(Directory.GetFiles(F.Terminal, "*.lst"))
    End Sub

    <Fact>
    Public Sub ZKListenLaden_SendsEveryMatchingFile()
        ' Two entries for the described ZK list, plus a file whose name matches no description.
        File.WriteAllText(Path.Combine(m_sZKListPath, "Zutritt.txt"), "4711" & vbTab & "0101" & vbLf & "815" & vbTab & "0202" & vbLf)
        File.WriteAllText(Path.Combine(m_sZKListPath, "Fremd.txt"), "1" & vbLf)
        F.Run(Sub()
                  OpenChannel()
                  ClickNode("Zutrittskontrolle\ZK-Listen laden")
                  Pages.ZKListenLaden.btZKListenLaden.PerformClick()
                  Dim Listen As String = m_sZKListPath
                  ' A second click on an empty folder must log the not-found message.
                  m_sZKListPath = F.NewFolder("Leer")
                  Pages.ZKListenLaden.btZKListenLaden.PerformClick()
                  m_sZKListPath = Listen
                  CloseChannel()
                  Assert.Contains("ZK-Liste Zutritt: 2 Einträge gesendet." & vbCrLf & "Keine ZK-Liste in ", Pages.ZKListenLaden.rtbLog.Text)
              End Sub)
        ' Card numbers are padded to 8 characters and room values to 4, with all entries joined.
        Assert.Equal("4711    0101815     0202", F.TerminalFile("Zutritt.lst"))
        Assert.Equal({Path.Combine(F.Terminal, "Zutritt.lst")}, Directory.GetFiles(F.Terminal, "*.lst"))
    End Sub
End Class
