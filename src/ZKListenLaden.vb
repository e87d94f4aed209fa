''' <summary>
''' Loads the list descriptions into STLZK and sends every file of m_sZKListPath whose name is one
''' of them to the terminal at once.
''' </summary>
Public Class ZKListenLaden

    Private Sub ZKListenLaden_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then lblThema.Text = "Bereich: " & ThemaText()
    End Sub

    Private Sub btZKListenLaden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btZKListenLaden.Click
        Dim nError As Integer
        Dim nChannel As Integer = ChannelID()
        Dim nLines As Integer
        Dim nSent As Integer = 0

        ' ZK lists use their own STLZK, ZKLDCount and ZKLDFieldCount, separate from the STL arrays
        ' of the list page.
        If Not LoadListDescriptions(nChannel, BusNr(), STLZK, ZKLDCount, ZKLDFieldCount, rtbLog) Then Return

        ' Every .txt file in the folder is tried, with no dialog. The name without extension must
        ' equal ListName: Zutritt.txt matches the list Zutritt, while Fremd.txt matches nothing
        ' and is ignored.
        For Each sFile As String In System.IO.Directory.GetFiles(m_sZKListPath, "*.txt")
            For k As Integer = 0 To ZKLDCount - 1
                If System.IO.Path.GetFileNameWithoutExtension(sFile) = ListName(STLZK(k)) Then
                    Dim sBuffer As String = MakeListBuffer(sFile, STLZK(k), nLines)
                    ' nSent counts matched files, including those the driver refuses, so the
                    ' not-found message appears only when no file matched at all.
                    nSent += 1
                    ' Each list is sent on its own. Unlike the list page, there is no buffer
                    ' clearing and no final load call.
                    If CallingVariations.DFCMakeEntrance2List_Declare(nChannel, STLZK(k).LiID, nLines, STLZK(k).LiLength, sBuffer, nError) = 0 Then
                        LogDriverError(rtbLog, nChannel, nError)
                    Else
                        rtbLog.AppendText("ZK-Liste " & ListName(STLZK(k)) & ": " & nLines.ToString & " Einträge gesendet." & vbCrLf)
                    End If
                End If
            Next
        Next

        If nSent = 0 Then rtbLog.AppendText("Keine ZK-Liste in " & m_sZKListPath & " gefunden." & vbCrLf)
    End Sub

End Class
