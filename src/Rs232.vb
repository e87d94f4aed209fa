Imports System.IO.Ports

''' <summary>
''' Serial port as Schnittstelle probes it: Open throws when the port can't be opened.
''' </summary>
Public Class Rs232
    Public Enum DataParity
        Parity_None = Parity.None
    End Enum

    Public Enum DataStopBit
        StopBit_1 = StopBits.One
    End Enum

    Private m_Port As SerialPort

    Public Sub Open(ByVal Port As Integer, ByVal BaudRate As Integer, ByVal DataBits As Integer, ByVal Parity As DataParity, ByVal StopBit As DataStopBit, ByVal BufferSize As Integer)
        m_Port = New SerialPort("COM" & Port.ToString, BaudRate, CType(Parity, Parity), DataBits, CType(StopBit, StopBits))
        m_Port.ReadBufferSize = BufferSize
        m_Port.WriteBufferSize = BufferSize
        m_Port.Open()
    End Sub

    Public Sub Close()
        m_Port.Close()
    End Sub
End Class
