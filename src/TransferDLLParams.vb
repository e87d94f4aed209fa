''' <summary>
''' Groups connection settings, firmware text, error code, command return value and a byte buffer so
''' they can be passed together as one object.
''' </summary>
Public Class TransferDLLParams
    Public nChannelID As Int32
    Public nDeviceID As Int32
    Public nComType As Int32
    Public sComString As String
    Public nComBaud As Int32
    Public nComTimeout As Int32
    Public sFirmware As String
    Public nErrorCode As Int32
    Public nReturn As Int32          'Return value of the Commands
    Public BytArray As Byte()
End Class
