''' <summary>
''' Loads the list descriptions into STL, lets the user pick list files with Dlg_Listenauswahl and
''' sends the checked ones to the terminal.
''' </summary>
Public Class ListenLaden

    Private Sub ListenLaden_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then lblThema.Text = "Bereich: " & ThemaText()
    End Sub

    Private Sub btListenLaden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btListenLaden.Click
        Dim nError As Integer
        Dim nChannel As Integer = ChannelID()
        Dim nBus As Integer = BusNr()
        ' nLines is passed to MakeListBuffer for each list and then logged as the entry count: a
        ' two-line file is reported as 2 entries.
        Dim nLines As Integer

        ' If the descriptions can't be loaded, the click ends before the selection dialog opens.
        If Not LoadListDescriptions(nChannel, nBus, STL, LDCount, LDFieldCount, rtbLog) Then Return

        Dim Auswahl As New Dlg_Listenauswahl
        ' Cancelling returns before the terminal's list buffer is cleared, so nothing is built or
        ' loaded.
        If Auswahl.ShowDialog(Me) <> DialogResult.OK Then
            rtbLog.AppendText("Abgebrochen, es wurde nichts gesendet." & vbCrLf)
            Return
        End If
        ' An OK with an empty list folder gives a count of zero, and this also returns before
        ' anything is sent.
        If Auswahl.m_ListCount = 0 Then
            rtbLog.AppendText("Keine Liste ausgewählt, es wurde nichts gesendet." & vbCrLf)
            Return
        End If

        ' The buffer is cleared once, before any list is built. DFCLoadListen_Declare runs only
        ' after all checked items have been handled.
        CallingVariations.DFCClrListenBuffer_Declare(nChannel)
        For Each Item As ListViewItem In Auswahl.ctListView.Items
            If Not Item.Checked Then Continue For
            For k As Integer = 0 To LDCount - 1
                ' Items are matched by file name with extension against the file part of LiPath.
                ' Descriptions without a path never match, and a checked file with no description
                ' is skipped.
                If STL(k).LiPath IsNot Nothing AndAlso System.IO.Path.GetFileName(STL(k).LiPath) = Item.Text Then
                    Dim sBuffer As String = MakeListBuffer(STL(k).LiPath, STL(k), nLines)
                    ' A zero result only logs the mismatch; the remaining lists and the final load
                    ' still run.
                    If CallingVariations.DFCMakeListe_Declare(nChannel, STL(k).LiID, nLines, STL(k).LiLength, sBuffer, CallingVariations.FIX_LISTMEMSIZENUM) = 0 Then
                        rtbLog.AppendText("Liste " & ListName(STL(k)) & " passt nicht zur Listenbeschreibung." & vbCrLf)
                    Else
                        rtbLog.AppendText("Liste " & ListName(STL(k)) & ": " & nLines.ToString & " Einträge" & vbCrLf)
                    End If
                End If
            Next
        Next

        ' The load runs once per click, even when no checked item matched a description.
        If CallingVariations.DFCLoadListen_Declare(nChannel, nBus, nError) = 0 Then
            LogDriverError(rtbLog, nChannel, nError)
        Else
            rtbLog.AppendText("Listen erfolgreich geladen." & vbCrLf)
        End If
    End Sub

End Class
