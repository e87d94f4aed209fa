''' <summary>
''' Checks that the terminal answers on the channel of the Schnittstelle page.
''' </summary>
Public Class PingTest

    Private Sub btPing_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPing.Click
        Dim nError As Integer

        If CallingVariations.DFCCheckDevice_Declare(ChannelID(), BusNr(), nError, 3) = 1 Then
            rtbLog.AppendText("Ping OK" & vbCrLf)
        Else
            LogDriverError(rtbLog, ChannelID(), nError)
        End If
    End Sub

End Class
