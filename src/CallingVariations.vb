Imports System.Runtime.InteropServices


''' <summary>
''' Each driver function appears in up to five bindings: Declare (ANSI by default), DllImport,
''' Declare Unicode, Declare Ansi and Declare Auto. Declare members are implicitly Shared.
''' Aliases use the 32-bit stdcall form _Name@N, where N is the argument bytes at 4 per Integer,
''' ByRef address, String pointer or delegate. Such exports load only into a 32-bit process.
''' </summary>
Public Class CallingVariations

    ''' <summary>
    ''' &amp;HFE is 254. Form1 declares a constant with the same name and value, so change both
    ''' together.
    ''' </summary>
    Public Const MB_ADD_OFFLINE As Integer = &HFE

    ' Konstante für Festsatzlaenge fuer MakeListe
    Public Const FIX_LISTMEMSIZENUM As Integer = 0

#Region "Errors"
    ' Allgemeine Fehlermeldungen
    Public Const ERROR_NO As Integer = 0
    ''' <summary>
    ''' Codes are compared as plain numbers, so the values must stay as they are. 0, ERROR_NO,
    ''' is the no-error value.
    ''' </summary>
    Public Const ERROR_CRC As Integer = 1
    ''' <summary>
    ''' ERROR_COM_INIT through ERROR_OPEN run from 2 to 11 in steps of one. A returned Integer can
    ''' therefore be tested directly against these names; for example, a value of 5 equals
    ''' ERROR_NO_ANSWER.
    ''' </summary>
    Public Const ERROR_COM_INIT As Integer = 2
    Public Const ERROR_COM_CLOSED As Integer = 3
    Public Const ERROR_COM As Integer = 4
    Public Const ERROR_NO_ANSWER As Integer = 5
    Public Const ERROR_AT_SENDING As Integer = 6
    Public Const ERROR_AT_RECIEVING As Integer = 7
    Public Const ERROR_SENDER As Integer = 8
    Public Const ERROR_BUS_NUM As Integer = 9
    Public Const ERROR_CHANNEL As Integer = 10
    ''' <summary>
    ''' ERROR_OPEN at 11 ends the general group, and ERROR_FORMAT at 12 starts the database group.
    ''' The split between the groups exists only in the source layout and not in the values.
    ''' </summary>
    Public Const ERROR_OPEN As Integer = 11


    ' Datenbank Fehlermeldungen
    Public Const ERROR_FORMAT As Integer = 12
    ''' <summary>
    ''' The database group continues the sequence without a gap, 12 through 22, so both groups
    ''' together span 0 to 22. A number outside that range has no name here.
    ''' </summary>
    Public Const ERROR_LIST As Integer = 13
    Public Const ERROR_FW_VERSION As Integer = 14
    Public Const ERROR_IS_DATA As Integer = 15
    Public Const ERROR_BREAK As Integer = 16
    Public Const ERROR_NO_RD As Integer = 17
    Public Const ERROR_NO_LD As Integer = 18
    Public Const ERROR_FLASH_PROG As Integer = 19
    Public Const ERROR_RANGE As Integer = 20
    Public Const ERROR_NOT_DEFINED As Integer = 21
    ''' <summary>
    ''' ERROR_NO_DATA closes the range at 22. A new code needs a value above it so that no
    ''' existing meaning shifts.
    ''' </summary>
    Public Const ERROR_NO_DATA As Integer = 22

#End Region
#Region "General"

    ''' <summary>
    ''' Lib "DFComDll" has no extension, and the library search adds .dll, so it names the same file
    ''' as the DllImport entries that spell out DFComDll.dll. The Alias _DFCComInit@4 counts one
    ''' Integer, ComNum, at 4 bytes. Nothing is passed ByRef, so the return Integer is the only
    ''' result.
    ''' </summary>
    Public Declare Function DFCComInit_Declare Lib "DFComDll" Alias "_DFCComInit@4" (ByVal ComNum As Integer) As Integer
    ''' <summary>
    ''' Binds by the undecorated name and is resolved at the first call rather than when the
    ''' class loads.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCComInit")> _
    Public Shared Function DFCComInit_Import(ByVal ComNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' Unicode makes String arguments UTF-16. This function takes none, so it behaves like the
    ''' other bindings.
    ''' </summary>
    Public Declare Unicode Function DFCComInit_Unicode Lib "DFComDll" Alias "_DFCComInit@4" (ByVal ComNum As Integer) As Integer
    ''' <summary>
    ''' With no String argument, Ansi changes nothing that reaches the export. The single ComNum
    ''' slot is pushed exactly as in the plain Declare, so the _Declare, _Unicode, _ANSI and _Auto
    ''' forms behave alike.
    ''' </summary>
    Public Declare Ansi Function DFCComInit_ANSI Lib "DFComDll" Alias "_DFCComInit@4" (ByVal ComNum As Integer) As Integer
    ''' <summary>
    ''' Auto selects Unicode on NT-family Windows. That makes no difference here, since no
    ''' String is passed.
    ''' </summary>
    Public Declare Auto Function DFCComInit_Auto Lib "DFComDll" Alias "_DFCComInit@4" (ByVal ComNum As Integer) As Integer

    Public Declare Function DFCComOpenSerial_Declare Lib "DFComDll" Alias "_DFCComOpenSerial@16" (ByVal ComNum As Integer, ByVal ComPort As String, ByVal BaudRate As Integer, ByVal TimeOut As Integer) As Integer
    ''' <summary>
    ''' Same arguments bound by the undecorated name. DllImport without a CharSet also marshals
    ''' ComPort as ANSI.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCComOpenSerial")> _
    Public Shared Function DFCComOpenSerial_Import(ByVal ComNum As Integer, ByVal ComPort As String, ByVal BaudRate As Integer, ByVal TimeOut As Integer) As Integer
    End Function
    ''' <summary>
    ''' Passes ComPort as UTF-16, two bytes per character. The name and stack size equal the
    ''' ANSI form, so this is correct only if the export reads wide strings.
    ''' </summary>
    Public Declare Unicode Function DFCComOpenSerial_Unicode Lib "DFComDll" Alias "_DFCComOpenSerial@16" (ByVal ComNum As Integer, ByVal ComPort As String, ByVal BaudRate As Integer, ByVal TimeOut As Integer) As Integer
    ''' <summary>
    ''' Explicit ANSI, the same marshaling as the plain Declare above.
    ''' </summary>
    Public Declare Ansi Function DFCComOpenSerial_ANSI Lib "DFComDll" Alias "_DFCComOpenSerial@16" (ByVal ComNum As Integer, ByVal ComPort As String, ByVal BaudRate As Integer, ByVal TimeOut As Integer) As Integer
    ''' <summary>
    ''' Auto resolves to Unicode on NT-family Windows, so it carries the same width requirement
    ''' as the Unicode form.
    ''' </summary>
    Public Declare Auto Function DFCComOpenSerial_Auto Lib "DFComDll" Alias "_DFCComOpenSerial@16" (ByVal ComNum As Integer, ByVal ComPort As String, ByVal BaudRate As Integer, ByVal TimeOut As Integer) As Integer

    Public Declare Function DFCComOpen_Declare Lib "DFComDll" Alias "_DFCComOpen@8" (ByVal ComNum As Integer, ByVal Host As String) As Integer
    ''' <summary>
    ''' Unlike the Declare above, this names the undecorated export DFCComOpen. If the DLL exports
    ''' only the decorated form, the call raises EntryPointNotFoundException instead of reaching the
    ''' function. The empty body never runs, because the runtime supplies the call.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCComOpen")> _
    Public Shared Function DFCComOpen_Import(ByVal ComNum As Integer, ByVal Host As String) As Integer
    End Function
    Public Declare Unicode Function DFCComOpen_Unicode Lib "DFComDll" Alias "_DFCComOpen@8" (ByVal ComNum As Integer, ByVal Host As String) As Integer
    ''' <summary>
    ''' Same marshaling as DFCComOpen_Declare. Writing Ansi explicitly only makes the Declare
    ''' default visible.
    ''' </summary>
    Public Declare Ansi Function DFCComOpen_ANSI Lib "DFComDll" Alias "_DFCComOpen@8" (ByVal ComNum As Integer, ByVal Host As String) As Integer
    ''' <summary>
    ''' Auto follows the platform, so on NT-family Windows Host reaches the export in the 18-byte
    ''' UTF-16 form, exactly as with DFCComOpen_Unicode.
    ''' </summary>
    Public Declare Auto Function DFCComOpen_Auto Lib "DFComDll" Alias "_DFCComOpen@8" (ByVal ComNum As Integer, ByVal Host As String) As Integer

    Public Declare Function DFCSetOptionFirmware_Declare Lib "DFComDll" Alias "_DFCSetOptionFirmware@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Mask As Integer, ByVal Opt As Integer, ByRef err As Integer) As Integer
    ''' <summary>
    ''' Mask and Opt are ByRef here, unlike in the setter. A literal or expression passed to a
    ''' ByRef argument goes through a temporary, and anything written back to it is lost.
    ''' </summary>
    Public Declare Function DFCGetOptionFirmware_Declare Lib "DFComDll" Alias "_DFCGetOptionFirmware@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef Mask As Integer, ByRef Opt As Integer, ByRef err As Integer) As Integer

#End Region
#Region "ActiveConnect"

    Public Declare Function DFCStartActiveConnection_Declare Lib "DFComDll" Alias "_DFCStartActiveConnection@36" (ByVal IP As String, ByVal Port As Integer, ByVal DeviceID As Integer, ByVal Timeout As Integer, ByVal AliveTO As Integer, ByVal maxConects As Integer, ByVal InfoFlag As Integer, ByVal reserved As Integer, ByRef err As Integer) As Integer
    Public Declare Function DFCStopActiveConnection_Declare Lib "DFComDll" Alias "_DFCStopActiveConnection@4" (ByRef err As Integer) As Integer
    Public Declare Function DFCGetFirstActiveChannelID_Declare Lib "DFComDll" Alias "_DFCGetFirstActiveChannelID@0" () As Integer
    ''' <summary>
    ''' Prev goes by value, so the export cannot change the caller's variable. Any progression from
    ''' one call to the next depends on the caller passing a returned Integer back in as Prev.
    ''' </summary>
    Public Declare Function DFCGetNextActiveChannelID_Declare Lib "DFComDll" Alias "_DFCGetNextActiveChannelID@4" (ByVal Prev As Integer) As Integer
    Public Declare Function DFCGetInfoActiveChannel_Declare Lib "DFComDll" Alias "_DFCGetInfoActiveChannel@12" (ByVal ComNum As Integer, ByVal Info As String, ByRef lenght As Integer) As Integer

#End Region
#Region "RecordAvailable"

    ''' <summary>
    ''' Bound here by the decorated name, while COMAccess_Synchron and COMAccess_Asynchron bind
    ''' the plain name DFCSetRecordAvailable.
    ''' </summary>
    Public Declare Function DFCSetRecordAvailable_Declare Lib "DFComDll" Alias "_DFCSetRecordAvailable@4" (ByVal SetEnable As Integer) As Integer
    ''' <summary>
    ''' ComNum and Device are ByRef here, unlike everywhere else in this class, so values may
    ''' come back through them. Pass variables, not constants.
    ''' </summary>
    Public Declare Function DFCRecordAvailable_Declare Lib "DFComDll" Alias "_DFCRecordAvailable@20" (ByRef ComNum As Integer, ByRef Device As Integer, ByVal InfoString As String, ByRef InfoLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Function DFCBindDeviceToChannel_Declare Lib "DFComDll" Alias "_DFCBindDeviceToChannel@20" (ByVal ComNum As Integer, ByVal DeviceType As Integer, ByVal DeviceSerial As Integer, ByVal DeviceIP As String, ByRef nError As Integer) As Integer

#End Region
#Region "SETUP"

    '------------------------------------------------------------------------------------
    'DFC-Funktions-Deklaration
    '------------------------------------------------------------------------------------
    Public Declare Function DFCComOpenSocket_Declare Lib "DFComDll" Alias "_DFCComOpenSocket@16" (ByVal ComNum As Integer, ByVal RemoteIP As String, ByVal PortNum As Integer, ByVal TimeOut As Integer) As Integer
    ''' <summary>
    ''' Binds the undecorated DFCComOpenSocket, while the DFCComOpenIV import below names its
    ''' decorated export. Each EntryPoint string must match an export of DFComDll.dll character for
    ''' character, and a mismatch shows only when the method is first called.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCComOpenSocket")> _
    Public Shared Function DFCComOpenSocket_Import(ByVal ComNum As Integer, ByVal RemoteIP As String, ByVal PortNum As Integer, ByVal TimeOut As Integer) As Integer
    End Function
    ''' <summary>
    ''' RemoteIP goes as UTF-16 here. An export expecting 8-bit text would see only the first
    ''' character of an ASCII address, because each character's second byte is zero.
    ''' </summary>
    Public Declare Unicode Function DFCComOpenSocket_Unicode Lib "DFComDll" Alias "_DFCComOpenSocket@16" (ByVal ComNum As Integer, ByVal RemoteIP As String, ByVal PortNum As Integer, ByVal TimeOut As Integer) As Integer
    ''' <summary>
    ''' Explicit Ansi: RemoteIP reaches the export as one byte per character plus a zero terminator,
    ''' identical to DFCComOpenSocket_Declare.
    ''' </summary>
    Public Declare Ansi Function DFCComOpenSocket_ANSI Lib "DFComDll" Alias "_DFCComOpenSocket@16" (ByVal ComNum As Integer, ByVal RemoteIP As String, ByVal PortNum As Integer, ByVal TimeOut As Integer) As Integer
    ''' <summary>
    ''' Auto gives the UTF-16 form on NT-family Windows. It therefore has the same first-character
    ''' effect as DFCComOpenSocket_Unicode when the export reads 8-bit text.
    ''' </summary>
    Public Declare Auto Function DFCComOpenSocket_Auto Lib "DFComDll" Alias "_DFCComOpenSocket@16" (ByVal ComNum As Integer, ByVal RemoteIP As String, ByVal PortNum As Integer, ByVal TimeOut As Integer) As Integer

    Public Declare Function DFCComOpenIV_Declare Lib "DFComDll" Alias "_DFCComOpenIV@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ComType As Integer, ByVal szComString As String, ByVal ComValue As Integer, ByVal ComTimeOut As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCComOpenIV@24")> _
    Public Shared Function DFCComOpenIV_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ComType As Integer, ByVal szComString As String, ByVal ComValue As Integer, ByVal ComTimeOut As Integer) As Integer
    End Function
    ''' <summary>
    ''' Unicode sends szComString as UTF-16. The stack size stays 24, because the string still takes
    ''' one pointer slot whatever its encoding.
    ''' </summary>
    Public Declare Unicode Function DFCComOpenIV_Unicode Lib "DFComDll" Alias "_DFCComOpenIV@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ComType As Integer, ByVal szComString As String, ByVal ComValue As Integer, ByVal ComTimeOut As Integer) As Integer
    ''' <summary>
    ''' Identical to DFCComOpenIV_Declare, since Ansi is the Declare default.
    ''' </summary>
    Public Declare Ansi Function DFCComOpenIV_ANSI Lib "DFComDll" Alias "_DFCComOpenIV@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ComType As Integer, ByVal szComString As String, ByVal ComValue As Integer, ByVal ComTimeOut As Integer) As Integer
    ''' <summary>
    ''' Resolves to the Unicode form on NT-family Windows, so szComString arrives as two bytes per
    ''' character.
    ''' </summary>
    Public Declare Auto Function DFCComOpenIV_Auto Lib "DFComDll" Alias "_DFCComOpenIV@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ComType As Integer, ByVal szComString As String, ByVal ComValue As Integer, ByVal ComTimeOut As Integer) As Integer

    Public Declare Function DFCComClose_Declare Lib "DFComDll" Alias "_DFCComClose@4" (ByVal ComNum As Integer) As Integer
    ''' <summary>
    ''' Undecorated EntryPoint DFCComClose, in contrast to the Declare Alias _DFCComClose@4.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCComClose")> _
    Public Shared Function DFCComClose_Import(ByVal ComNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' There is no String parameter, so the Unicode, Ansi and Auto bindings push the same single
    ''' ComNum slot as DFCComClose_Declare.
    ''' </summary>
    Public Declare Unicode Function DFCComClose_Unicode Lib "DFComDll" Alias "_DFCComClose@4" (ByVal ComNum As Integer) As Integer
    Public Declare Ansi Function DFCComClose_ANSI Lib "DFComDll" Alias "_DFCComClose@4" (ByVal ComNum As Integer) As Integer
    Public Declare Auto Function DFCComClose_Auto Lib "DFComDll" Alias "_DFCComClose@4" (ByVal ComNum As Integer) As Integer

    Public Declare Function DFCCheckAE_Declare Lib "DFComDll" Alias "_DFCCheckAE@8" (ByVal ComNum As Integer, ByVal BusNum As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCCheckAE")> _
    Public Shared Function DFCCheckAE_Import(ByVal ComNum As Integer, ByVal BusNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' With only two Integers, the Unicode, Ansi and Auto forms produce the same two-slot call as
    ''' the plain Declare.
    ''' </summary>
    Public Declare Unicode Function DFCCheckAE_Unicode Lib "DFComDll" Alias "_DFCCheckAE@8" (ByVal ComNum As Integer, ByVal BusNum As Integer) As Integer
    Public Declare Ansi Function DFCCheckAE_ANSI Lib "DFComDll" Alias "_DFCCheckAE@8" (ByVal ComNum As Integer, ByVal BusNum As Integer) As Integer
    Public Declare Auto Function DFCCheckAE_Auto Lib "DFComDll" Alias "_DFCCheckAE@8" (ByVal ComNum As Integer, ByVal BusNum As Integer) As Integer

    ''' <summary>
    ''' ComError sits third and PollRetry fourth. The order must match the export exactly: a
    ''' swap of these two 4-byte values would go undetected.
    ''' </summary>
    Public Declare Function DFCCheckDevice_Declare Lib "DFComDll" Alias "_DFCCheckDevice@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer, ByVal PollRetry As Integer) As Integer
    ''' <summary>
    ''' Undecorated EntryPoint DFCCheckDevice. The ComError-then-PollRetry order applies here just
    ''' as in the Declare.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCCheckDevice")> _
    Public Shared Function DFCCheckDevice_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer, ByVal PollRetry As Integer) As Integer
    End Function
    ''' <summary>
    ''' ComError is the only ByRef argument, so its address fills the third of the four slots, and
    ''' PollRetry is an input value. A caller who reads ComError afterwards must pass a variable,
    ''' since an expression gives the export nowhere to write.
    ''' </summary>
    Public Declare Unicode Function DFCCheckDevice_Unicode Lib "DFComDll" Alias "_DFCCheckDevice@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer, ByVal PollRetry As Integer) As Integer
    Public Declare Ansi Function DFCCheckDevice_ANSI Lib "DFComDll" Alias "_DFCCheckDevice@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer, ByVal PollRetry As Integer) As Integer
    Public Declare Auto Function DFCCheckDevice_Auto Lib "DFComDll" Alias "_DFCCheckDevice@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer, ByVal PollRetry As Integer) As Integer

    Public Declare Function DFCComSetTime_Declare Lib "DFComDll" Alias "_DFCComSetTime@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String) As Integer
    ''' <summary>
    ''' Undecorated EntryPoint DFCComSetTime, unlike the decorated Alias of the Declare forms.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCComSetTime")> _
    Public Shared Function DFCComSetTime_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String) As Integer
    End Function
    ''' <summary>
    ''' Here DateTime goes as UTF-16: a 10-character text becomes 22 bytes including the terminator,
    ''' against 11 bytes in the ANSI bindings.
    ''' </summary>
    Public Declare Unicode Function DFCComSetTime_Unicode Lib "DFComDll" Alias "_DFCComSetTime@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String) As Integer
    Public Declare Ansi Function DFCComSetTime_ANSI Lib "DFComDll" Alias "_DFCComSetTime@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String) As Integer
    Public Declare Auto Function DFCComSetTime_Auto Lib "DFComDll" Alias "_DFCComSetTime@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String) As Integer

    ''' <summary>
    ''' Same signature and stack size as DFCComSetTime, so only the export name tells them
    ''' apart.
    ''' </summary>
    Public Declare Function DFCComGetTime_Declare Lib "DFComDll" Alias "_DFCComGetTime@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String) As Integer
    ''' <summary>
    ''' Undecorated EntryPoint DFCComGetTime. DateTime is a ByVal String in every binding of this
    ''' call, so if the export writes the time into it, the String passed must already have room,
    ''' for example New String(" "c, 32).
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCComGetTime")> _
    Public Shared Function DFCComGetTime_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String) As Integer
    End Function
    ''' <summary>
    ''' There is no length argument, so the export can learn the buffer size only from the String
    ''' the caller supplies. An empty String here gives it room for the terminator alone.
    ''' </summary>
    Public Declare Unicode Function DFCComGetTime_Unicode Lib "DFComDll" Alias "_DFCComGetTime@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String) As Integer
    ''' <summary>
    ''' Explicit Ansi, the same marshaling as DFCComGetTime_Declare.
    ''' </summary>
    Public Declare Ansi Function DFCComGetTime_ANSI Lib "DFComDll" Alias "_DFCComGetTime@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String) As Integer
    Public Declare Auto Function DFCComGetTime_Auto Lib "DFComDll" Alias "_DFCComGetTime@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String) As Integer

    ''' <summary>
    ''' DateTime, DelayTime, Action, Audio and Message are five separate String pointers, each
    ''' converted to ANSI into its own buffer. MsgLength is the only count, and it follows Message
    ''' rather than any of the other strings.
    ''' </summary>
    Public Declare Function DFCComSendMessage_Declare Lib "DFComDll" Alias "_DFCComSendMessage@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String, ByVal DelayTime As String, ByVal Action As String, ByVal Audio As String, ByVal Message As String, ByVal MsgLength As Integer) As Integer
    ''' <summary>
    ''' Undecorated EntryPoint DFCComSendMessage.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCComSendMessage")> _
    Public Shared Function DFCComSendMessage_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String, ByVal DelayTime As String, ByVal Action As String, ByVal Audio As String, ByVal Message As String, ByVal MsgLength As Integer) As Integer
    End Function
    ''' <summary>
    ''' All five strings are doubled in size here. If MsgLength counts bytes, a 20-character Message
    ''' needs 20 in ANSI but spans 40 bytes in UTF-16.
    ''' </summary>
    Public Declare Unicode Function DFCComSendMessage_Unicode Lib "DFComDll" Alias "_DFCComSendMessage@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String, ByVal DelayTime As String, ByVal Action As String, ByVal Audio As String, ByVal Message As String, ByVal MsgLength As Integer) As Integer
    Public Declare Ansi Function DFCComSendMessage_ANSI Lib "DFComDll" Alias "_DFCComSendMessage@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String, ByVal DelayTime As String, ByVal Action As String, ByVal Audio As String, ByVal Message As String, ByVal MsgLength As Integer) As Integer
    Public Declare Auto Function DFCComSendMessage_Auto Lib "DFComDll" Alias "_DFCComSendMessage@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DateTime As String, ByVal DelayTime As String, ByVal Action As String, ByVal Audio As String, ByVal Message As String, ByVal MsgLength As Integer) As Integer

    Public Declare Function DFCComSendInfotext_Declare Lib "DFComDll" Alias "_DFCComSendInfotext@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Message As String, ByVal MsgLength As Integer) As Integer
    ''' <summary>
    ''' Undecorated EntryPoint DFCComSendInfotext, while the Declare forms use
    ''' _DFCComSendInfotext@16.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCComSendInfotext")> _
    Public Shared Function DFCComSendInfotext_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Message As String, ByVal MsgLength As Integer) As Integer
    End Function
    ''' <summary>
    ''' "Hello" is 5 bytes plus a terminator in ANSI and 10 bytes plus 2 in UTF-16. The MsgLength
    ''' the caller passes stays 5 unless it is adjusted for the wider form.
    ''' </summary>
    Public Declare Unicode Function DFCComSendInfotext_Unicode Lib "DFComDll" Alias "_DFCComSendInfotext@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Message As String, ByVal MsgLength As Integer) As Integer
    Public Declare Ansi Function DFCComSendInfotext_ANSI Lib "DFComDll" Alias "_DFCComSendInfotext@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Message As String, ByVal MsgLength As Integer) As Integer
    Public Declare Auto Function DFCComSendInfotext_Auto Lib "DFComDll" Alias "_DFCComSendInfotext@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Message As String, ByVal MsgLength As Integer) As Integer

    ''' <summary>
    ''' The managed name differs from the export. Only the Alias _DFCGetSeriennummer@16 decides
    ''' what is called, so the function can be renamed freely but the Alias cannot.
    ''' </summary>
    Public Declare Function DFCGetSerial_Declare Lib "DFComDll" Alias "_DFCGetSeriennummer@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer, ByRef Serial As Integer) As Integer
    ''' <summary>
    ''' EntryPoint carries the plain export name DFCGetSeriennummer. The managed name plays no
    ''' part in binding.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCGetSeriennummer")> _
    Public Shared Function DFCGetSerial_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer, ByRef Serial As Integer) As Integer
    End Function
    ''' <summary>
    ''' Unicode binding of _DFCGetSeriennummer@16. With no String argument it pushes the same slots
    ''' as the Declare: ComNum, BusNum, and the addresses of ComError and Serial.
    ''' </summary>
    Public Declare Unicode Function DFCGetSerial_Unicode Lib "DFComDll" Alias "_DFCGetSeriennummer@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer, ByRef Serial As Integer) As Integer
    ''' <summary>
    ''' Serial is a ByRef Integer, so the number comes back as a 4-byte integer, not as text. Pass
    ''' variables for both ComError and Serial.
    ''' </summary>
    Public Declare Ansi Function DFCGetSerial_ANSI Lib "DFComDll" Alias "_DFCGetSeriennummer@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer, ByRef Serial As Integer) As Integer
    Public Declare Auto Function DFCGetSerial_Auto Lib "DFComDll" Alias "_DFCGetSeriennummer@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer, ByRef Serial As Integer) As Integer

    ''' <summary>
    ''' This DllImport names the decorated export exactly, the same string as the Declare Alias.
    ''' </summary>
    Public Declare Function DFCSetLogOn_Declare Lib "DFComDll" Alias "_DFCSetLogOn@4" (ByVal ComNum As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCSetLogOn@4")> _
    Public Shared Function DFCSetLogOn_Import(ByVal ComNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' There is no String parameter, so the Unicode, Ansi and Auto variants push the same one
    ''' ComNum slot as DFCSetLogOn_Declare.
    ''' </summary>
    Public Declare Unicode Function DFCSetLogOn_Unicode Lib "DFComDll" Alias "_DFCSetLogOn@4" (ByVal ComNum As Integer) As Integer
    Public Declare Ansi Function DFCSetLogOn_ANSI Lib "DFComDll" Alias "_DFCSetLogOn@4" (ByVal ComNum As Integer) As Integer
    Public Declare Auto Function DFCSetLogOn_Auto Lib "DFComDll" Alias "_DFCSetLogOn@4" (ByVal ComNum As Integer) As Integer

    Public Declare Function DFCSetLogOff_Declare Lib "DFComDll" Alias "_DFCSetLogOff@4" (ByVal ComNum As Integer) As Integer
    ''' <summary>
    ''' Decorated entry point, like DFCSetLogOn_Import, so it resolves to the same export as the
    ''' Declare Alias.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCSetLogOff@4")> _
    Public Shared Function DFCSetLogOff_Import(ByVal ComNum As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCSetLogOff_Unicode Lib "DFComDll" Alias "_DFCSetLogOff@4" (ByVal ComNum As Integer) As Integer
    Public Declare Ansi Function DFCSetLogOff_ANSI Lib "DFComDll" Alias "_DFCSetLogOff@4" (ByVal ComNum As Integer) As Integer
    Public Declare Auto Function DFCSetLogOff_Auto Lib "DFComDll" Alias "_DFCSetLogOff@4" (ByVal ComNum As Integer) As Integer

    Public Declare Function DFCSetCallBack_Declare Lib "DFComDll" Alias "_DFCSetCallBack@8" (ByVal ComNum As Integer, ByVal pCallBack As Device_CallBack) As Integer
    ''' <summary>
    ''' Undecorated entry point, unlike the decorated ones around it.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCSetCallBack")> _
    Public Shared Function DFCSetCallBack_Import(ByVal ComNum As Integer, ByVal pCallBack As Device_CallBack) As Integer
    End Function
    ''' <summary>
    ''' A Declare's character set governs only the String arguments of the call itself. This call
    ''' has none, so all three variants pass ComNum and the function pointer alike.
    ''' </summary>
    Public Declare Unicode Function DFCSetCallBack_Unicode Lib "DFComDll" Alias "_DFCSetCallBack@8" (ByVal ComNum As Integer, ByVal pCallBack As Device_CallBack) As Integer
    Public Declare Ansi Function DFCSetCallBack_ANSI Lib "DFComDll" Alias "_DFCSetCallBack@8" (ByVal ComNum As Integer, ByVal pCallBack As Device_CallBack) As Integer
    Public Declare Auto Function DFCSetCallBack_Auto Lib "DFComDll" Alias "_DFCSetCallBack@8" (ByVal ComNum As Integer, ByVal pCallBack As Device_CallBack) As Integer

    ''' <summary>
    ''' With ANSI bindings, path characters outside the system code page cannot be represented
    ''' and are replaced during conversion. The Unicode form avoids that only if the export
    ''' takes wide strings.
    ''' </summary>
    Public Declare Function DFCSetLogFileName_Declare Lib "DFComDll" Alias "_DFCSetLogFileName@8" (ByVal ComNum As Integer, ByVal LogFile As String) As Integer
    ''' <summary>
    ''' Decorated EntryPoint, the same export as the Declare. LogFile is converted to ANSI here,
    ''' because the DllImport sets no CharSet.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCSetLogFileName@8")> _
    Public Shared Function DFCSetLogFileName_Import(ByVal ComNum As Integer, ByVal LogFile As String) As Integer
    End Function
    ''' <summary>
    ''' A 40-character path becomes 82 bytes in UTF-16 with its terminator, against 41 bytes in
    ''' ANSI.
    ''' </summary>
    Public Declare Unicode Function DFCSetLogFileName_Unicode Lib "DFComDll" Alias "_DFCSetLogFileName@8" (ByVal ComNum As Integer, ByVal LogFile As String) As Integer
    Public Declare Ansi Function DFCSetLogFileName_ANSI Lib "DFComDll" Alias "_DFCSetLogFileName@8" (ByVal ComNum As Integer, ByVal LogFile As String) As Integer
    Public Declare Auto Function DFCSetLogFileName_Auto Lib "DFComDll" Alias "_DFCSetLogFileName@8" (ByVal ComNum As Integer, ByVal LogFile As String) As Integer

    ''' <summary>
    ''' nError is ByVal here: it is the code to look up, not a result. szError and StringLength
    ''' travel together, and StringLength should not exceed the space the string actually holds.
    ''' </summary>
    Public Declare Function DFCGetErrorText_Declare Lib "DFComDll" Alias "_DFCGetErrorText@20" (ByVal ComNum As Integer, ByVal nError As Integer, ByVal Language As Integer, ByVal szError As String, ByVal StringLength As Integer) As Integer
    ''' <summary>
    ''' Decorated entry point with five slots. szError is a ByVal String, so if the export writes
    ''' the message into it, the String must be sized beforehand, for example New String(" "c, 256)
    ''' paired with a StringLength of 256.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCGetErrorText@20")> _
    Public Shared Function DFCGetErrorText_Import(ByVal ComNum As Integer, ByVal nError As Integer, ByVal Language As Integer, ByVal szError As String, ByVal StringLength As Integer) As Integer
    End Function
    ''' <summary>
    ''' Under UTF-16 a 256-character szError spans 512 bytes. If StringLength counts bytes, the same
    ''' number covers half as many characters here as in the ANSI bindings.
    ''' </summary>
    Public Declare Unicode Function DFCGetErrorText_Unicode Lib "DFComDll" Alias "_DFCGetErrorText@20" (ByVal ComNum As Integer, ByVal nError As Integer, ByVal Language As Integer, ByVal szError As String, ByVal StringLength As Integer) As Integer
    Public Declare Ansi Function DFCGetErrorText_ANSI Lib "DFComDll" Alias "_DFCGetErrorText@20" (ByVal ComNum As Integer, ByVal nError As Integer, ByVal Language As Integer, ByVal szError As String, ByVal StringLength As Integer) As Integer
    Public Declare Auto Function DFCGetErrorText_Auto Lib "DFComDll" Alias "_DFCGetErrorText@20" (ByVal ComNum As Integer, ByVal nError As Integer, ByVal Language As Integer, ByVal szError As String, ByVal StringLength As Integer) As Integer

    Public Declare Function DFCSetGlobVar_Declare Lib "DFComDll" Alias "_DFCSetGlobVar@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal GVName As String, ByVal GVTyp As Integer, ByVal GVValue As String, ByRef nError As Integer) As Integer
    ''' <summary>
    ''' Decorated entry point. nError is the only argument passed by address, so a variable must be
    ''' supplied to see the code.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCSetGlobVar@24")> _
    Public Shared Function DFCSetGlobVar_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal GVName As String, ByVal GVTyp As Integer, ByVal GVValue As String, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' GVName and GVValue both go as UTF-16, while GVTyp and the nError address are pushed
    ''' unchanged.
    ''' </summary>
    Public Declare Unicode Function DFCSetGlobVar_Unicode Lib "DFComDll" Alias "_DFCSetGlobVar@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal GVName As String, ByVal GVTyp As Integer, ByVal GVValue As String, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCSetGlobVar_ANSI Lib "DFComDll" Alias "_DFCSetGlobVar@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal GVName As String, ByVal GVTyp As Integer, ByVal GVValue As String, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCSetGlobVar_Auto Lib "DFComDll" Alias "_DFCSetGlobVar@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal GVName As String, ByVal GVTyp As Integer, ByVal GVValue As String, ByRef nError As Integer) As Integer

    Public Declare Function DFCGetGlobVar_Declare Lib "DFComDll" Alias "_DFCGetGlobVar@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal GVName As String, ByVal GVTyp As Integer, ByVal GVValue As String, ByVal GVLength As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCGetGlobVar@28")> _
    Public Shared Function DFCGetGlobVar_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal GVName As String, ByVal GVTyp As Integer, ByVal GVValue As String, ByVal GVLength As Integer, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' A GVValue of 64 characters gives 128 bytes of UTF-16 room, yet GVLength arrives as 64. How
    ''' that number is read decides whether the full buffer is used.
    ''' </summary>
    Public Declare Unicode Function DFCGetGlobVar_Unicode Lib "DFComDll" Alias "_DFCGetGlobVar@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal GVName As String, ByVal GVTyp As Integer, ByVal GVValue As String, ByVal GVLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCGetGlobVar_ANSI Lib "DFComDll" Alias "_DFCGetGlobVar@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal GVName As String, ByVal GVTyp As Integer, ByVal GVValue As String, ByVal GVLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCGetGlobVar_Auto Lib "DFComDll" Alias "_DFCGetGlobVar@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal GVName As String, ByVal GVTyp As Integer, ByVal GVValue As String, ByVal GVLength As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCCloseRelay_Declare Lib "DFComDll" Alias "_DFCCloseRelay@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByVal RelTime As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCCloseRelay@20")> _
    Public Shared Function DFCCloseRelay_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByVal RelTime As Integer, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' There is no String parameter, so the character-set variants produce the same five-slot call
    ''' as DFCCloseRelay_Declare.
    ''' </summary>
    Public Declare Unicode Function DFCCloseRelay_Unicode Lib "DFComDll" Alias "_DFCCloseRelay@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByVal RelTime As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCCloseRelay_ANSI Lib "DFComDll" Alias "_DFCCloseRelay@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByVal RelTime As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCCloseRelay_Auto Lib "DFComDll" Alias "_DFCCloseRelay@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByVal RelTime As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCGetRelayState_Declare Lib "DFComDll" Alias "_DFCGetRelayState@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByRef RelState As Integer, ByRef RelTime As Integer, ByRef nError As Integer) As Integer
    ''' <summary>
    ''' Decorated EntryPoint matching the Declare Alias _DFCGetRelayState@24.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCGetRelayState@24")> _
    Public Shared Function DFCGetRelayState_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByRef RelState As Integer, ByRef RelTime As Integer, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCGetRelayState_Unicode Lib "DFComDll" Alias "_DFCGetRelayState@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByRef RelState As Integer, ByRef RelTime As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCGetRelayState_ANSI Lib "DFComDll" Alias "_DFCGetRelayState@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByRef RelState As Integer, ByRef RelTime As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCGetRelayState_Auto Lib "DFComDll" Alias "_DFCGetRelayState@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByRef RelState As Integer, ByRef RelTime As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCOpenRelay_Declare Lib "DFComDll" Alias "_DFCOpenRelay@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCOpenRelay@16")> _
    Public Shared Function DFCOpenRelay_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' No String parameter, so Unicode, Ansi and Auto all push the same four slots.
    ''' </summary>
    Public Declare Unicode Function DFCOpenRelay_Unicode Lib "DFComDll" Alias "_DFCOpenRelay@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCOpenRelay_ANSI Lib "DFComDll" Alias "_DFCOpenRelay@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCOpenRelay_Auto Lib "DFComDll" Alias "_DFCOpenRelay@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal RelNum As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCGetDevicePollRetry_Declare Lib "DFComDll" Alias "_DFCGetDevicePollRetry@4" (ByVal ComNum As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCGetDevicePollRetry@4")> _
    Public Shared Function DFCGetDevicePollRetry_Import(ByVal ComNum As Integer) As Integer
    End Function
    ''' <summary>
    ''' No String parameter, so the character-set variants make the same single-slot call.
    ''' </summary>
    Public Declare Unicode Function DFCGetDevicePollRetry_Unicode Lib "DFComDll" Alias "_DFCGetDevicePollRetry@4" (ByVal ComNum As Integer) As Integer
    Public Declare Ansi Function DFCGetDevicePollRetry_ANSI Lib "DFComDll" Alias "_DFCGetDevicePollRetry@4" (ByVal ComNum As Integer) As Integer
    Public Declare Auto Function DFCGetDevicePollRetry_Auto Lib "DFComDll" Alias "_DFCGetDevicePollRetry@4" (ByVal ComNum As Integer) As Integer

    ''' <summary>
    ''' bufLength is passed separately from szBuff. If it counts bytes, the Unicode binding
    ''' doubles the count for the same text: 10 characters are 10 bytes in ANSI and 20 in
    ''' UTF-16. writeLength and nError come back by address.
    ''' </summary>
    Public Declare Function DFCWrite_Declare Lib "DFComDll" Alias "_DFCWrite@20" (ByVal ComNum As Integer, ByVal szBuff As String, ByVal bufLength As Integer, ByRef writeLength As Integer, ByRef nError As Integer) As Integer
    ''' <summary>
    ''' Decorated entry point. szBuff is converted to ANSI because no CharSet is given, so for a
    ''' single-byte code page bufLength in characters and in bytes agree in this binding.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCWrite@20")> _
    Public Shared Function DFCWrite_Import(ByVal ComNum As Integer, ByVal szBuff As String, ByVal bufLength As Integer, ByRef writeLength As Integer, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCWrite_Unicode Lib "DFComDll" Alias "_DFCWrite@20" (ByVal ComNum As Integer, ByVal szBuff As String, ByVal bufLength As Integer, ByRef writeLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCWrite_ANSI Lib "DFComDll" Alias "_DFCWrite@20" (ByVal ComNum As Integer, ByVal szBuff As String, ByVal bufLength As Integer, ByRef writeLength As Integer, ByRef nError As Integer) As Integer
    ''' <summary>
    ''' Auto behaves like DFCWrite_Unicode on NT-family Windows, so the doubled byte count described
    ''' there applies.
    ''' </summary>
    Public Declare Auto Function DFCWrite_Auto Lib "DFComDll" Alias "_DFCWrite@20" (ByVal ComNum As Integer, ByVal szBuff As String, ByVal bufLength As Integer, ByRef writeLength As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCRead_Declare Lib "DFComDll" Alias "_DFCRead@20" (ByVal ComNum As Integer, ByVal szBuff As String, ByVal bufLength As Integer, ByRef readLength As Integer, ByRef nError As Integer) As Integer
    ''' <summary>
    ''' Decorated EntryPoint _DFCRead@20, the same export as the Declare forms.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCRead@20")> _
    Public Shared Function DFCRead_Import(ByVal ComNum As Integer, ByVal szBuff As String, ByVal bufLength As Integer, ByRef readLength As Integer, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' In UTF-16, 512 characters take 1024 bytes. Whether bufLength should then be 512 or 1024
    ''' depends on how the export counts.
    ''' </summary>
    Public Declare Unicode Function DFCRead_Unicode Lib "DFComDll" Alias "_DFCRead@20" (ByVal ComNum As Integer, ByVal szBuff As String, ByVal bufLength As Integer, ByRef readLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCRead_ANSI Lib "DFComDll" Alias "_DFCRead@20" (ByVal ComNum As Integer, ByVal szBuff As String, ByVal bufLength As Integer, ByRef readLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCRead_Auto Lib "DFComDll" Alias "_DFCRead@20" (ByVal ComNum As Integer, ByVal szBuff As String, ByVal bufLength As Integer, ByRef readLength As Integer, ByRef nError As Integer) As Integer
#End Region
#Region "Parameter"

    Public Declare Function DFCUpload_Declare Lib "DFComDll" Alias "_DFCUpload@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer
    ''' <summary>
    ''' Undecorated entry point DFCUpload, while the neighbouring imports use decorated names.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="DFCUpload")> _
    Public Shared Function DFCUpload_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer
    End Function
    ''' <summary>
    ''' Firmware goes as UTF-16 to the decorated _DFCUpload@16, while DFCUpload_Import binds the
    ''' undecorated name.
    ''' </summary>
    Public Declare Unicode Function DFCUpload_Unicode Lib "DFComDll" Alias "_DFCUpload@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer
    Public Declare Ansi Function DFCUpload_ANSI Lib "DFComDll" Alias "_DFCUpload@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer
    Public Declare Auto Function DFCUpload_Auto Lib "DFComDll" Alias "_DFCUpload@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer

    ''' <summary>
    ''' Only a plain Declare exists for this call. It matches DFCUpload_Declare with nTyp inserted
    ''' before Firmware, which raises the stack size from 16 to 20.
    ''' </summary>
    Public Declare Function DFCUploadModule_Declare Lib "DFComDll" Alias "_DFCUploadModule@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nTyp As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer

    ''' <summary>
    ''' Same four-slot shape as DFCUpload. Firmware is a ByVal String, so if the export writes the
    ''' version into it, the String must be pre-sized; no length argument tells the export how much
    ''' room there is.
    ''' </summary>
    Public Declare Function DFCGetVersionFirmware_Declare Lib "DFComDll" Alias "_DFCGetVersionFirmware@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer
    ''' <summary>
    ''' Decorated entry point, the same export as the Declare Alias.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCGetVersionFirmware@16")> _
    Public Shared Function DFCGetVersionFirmware_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCGetVersionFirmware_Unicode Lib "DFComDll" Alias "_DFCGetVersionFirmware@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer
    Public Declare Ansi Function DFCGetVersionFirmware_ANSI Lib "DFComDll" Alias "_DFCGetVersionFirmware@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer
    Public Declare Auto Function DFCGetVersionFirmware_Auto Lib "DFComDll" Alias "_DFCGetVersionFirmware@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal Firmware As String, ByRef ComError As Integer) As Integer

    Public Declare Function DFCGetInfo_Declare Lib "DFComDll" Alias "_DFCGetInfo@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ModName As String, ByVal ModParam As String, ByVal ModInfo As String, ByVal bufLength As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCGetInfo@28")> _
    Public Shared Function DFCGetInfo_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ModName As String, ByVal ModParam As String, ByVal ModInfo As String, ByVal bufLength As Integer, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' ModName, ModParam and ModInfo all become UTF-16, so a 256-character ModInfo spans 512 bytes
    ''' while bufLength still arrives as 256.
    ''' </summary>
    Public Declare Unicode Function DFCGetInfo_Unicode Lib "DFComDll" Alias "_DFCGetInfo@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ModName As String, ByVal ModParam As String, ByVal ModInfo As String, ByVal bufLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCGetInfo_ANSI Lib "DFComDll" Alias "_DFCGetInfo@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ModName As String, ByVal ModParam As String, ByVal ModInfo As String, ByVal bufLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCGetInfo_Auto Lib "DFComDll" Alias "_DFCGetInfo@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ModName As String, ByVal ModParam As String, ByVal ModInfo As String, ByVal bufLength As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCSetupLaden_Declare Lib "DFComDll" Alias "_DFCSetupLaden@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal SetupFile As String, ByRef nError As Integer) As Integer
    ''' <summary>
    ''' Decorated entry point; nError is the only value that can come back beside the return
    ''' Integer.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCSetupLaden@16")> _
    Public Shared Function DFCSetupLaden_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal SetupFile As String, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' SetupFile goes as UTF-16, two bytes per character, to the same decorated export.
    ''' </summary>
    Public Declare Unicode Function DFCSetupLaden_Unicode Lib "DFComDll" Alias "_DFCSetupLaden@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal SetupFile As String, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCSetupLaden_ANSI Lib "DFComDll" Alias "_DFCSetupLaden@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal SetupFile As String, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCSetupLaden_Auto Lib "DFComDll" Alias "_DFCSetupLaden@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal SetupFile As String, ByRef nError As Integer) As Integer

    ''' <summary>
    ''' Identical signature to DFCSetupLaden, and only the export names differ. The compiler
    ''' cannot catch one being called in place of the other.
    ''' </summary>
    Public Declare Function DFCDownload_Declare Lib "DFComDll" Alias "_DFCDownload@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal SetupFile As String, ByRef nError As Integer) As Integer
    ''' <summary>
    ''' This EntryPoint string is the only thing that separates the import from
    ''' DFCSetupLaden_Import, since both push four slots totalling 16 bytes.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCDownload@16")> _
    Public Shared Function DFCDownload_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal SetupFile As String, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCDownload_Unicode Lib "DFComDll" Alias "_DFCDownload@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal SetupFile As String, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCDownload_ANSI Lib "DFComDll" Alias "_DFCDownload@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal SetupFile As String, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCDownload_Auto Lib "DFComDll" Alias "_DFCDownload@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal SetupFile As String, ByRef nError As Integer) As Integer

#End Region


#Region "Verify"

#End Region
#Region "Tables"

    ''' <summary>
    ''' nHandle is ByRef here and ByVal in every later table call. Pass the value obtained here
    ''' to DFCSetFilter, DFCSkip, DFCSetField and DFCGetField, and close it with DFCCloseTable.
    ''' </summary>
    Public Declare Function DFCOpenTable_Declare Lib "DFComDll" Alias "_DFCOpenTable@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ListName As String, ByVal nOption As Integer, ByRef nHandle As Integer, ByVal rff As String, ByRef nError As Integer) As Integer
    ''' <summary>
    ''' Decorated, with seven slots: two String pointers (ListName and rff) and two addresses
    ''' (nHandle and nError). The handle comes back as a plain Integer, and this class has no field
    ''' that keeps it, so the caller must store it.
    ''' </summary>
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCOpenTable@28")> _
    Public Shared Function DFCOpenTable_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ListName As String, ByVal nOption As Integer, ByRef nHandle As Integer, ByVal rff As String, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' ListName and rff both travel as UTF-16. nHandle and nError are unaffected by the character
    ''' set.
    ''' </summary>
    Public Declare Unicode Function DFCOpenTable_Unicode Lib "DFComDll" Alias "_DFCOpenTable@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ListName As String, ByVal nOption As Integer, ByRef nHandle As Integer, ByVal rff As String, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCOpenTable_ANSI Lib "DFComDll" Alias "_DFCOpenTable@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ListName As String, ByVal nOption As Integer, ByRef nHandle As Integer, ByVal rff As String, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCOpenTable_Auto Lib "DFComDll" Alias "_DFCOpenTable@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal ListName As String, ByVal nOption As Integer, ByRef nHandle As Integer, ByVal rff As String, ByRef nError As Integer) As Integer

    Public Declare Function DFCCloseTable_Declare Lib "DFComDll" Alias "_DFCCloseTable@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCCloseTable@16")> _
    Public Shared Function DFCCloseTable_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCCloseTable_Unicode Lib "DFComDll" Alias "_DFCCloseTable@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCCloseTable_ANSI Lib "DFComDll" Alias "_DFCCloseTable@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCCloseTable_Auto Lib "DFComDll" Alias "_DFCCloseTable@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCSetFilter_Declare Lib "DFComDll" Alias "_DFCSetFilter@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal Filter As String, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCSetFilter@20")> _
    Public Shared Function DFCSetFilter_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal Filter As String, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' A 15-character Filter becomes 32 bytes in UTF-16 with its terminator, against 16 bytes in
    ''' ANSI.
    ''' </summary>
    Public Declare Unicode Function DFCSetFilter_Unicode Lib "DFComDll" Alias "_DFCSetFilter@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal Filter As String, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCSetFilter_ANSI Lib "DFComDll" Alias "_DFCSetFilter@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal Filter As String, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCSetFilter_Auto Lib "DFComDll" Alias "_DFCSetFilter@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal Filter As String, ByRef nError As Integer) As Integer

    Public Declare Function DFCGetFilter_Declare Lib "DFComDll" Alias "_DFCGetFilter@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal Filter As String, ByRef nLength As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCGetFilter@24")> _
    Public Shared Function DFCGetFilter_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal Filter As String, ByRef nLength As Integer, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCGetFilter_Unicode Lib "DFComDll" Alias "_DFCGetFilter@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal Filter As String, ByRef nLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCGetFilter_ANSI Lib "DFComDll" Alias "_DFCGetFilter@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal Filter As String, ByRef nLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCGetFilter_Auto Lib "DFComDll" Alias "_DFCGetFilter@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal Filter As String, ByRef nLength As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCClearFilter_Declare Lib "DFComDll" Alias "_DFCClearFilter@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCClearFilter@16")> _
    Public Shared Function DFCClearFilter_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCClearFilter_Unicode Lib "DFComDll" Alias "_DFCClearFilter@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCClearFilter_ANSI Lib "DFComDll" Alias "_DFCClearFilter@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCClearFilter_Auto Lib "DFComDll" Alias "_DFCClearFilter@16" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCSkip_Declare Lib "DFComDll" Alias "_DFCSkip@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal nOffset As Integer, ByVal nOrigin As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCSkip@24")> _
    Public Shared Function DFCSkip_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal nOffset As Integer, ByVal nOrigin As Integer, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCSkip_Unicode Lib "DFComDll" Alias "_DFCSkip@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal nOffset As Integer, ByVal nOrigin As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCSkip_ANSI Lib "DFComDll" Alias "_DFCSkip@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal nOffset As Integer, ByVal nOrigin As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCSkip_Auto Lib "DFComDll" Alias "_DFCSkip@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal nOffset As Integer, ByVal nOrigin As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCSetField_Declare Lib "DFComDll" Alias "_DFCSetField@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal FieldName As String, ByVal FieldValue As String, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCSetField@24")> _
    Public Shared Function DFCSetField_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal FieldName As String, ByVal FieldValue As String, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' Both FieldName and FieldValue go as UTF-16, each with its own two-byte terminator.
    ''' </summary>
    Public Declare Unicode Function DFCSetField_Unicode Lib "DFComDll" Alias "_DFCSetField@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal FieldName As String, ByVal FieldValue As String, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCSetField_ANSI Lib "DFComDll" Alias "_DFCSetField@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal FieldName As String, ByVal FieldValue As String, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCSetField_Auto Lib "DFComDll" Alias "_DFCSetField@24" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal FieldName As String, ByVal FieldValue As String, ByRef nError As Integer) As Integer

    Public Declare Function DFCGetField_Declare Lib "DFComDll" Alias "_DFCGetField@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal FieldName As String, ByVal FieldValue As String, ByRef ValueLength As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCGetField@28")> _
    Public Shared Function DFCGetField_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal FieldName As String, ByVal FieldValue As String, ByRef ValueLength As Integer, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCGetField_Unicode Lib "DFComDll" Alias "_DFCGetField@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal FieldName As String, ByVal FieldValue As String, ByRef ValueLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCGetField_ANSI Lib "DFComDll" Alias "_DFCGetField@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal FieldName As String, ByVal FieldValue As String, ByRef ValueLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCGetField_Auto Lib "DFComDll" Alias "_DFCGetField@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal nHandle As Integer, ByVal FieldName As String, ByVal FieldValue As String, ByRef ValueLength As Integer, ByRef nError As Integer) As Integer

#End Region
#Region "Commands"

    Public Declare Function DFCComClearData_Declare Lib "DFComDll" Alias "_DFCComClearData@8" (ByVal ComNum As Integer, ByVal BusNum As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCComClearData@8")> _
    Public Shared Function DFCComClearData_Import(ByVal ComNum As Integer, ByVal BusNum As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCComClearData_Unicode Lib "DFComDll" Alias "_DFCComClearData@8" (ByVal ComNum As Integer, ByVal BusNum As Integer) As Integer
    Public Declare Ansi Function DFCComClearData_ANSI Lib "DFComDll" Alias "_DFCComClearData@8" (ByVal ComNum As Integer, ByVal BusNum As Integer) As Integer
    Public Declare Auto Function DFCComClearData_Auto Lib "DFComDll" Alias "_DFCComClearData@8" (ByVal ComNum As Integer, ByVal BusNum As Integer) As Integer

    Public Declare Function DFCComCollectData_Declare Lib "DFComDll" Alias "_DFCComCollectData@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCComCollectData@12")> _
    Public Shared Function DFCComCollectData_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCComCollectData_Unicode Lib "DFComDll" Alias "_DFCComCollectData@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer) As Integer
    Public Declare Ansi Function DFCComCollectData_ANSI Lib "DFComDll" Alias "_DFCComCollectData@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer) As Integer
    Public Declare Auto Function DFCComCollectData_Auto Lib "DFComDll" Alias "_DFCComCollectData@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer) As Integer

#End Region
#Region "Records"

    Public Declare Function DFCComGetDatensatz_Declare Lib "DFComDll" Alias "_DFCComGetDatensatz@16" (ByVal ComNum As Integer, ByVal Buffer As String, ByRef DataLength As Integer, ByRef ComError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCComGetDatensatz@16")> _
    Public Shared Function DFCComGetDatensatz_Import(ByVal ComNum As Integer, ByVal Buffer As String, ByRef DataLength As Integer, ByRef ComError As Integer) As Integer
    End Function
    ''' <summary>
    ''' A pre-sized Buffer of 256 characters spans 512 bytes as UTF-16, while DataLength comes back
    ''' as whatever count the export writes.
    ''' </summary>
    Public Declare Unicode Function DFCComGetDatensatz_Unicode Lib "DFComDll" Alias "_DFCComGetDatensatz@16" (ByVal ComNum As Integer, ByVal Buffer As String, ByRef DataLength As Integer, ByRef ComError As Integer) As Integer
    Public Declare Ansi Function DFCComGetDatensatz_ANSI Lib "DFComDll" Alias "_DFCComGetDatensatz@16" (ByVal ComNum As Integer, ByVal Buffer As String, ByRef DataLength As Integer, ByRef ComError As Integer) As Integer
    Public Declare Auto Function DFCComGetDatensatz_Auto Lib "DFComDll" Alias "_DFCComGetDatensatz@16" (ByVal ComNum As Integer, ByVal Buffer As String, ByRef DataLength As Integer, ByRef ComError As Integer) As Integer

    Public Declare Function DFCLoadDatensatzbeschreibung_Declare Lib "DFComDll" Alias "_DFCLoadDatensatzbeschreibung@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCLoadDatensatzbeschreibung@12")> _
    Public Shared Function DFCLoadDatensatzbeschreibung_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCLoadDatensatzbeschreibung_Unicode Lib "DFComDll" Alias "_DFCLoadDatensatzbeschreibung@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer) As Integer
    Public Declare Ansi Function DFCLoadDatensatzbeschreibung_ANSI Lib "DFComDll" Alias "_DFCLoadDatensatzbeschreibung@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer) As Integer
    Public Declare Auto Function DFCLoadDatensatzbeschreibung_Auto Lib "DFComDll" Alias "_DFCLoadDatensatzbeschreibung@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef ComError As Integer) As Integer

    Public Declare Function DFCDatBCnt_Declare Lib "DFComDll" Alias "_DFCDatBCnt@4" (ByVal ComNum As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCDatBCnt@4")> _
    Public Shared Function DFCDatBCnt_Import(ByVal ComNum As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCDatBCnt_Unicode Lib "DFComDll" Alias "_DFCDatBCnt@4" (ByVal ComNum As Integer) As Integer
    Public Declare Ansi Function DFCDatBCnt_ANSI Lib "DFComDll" Alias "_DFCDatBCnt@4" (ByVal ComNum As Integer) As Integer
    Public Declare Auto Function DFCDatBCnt_Auto Lib "DFComDll" Alias "_DFCDatBCnt@4" (ByVal ComNum As Integer) As Integer

    Public Declare Function DFCDatBDatensatz_Declare Lib "DFComDll" Alias "_DFCDatBDatensatz@16" (ByVal ComNum As Integer, ByVal DataNum As Integer, ByVal DataName As String, ByRef DataAnz As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCDatBDatensatz@16")> _
    Public Shared Function DFCDatBDatensatz_Import(ByVal ComNum As Integer, ByVal DataNum As Integer, ByVal DataName As String, ByRef DataAnz As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCDatBDatensatz_Unicode Lib "DFComDll" Alias "_DFCDatBDatensatz@16" (ByVal ComNum As Integer, ByVal DataNum As Integer, ByVal DataName As String, ByRef DataAnz As Integer) As Integer
    Public Declare Ansi Function DFCDatBDatensatz_ANSI Lib "DFComDll" Alias "_DFCDatBDatensatz@16" (ByVal ComNum As Integer, ByVal DataNum As Integer, ByVal DataName As String, ByRef DataAnz As Integer) As Integer
    Public Declare Auto Function DFCDatBDatensatz_Auto Lib "DFComDll" Alias "_DFCDatBDatensatz@16" (ByVal ComNum As Integer, ByVal DataNum As Integer, ByVal DataName As String, ByRef DataAnz As Integer) As Integer

    Public Declare Function DFCDatBFeld_Declare Lib "DFComDll" Alias "_DFCDatBFeld@24" (ByVal ComNum As Integer, ByVal DataNum As Integer, ByVal FieldNum As Integer, ByVal FieldName As String, ByRef FieldTyp As Integer, ByRef FieldLength As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCDatBFeld@24")> _
    Public Shared Function DFCDatBFeld_Import(ByVal ComNum As Integer, ByVal DataNum As Integer, ByVal FieldNum As Integer, ByVal FieldName As String, ByRef FieldTyp As Integer, ByRef FieldLength As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCDatBFeld_Unicode Lib "DFComDll" Alias "_DFCDatBFeld@24" (ByVal ComNum As Integer, ByVal DataNum As Integer, ByVal FieldNum As Integer, ByVal FieldName As String, ByRef FieldTyp As Integer, ByRef FieldLength As Integer) As Integer
    Public Declare Ansi Function DFCDatBFeld_ANSI Lib "DFComDll" Alias "_DFCDatBFeld@24" (ByVal ComNum As Integer, ByVal DataNum As Integer, ByVal FieldNum As Integer, ByVal FieldName As String, ByRef FieldTyp As Integer, ByRef FieldLength As Integer) As Integer
    Public Declare Auto Function DFCDatBFeld_Auto Lib "DFComDll" Alias "_DFCDatBFeld@24" (ByVal ComNum As Integer, ByVal DataNum As Integer, ByVal FieldNum As Integer, ByVal FieldName As String, ByRef FieldTyp As Integer, ByRef FieldLength As Integer) As Integer

    Public Declare Function DFCReadRecord_Declare Lib "DFComDll" Alias "_DFCReadRecord@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DSBuf As String, ByRef DSLength As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCReadRecord@20")> _
    Public Shared Function DFCReadRecord_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DSBuf As String, ByRef DSLength As Integer, ByRef nError As Integer) As Integer
    End Function
    ''' <summary>
    ''' Under UTF-16 a 1024-character DSBuf spans 2048 bytes, so the meaning of DSLength decides how
    ''' much of it the export may use.
    ''' </summary>
    Public Declare Unicode Function DFCReadRecord_Unicode Lib "DFComDll" Alias "_DFCReadRecord@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DSBuf As String, ByRef DSLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCReadRecord_ANSI Lib "DFComDll" Alias "_DFCReadRecord@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DSBuf As String, ByRef DSLength As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCReadRecord_Auto Lib "DFComDll" Alias "_DFCReadRecord@20" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal DSBuf As String, ByRef DSLength As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCQuitRecord_Declare Lib "DFComDll" Alias "_DFCQuitRecord@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCQuitRecord@12")> _
    Public Shared Function DFCQuitRecord_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCQuitRecord_Unicode Lib "DFComDll" Alias "_DFCQuitRecord@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCQuitRecord_ANSI Lib "DFComDll" Alias "_DFCQuitRecord@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCQuitRecord_Auto Lib "DFComDll" Alias "_DFCQuitRecord@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer

#End Region
#Region "Lists"

    Public Declare Function DFCMakeListe_Declare Lib "DFComDll" Alias "_DFCMakeListe@24" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal LineCount As Integer, ByVal ListSize As Integer, ByVal ListBuf As String, ByVal ListMemSize As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCMakeListe@24")> _
    Public Shared Function DFCMakeListe_Import(ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal LineCount As Integer, ByVal ListSize As Integer, ByVal ListBuf As String, ByVal ListMemSize As Integer) As Integer
    End Function
    ''' <summary>
    ''' A 100-character ListBuf spans 202 bytes in UTF-16 against 101 in ANSI, while LineCount,
    ''' ListSize and ListMemSize reach the export unchanged.
    ''' </summary>
    Public Declare Unicode Function DFCMakeListe_Unicode Lib "DFComDll" Alias "_DFCMakeListe@24" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal LineCount As Integer, ByVal ListSize As Integer, ByVal ListBuf As String, ByVal ListMemSize As Integer) As Integer
    Public Declare Ansi Function DFCMakeListe_ANSI Lib "DFComDll" Alias "_DFCMakeListe@24" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal LineCount As Integer, ByVal ListSize As Integer, ByVal ListBuf As String, ByVal ListMemSize As Integer) As Integer
    Public Declare Auto Function DFCMakeListe_Auto Lib "DFComDll" Alias "_DFCMakeListe@24" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal LineCount As Integer, ByVal ListSize As Integer, ByVal ListBuf As String, ByVal ListMemSize As Integer) As Integer

    Public Declare Function DFCLoadListen_Declare Lib "DFComDll" Alias "_DFCLoadListen@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCLoadListen@12")> _
    Public Shared Function DFCLoadListen_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCLoadListen_Unicode Lib "DFComDll" Alias "_DFCLoadListen@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCLoadListen_ANSI Lib "DFComDll" Alias "_DFCLoadListen@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCLoadListen_Auto Lib "DFComDll" Alias "_DFCLoadListen@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCClrListenBuffer_Declare Lib "DFComDll" Alias "_DFCClrListenBuffer@4" (ByVal ComNum As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCClrListenBuffer@4")> _
    Public Shared Function DFCClrListenBuffer_Import(ByVal ComNum As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCClrListenBuffer_Unicode Lib "DFComDll" Alias "_DFCClrListenBuffer@4" (ByVal ComNum As Integer) As Integer
    Public Declare Ansi Function DFCClrListenBuffer_ANSI Lib "DFComDll" Alias "_DFCClrListenBuffer@4" (ByVal ComNum As Integer) As Integer
    Public Declare Auto Function DFCClrListenBuffer_Auto Lib "DFComDll" Alias "_DFCClrListenBuffer@4" (ByVal ComNum As Integer) As Integer

#End Region
#Region "ListB"

    ''' <summary>
    ''' The same three-slot shape as DFCLoadListen and DFCLoadDatensatzbeschreibung, so only the
    ''' export name selects the function.
    ''' </summary>
    Public Declare Function DFCLoadListenbeschreibung_Declare Lib "DFComDll" Alias "_DFCLoadListenbeschreibung@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCLoadListenbeschreibung@12")> _
    Public Shared Function DFCLoadListenbeschreibung_Import(ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCLoadListenbeschreibung_Unicode Lib "DFComDll" Alias "_DFCLoadListenbeschreibung@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    Public Declare Ansi Function DFCLoadListenbeschreibung_ANSI Lib "DFComDll" Alias "_DFCLoadListenbeschreibung@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer
    Public Declare Auto Function DFCLoadListenbeschreibung_Auto Lib "DFComDll" Alias "_DFCLoadListenbeschreibung@12" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef nError As Integer) As Integer

    Public Declare Function DFCListBCnt_Declare Lib "DFComDll" Alias "_DFCListBCnt@4" (ByVal ComNum As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCListBCnt@4")> _
    Public Shared Function DFCListBCnt_Import(ByVal ComNum As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCListBCnt_Unicode Lib "DFComDll" Alias "_DFCListBCnt@4" (ByVal ComNum As Integer) As Integer
    Public Declare Ansi Function DFCListBCnt_ANSI Lib "DFComDll" Alias "_DFCListBCnt@4" (ByVal ComNum As Integer) As Integer
    Public Declare Auto Function DFCListBCnt_Auto Lib "DFComDll" Alias "_DFCListBCnt@4" (ByVal ComNum As Integer) As Integer

    Public Declare Function DFCListBDatensatz_Declare Lib "DFComDll" Alias "_DFCListBDatensatz@20" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal ListName As String, ByRef ListCount As Integer, ByRef ListTyp As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCListBDatensatz@20")> _
    Public Shared Function DFCListBDatensatz_Import(ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal ListName As String, ByRef ListCount As Integer, ByRef ListTyp As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCListBDatensatz_Unicode Lib "DFComDll" Alias "_DFCListBDatensatz@20" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal ListName As String, ByRef ListCount As Integer, ByRef ListTyp As Integer) As Integer
    Public Declare Ansi Function DFCListBDatensatz_ANSI Lib "DFComDll" Alias "_DFCListBDatensatz@20" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal ListName As String, ByRef ListCount As Integer, ByRef ListTyp As Integer) As Integer
    Public Declare Auto Function DFCListBDatensatz_Auto Lib "DFComDll" Alias "_DFCListBDatensatz@20" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal ListName As String, ByRef ListCount As Integer, ByRef ListTyp As Integer) As Integer

    Public Declare Function DFCListBFeld_Declare Lib "DFComDll" Alias "_DFCListBFeld@24" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal FieldNum As Integer, ByVal FieldName As String, ByRef FieldTyp As Integer, ByRef FieldLength As Integer) As Integer
    <DllImportAttribute("DFComDll.dll", EntryPoint:="_DFCListBFeld@24")> _
    Public Shared Function DFCListBFeld_Import(ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal FieldNum As Integer, ByVal FieldName As String, ByRef FieldTyp As Integer, ByRef FieldLength As Integer) As Integer
    End Function
    Public Declare Unicode Function DFCListBFeld_Unicode Lib "DFComDll" Alias "_DFCListBFeld@24" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal FieldNum As Integer, ByVal FieldName As String, ByRef FieldTyp As Integer, ByRef FieldLength As Integer) As Integer
    Public Declare Ansi Function DFCListBFeld_ANSI Lib "DFComDll" Alias "_DFCListBFeld@24" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal FieldNum As Integer, ByVal FieldName As String, ByRef FieldTyp As Integer, ByRef FieldLength As Integer) As Integer
    Public Declare Auto Function DFCListBFeld_Auto Lib "DFComDll" Alias "_DFCListBFeld@24" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal FieldNum As Integer, ByVal FieldName As String, ByRef FieldTyp As Integer, ByRef FieldLength As Integer) As Integer

#End Region


#Region "ListMon"

    Public Declare Function DFCMakeEntrance2List_Declare Lib "DFComDll" Alias "_DFCMakeEntrance2List@24" (ByVal ComNum As Integer, ByVal ListNum As Integer, ByVal ListCount As Integer, ByVal ListSize As Integer, ByVal ListBuffer As String, ByRef nError As Integer) As Integer
    Public Declare Function DFCEntrance2OnlineAction_Declare Lib "DFComDll" Alias "_DFCEntrance2OnlineAction@28" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal TM As String, ByVal Mask As Integer, ByVal [Type] As Integer, ByVal Duration As Integer, ByRef nError As Integer) As Integer
    Public Declare Function DFCEntrance2Identification_Declare Lib "DFComDll" Alias "_DFCEntrance2Identification@32" (ByVal ComNum As Integer, ByVal BusNum As Integer, ByVal TM As String, ByVal ID As String, ByVal PIN As String, ByVal State As String, ByRef nLen As Integer, ByRef nError As Integer) As Integer

#End Region
#Region "ListMonBack"

#End Region
End Class
