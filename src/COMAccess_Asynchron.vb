' Exposes shared entry points for the DFComDll.dll native library. DFCSetRecordAvailable is a
' P/Invoke declaration: the runtime binds it by its method name to the library export and passes
' its Integer flag and result as 32-bit values. Upload and GetVersionFirmware pass their ComNum,
' BusNum, Firmware and ComError arguments on to CallingVariations and return its result unchanged.
' The Imports of COMAccess_Synchron lets that class's shared members and nested types be named
' here without qualification.
Imports System.Runtime.InteropServices
Imports DFComDll_VB_Sample.COMAccess_Synchron

''' <summary>
''' Every member is Shared and the class declares no fields, so callers use the class name directly
''' and calls share no state through it.
''' </summary>
Public Class COMAccess_Asynchron

#Region "DFC-Functions"


    ' Allgemeine Funktionen
#Region "General"


#End Region
#Region "ActiveConnect"

    '------------------------------------------------------------------------------------
    '   ' DFC-Funktions-Deklaration; Indizierung erfolgt ueber Kanalindex
    '------------------------------------------------------------------------------------
    
#End Region
#Region "RecordAvailable"
    '------------------------------------------------------------------------------------
    '   ' DFC-Funktions-Deklarationen für DataAvilable-Mechanismus
    '------------------------------------------------------------------------------------

    <DllImportAttribute("DFComDll.dll")> _
    Public Shared Function DFCSetRecordAvailable(ByVal SetEnable As Integer) As Integer
    End Function

    '-----------------------------------------------------------------------------------------------------------------------------------
    '   ' Aufruf der CallBack-Funktion CallDevice - Diagnoseschnittstelle
    '-----------------------------------------------------------------------------------------------------------------------------------
#End Region
#Region "SETUP"


#End Region
#Region "Parameter"



    '------------------------------------------------------------------------------------------------	
    '------------------------------------------------------------------------------------------------
    Public Shared Function Upload(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer
        ' ComError is ByRef here, so a value the callee writes to it reaches the caller.
        ' GetVersionFirmware takes ComError ByVal, so a write there does not reach its caller.
        Return CallingVariations.DFCUpload_Declare(ComNum, BusNum, Firmware, ComError)
    End Function

    '------------------------------------------------------------------------------------------------	
    '------------------------------------------------------------------------------------------------
    Public Shared Function GetVersionFirmware(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByVal ComError As Integer) As Integer
        ' Wird in Version 4.9 nicht verändert
        Return CallingVariations.DFCGetVersionFirmware_Declare(ComNum, BusNum, Firmware, ComError)
    End Function


    '------------------------------------------------------------------------------------------------	
#End Region

#Region "Verify"
#End Region

#Region "Tables"



#End Region

#Region "Commands"


#End Region

#Region "Records"


#End Region

#Region "Lists"


#End Region

#Region "ListB"

#End Region

#Region "ListMon"


#End Region


#End Region

End Class
