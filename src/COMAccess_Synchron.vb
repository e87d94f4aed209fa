' Declares DFCSetRecordAvailable as a P/Invoke entry point into DFComDll.dll. The empty method
' body never runs, since the runtime binds the call by method name to the library export and
' marshals the Integer argument and result as 32-bit values.
Imports System.Runtime.InteropServices

#Region "Variablen- und Konstantenvereinbarungen"
#End Region

''' <summary>
''' All members are Shared, so no instance is needed; COMAccess_Asynchron imports this class to name
''' its members unqualified.
''' </summary>
Public Class COMAccess_Synchron

#Region "ActiveConnect"

#End Region
#Region "RecordAvailable"
    '------------------------------------------------------------------------------------------------	
    '------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------	
    '------------------------------------------------------------------------------------------------
    <DllImportAttribute("DFComDll.dll")> _
 Public Shared Function DFCSetRecordAvailable(ByVal SetEnable As Integer) As Integer
    End Function

    '------------------------------------------------------------------------------------------------	
    '------------------------------------------------------------------------------------------------
#End Region


#Region "Lists"

#End Region

#Region "ListMonBack"

#End Region


End Class
