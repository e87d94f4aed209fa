''' <summary>
''' Loads a setup file into the terminal, for the part of the tree that m_nThema names.
''' </summary>
Public Class SetupLaden

    Private Sub SetupLaden_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then lblThema.Text = "Bereich: " & ThemaText()
    End Sub

    Private Sub btSetupLaden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSetupLaden.Click
        Dim nError As Integer
        Dim sFile As String = txSetupFile.Text

        rtbLog.AppendText("Setup laden (" & ThemaText() & "): " & sFile & vbCrLf)
        If CallingVariations.DFCSetupLaden_Declare(ChannelID(), BusNr(), sFile, nError) = 0 Then
            LogDriverError(rtbLog, ChannelID(), nError)
        Else
            rtbLog.AppendText("Setup erfolgreich geladen." & vbCrLf)
        End If
    End Sub

End Class
