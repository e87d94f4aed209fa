''' <summary>
''' Keeps program-wide state in one module: channel and device IDs, the driver binding type,
''' connection state, setup, list and data paths, and the field, record and list definitions. Field
''' definitions nest inside record and list definitions, and the arrays STR, STL and STLZK hold
''' these next to their count variables. InitAppPath_LI fills the two list paths from the program's
''' startup folder and creates those folders, so code reading m_sListPath or m_sZKListPath sees
''' Nothing until it has run. Two enums number the connection types and the driver binding variants.
''' </summary>
Public Delegate Function Device_CallBack() As Int32

Module GlobalDefs
    Public bCallBack As Boolean
    Public bWorkerRun As Boolean

    Public m_nChannelID As Int32
    Public m_nDeviceID As Int32

    Public FRM_SIZE As System.Drawing.Size
    Public m_bCOM_Avalible As Boolean
    Public m_nLinkDLLType As Int32
    Public m_sLinkDLLType As String

    Public m_nConnectType As Int32
    Public m_nConnectState As Int32

    Public m_nThema As Int32
    Public m_sFirmware As String

    Public m_sBioKeyFile As String
    Public m_sSetupPath As String
    Public m_sZKSetupPath As String
    Public m_sSetupFile As String
    Public m_sSaveSetupFile As String
    Public m_sZKSetupFile As String
    Public m_sSaveZKSetupFile As String
    Public m_sListPath As String
    Public m_sSaveListPath As String
    Public m_sListEditPath As String
    Public m_sZKListPath As String
    Public m_sSaveZKListPath As String
    Public m_sZKListEditPath As String
    Public m_sDataPath As String
    Public m_sZKDataPath As String

    Public Const MAX_FELD As Byte = 25
    Public Structure STFieldDefinition
        Public FiTyp As Int32
        Public FiName As String
        Public FiLength As Int32
        Public FiValue As Object
    End Structure
    Public Structure STRecordDefinition
        Public ReID As Int32
        Public ReFieldCount As Int32
        Public ReName As String
        Public ReStatus As Int32
        Public ReFields() As GlobalDefs.STFieldDefinition
        Public ReLength As Int32
    End Structure
    Public Structure STListDefinition
        Public LiID As Int32
        Public LiFieldCount As Int32
        Public LiName As String
        Public LiStatus As Int32
        Public LiFields() As GlobalDefs.STFieldDefinition
        Public LiLength As Int32
        Public LiType As Int32
        Public LiPath As String
    End Structure

    Public DsbCount As Int32
    Public LDCount As Int32
    Public DsbFieldCount As Int32
    Public LDFieldCount As Int32
    Public m_Listen As String
    Public ZKLDCount As Int32
    Public ZKLDFieldCount As Int32
    Public m_ZLListen As String

    ''' <summary>
    ''' Array fields start as Nothing and must be ReDim'd before use; the matching count variables
    ''' above are separate and not tied to the array lengths by this code.
    ''' </summary>
    Public STR() As GlobalDefs.STRecordDefinition
    Public STL() As GlobalDefs.STListDefinition
    Public STLZK() As GlobalDefs.STListDefinition

    ''' <summary>
    ''' Sets the list folders "Listen" and "ZK-Listen" beside the program, created when missing.
    ''' </summary>
    Public Sub InitAppPath_LI()
        ' Path.Combine inserts the separator, so with a startup folder of C:\App the result is
        ' C:\App\Listen.
        m_sListPath = System.IO.Path.Combine(Application.StartupPath, "Listen")
        m_sZKListPath = System.IO.Path.Combine(Application.StartupPath, "ZK-Listen")
        ' CreateDirectory returns without error when the folder already exists, so repeated calls
        ' are fine; it throws when the folder cannot be made, such as without write access.
        System.IO.Directory.CreateDirectory(m_sListPath)
        System.IO.Directory.CreateDirectory(m_sZKListPath)
    End Sub

End Module

''' <summary>
''' Connection types of the Schnittstelle page, as m_nCommType holds them.
''' </summary>
Public Enum CallType
    ''' <summary>
    ''' Numbering starts at 1, so an Int32 field still at its default of 0 matches no member.
    ''' </summary>
    NetCOM = 1
    NetTCP = 2
    Modem = 3
End Enum

''' <summary>
''' How the driver is bound, numbered as the LinkDLLVariation page sets m_nLinkDLLType.
''' </summary>
Public Enum DLL_LinkType
    ''' <summary>
    ''' Also starts at 1, so a default 0 in m_nLinkDLLType names no binding.
    ''' </summary>
    DLL_Decl = 1
    DLL_Lib = 2
    DLL_Static = 3
    DLL_ANSI = 4
    DLL_CE = 5
End Enum
