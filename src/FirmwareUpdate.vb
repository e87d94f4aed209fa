''' <summary>
''' Reads the terminal's firmware version and uploads a firmware file.
''' </summary>
Public Class FirmwareUpdate

    Private Sub btVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVersion.Click
        Dim nError As Integer
        Dim sVersion As New String(Chr(0), 256)

        ' A zero result means failure, with the driver's code in nError; otherwise the filled
        ' buffer goes through DriverText.
        If CallingVariations.DFCGetVersionFirmware_Declare(ChannelID(), BusNr(), sVersion, nError) = 0 Then
            LogDriverError(rtbLog, ChannelID(), nError)
        Else
            rtbLog.AppendText("Firmware-Version: " & DriverText(sVersion) & vbCrLf)
        End If
    End Sub

    Private Sub btUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUpload.Click
        Dim nError As Integer
        Dim sFile As String = txFirmwareFile.Text

        rtbLog.AppendText("Firmware laden: " & sFile & vbCrLf)
        ' The upload runs directly in the click handler, so the page waits until Upload returns. A
        ' missing file yields code 11, as the tests expect.
        If COMAccess_Asynchron.Upload(ChannelID(), BusNr(), sFile, nError) = 0 Then
            LogDriverError(rtbLog, ChannelID(), nError)
        Else
            rtbLog.AppendText("Firmware erfolgreich geladen." & vbCrLf)
        End If
    End Sub

End Class
