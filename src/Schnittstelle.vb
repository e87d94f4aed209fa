' Lets the user choose a serial, TCP/IP or modem link to a device, then opens and closes that
' channel through the CallingVariations DFC functions and logs each step in RichDataBox. On load
' it fills the COM list by trying to open COM1 to COM10, and fills the local IP and subnet lists
' from WMI as two lists kept in matching order. The radio button handlers set m_nCommType and
' switch the controls on or off. Open_Close and ModemInit pass that type to Connect_by_Type, which
' toggles the shared m_nConnectState between 0 (closed) and 1 (open). In modem mode an open
' channel gets its AT command string sent by Do_Init_Modem, and Click_Connection then dials or
' hangs up on the channel in m_nChannelID.
Option Explicit On 

Public Class Schnittstelle
    ''' <summary>
    ''' Becomes True only at the very end of Form_Load_Schnittstelle, after all default selections
    ''' have been made.
    ''' </summary>
    Dim FormLoaded As Boolean = False


    ''' <summary>
    ''' Used here only to probe ports in IsPortAvailable. Each port is opened and closed again at
    ''' once, so the object never holds a port for the DFC channel.
    ''' </summary>
    Dim COM_Interface As New Rs232 'Typ für den COM Port
    Dim sLokal_IP As String = "127.0.0.1"
    Dim bNetPresent As Boolean = False
    ''' <summary>
    ''' Set to True by Do_Init_Modem when a successful read returns zero bytes. Connect_by_Type
    ''' checks it together with m_Result to decide whether to send a second init string.
    ''' </summary>
    Dim bModemReset As Boolean = False
    ''' <summary>
    ''' Holds a CallType value (NetCOM, NetTCP or Modem) set by the radio button handlers and by the
    ''' load handler. It is passed to Connect_by_Type and Get_Modem_InitString, so it decides which
    ''' open branch and which init string are used.
    ''' </summary>
    Dim m_nCommType As Integer
    ''' <summary>
    ''' The order of steps matters here. Ports are scanned first because the result in
    ''' m_bCOM_Avalible picks the default link type and the COM selection, and only after that are
    ''' the fixed combo box defaults and the WMI addresses filled in.
    ''' </summary>
    Private Sub Form_Load_Schnittstelle(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        RichDataBox.Text = "" 'Init Logging

        ' Probing up to ten ports can take a noticeable time, so the busy cursor is shown during
        ' the scan.
        Cursor.Current = System.Windows.Forms.Cursors.AppStarting

        'Scan Com Ports
        GetCOMPortInfo()


        ' Starting from state 0 makes the first Open click in Connect_by_Type open a channel
        ' rather than close one.
        m_nConnectState = 0  'PC ist keinem VAT zugeordnet und kein KK offen

        ' CheckedChanged_rbCOM is called directly here to apply the serial control layout, even
        ' though no radio button event was raised. If COM1 and COM3 opened during the scan, the
        ' list holds "COM1","COM3" and index 0 selects COM1.
        If m_bCOM_Avalible = True Then   'COM Port vorhanden
            'Radiobutton COM Check
            CheckedChanged_rbCOM(sender, e)

            'COM Interface als Default setzen
            m_nCommType = CallType.NetCOM
            ' Index 0 is the first port that opened during the scan, which need not be COM1. For
            ' example, it is COM3 if COM1 and COM2 failed.
            cbComPort.SelectedIndex = 0 'Com1 als Default setzen
        Else
            ' Without a usable COM port the type falls back to TCP. However, rbTCP's handler is
            ' not run here, so the control enable states stay as the designer left them.
            m_nCommType = CallType.NetTCP
            ' The guard keeps SelectedIndex = 1 from throwing when the list has fewer than two
            ' entries.
            If cbComPort.Items.Count > 1 Then
                cbComPort.SelectedIndex = 1 'Com2 (Modem) als Default setzen
            End If
        End If

        ' These fixed indexes assume the designer lists hold at least one modem type, two baud
        ' rates and four timeouts. A shorter list would throw ArgumentOutOfRangeException during
        ' load.
        cbModemTyp.SelectedIndex = 0
        cbBaudRate.SelectedIndex = 1
        cbTimeout.SelectedIndex = 3

        ' Checking WMI first means getWMI_Info is only called when a WMI service object can be
        ' obtained.
        If WMI_Avail() Then
            getWMI_Info()

            'Default IP setzen
            If cbLocalIP.Items.Count > 0 Then
                cbLocalIP.SelectedIndex = 0
                ' Subnet index 0 matches IP index 0 because getWMI_Info inserts each address and
                ' its subnet at the same position.
                cbSubnet.SelectedIndex = 0
                TargetIP.Text = cbLocalIP.Text.Substring(0, cbLocalIP.Text.LastIndexOf(".") + 1) & "1"
            End If
        Else
            cbLocalIP.Items.Insert(0, "0.0.0.0")
            cbSubnet.Items.Insert(0, "0.0.0.0")
        End If

        'Init Abgeschlossen
        FormLoaded = True
    End Sub
    ''' <summary>
    ''' On Error Resume Next turns a failed GetObject into a set Err.Number instead of an exception.
    ''' The function therefore returns True only when the call raised no error.
    ''' </summary>
    Function WMI_Avail() As Boolean

        Dim objWMIService
        On Error Resume Next
        objWMIService = GetObject("winmgmts:")
        WMI_Avail = IIf(Err.Number = 0, True, False)
    End Function
    Private Sub getWMI_Info()

        Dim i, intCount As Integer
        Dim Item, objItem, objWMIService, objItems
        intCount = 0
        Dim bErrorFound As Boolean = False

        ' Server Name using WMI
        ' NICHE ist z.Z. nur die "Loopback" IP-Adresse, daher mit WMI ermitteln

        On Error GoTo BMFError
        ' A failure from here on jumps to BMFError. That handler resumes at the next statement, so
        ' the scan goes on after the message box.
        objWMIService = GetObject("winmgmts:")
        'NOTE – In Windows Server 2008, if none of the network adapters are connected to the network (for example, if the Internet Protocol handling feature is disabled for all of the installed network adapters), then the WMI IPEnabled property (on the Win32_NetworkAdapterConfiguration) returns a value of False.
        objItems = objWMIService.execquery("SELECT * FROM Win32_NetworkAdapterConfiguration WHERE IPEnabled = True")

        For Each Item In objItems
            objItem = Item
            bErrorFound = False

            If Join(objItem.IPAddress) <> "0.0.0.0" Then
                ' Doppelt eingefügte IPs rauslöschen
                For i = 0 To cbLocalIP.Items.Count - 1
                    If String.Compare(Join(objItem.IPAddress), cbLocalIP.Items(i).ToString) = 0 Then
                        bErrorFound = True
                        Exit For
                    End If
                Next
                If Not bErrorFound Then
                    ' Inserting at intCount puts WMI addresses at the top in discovery order,
                    ' ahead of any entries already there. The subnet goes in at the same index, so
                    ' both lists stay parallel for cbLocalIP_SelectedIndexChanged.
                    cbLocalIP.Items.Insert(intCount, Join(objItem.IPAddress))
                    cbSubnet.Items.Insert(intCount, Join(objItem.IPSubnet))
                    intCount = intCount + 1
                End If
            End If

            ' Releases the reference to the current adapter before the loop moves to the next one.
            objItem = Nothing
        Next


        ' Exit Sub keeps the normal path from running into the error handler below.
        Exit Sub
' Resume Next continues with the statement after the one that failed. A single bad adapter
' therefore does not end the scan, but every error raises its own critical message box.
BMFError:
        MsgBox("WMI - Fehler: " & CStr(Err.Number) & ControlChars.Tab & Err.Description, MsgBoxStyle.Critical)
        Resume Next 'fehler ignorieren...

    End Sub
    'Durchsucht alle COM-Ports fuer die aktuelle Uebertragungsmethode COM-Port oder USB
    Private Sub GetCOMPortInfo()
        ' Counts the ports found so far, so ports are added in ascending order at indexes 0, 1, 2
        ' and so on.
        Dim nCOM_Position As Integer = 0
        Dim nCOMPort As Integer

        ' Only COM1 to COM10 are probed. A port with a higher number never appears in cbComPort.
        For nCOMPort = 1 To 10
            If IsPortAvailable(nCOMPort) = True Then
                ' The flag is only ever set to True here. Once one port opens, the load handler
                ' treats COM as available.
                m_bCOM_Avalible = True

                cbComPort.Items.Insert(nCOM_Position, "COM" & nCOMPort.ToString)
                nCOM_Position = nCOM_Position + 1
            End If
        Next
    End Sub

    'Ueberprueft, ob der Com-Port mit den gegebenen Schnittstellenparametern geoeffnet werden kann
    Private Function IsPortAvailable(ByVal ComPort As Integer) As Boolean

        Try
            ' A port counts as available only if it opens with these fixed settings (115200 baud,
            ' 8 data bits, no parity, one stop bit, 4096 buffer). Any exception, such as a port
            ' already held by another program, makes it unavailable.
            COM_Interface.Open(ComPort, 115200, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 4096)
            ' Closing at once releases the port, so DFCComOpenIV can open it later.
            COM_Interface.Close()
            IsPortAvailable = True
        Catch
            IsPortAvailable = False
        End Try

    End Function
    'Schreibt den übergebene Text in die Logging Box
    Private Sub Write_Message(ByVal message As String)
        ' CR and LF become spaces, so a multi-line modem reply is logged as one line. For example,
        ' CR LF "OK" CR LF becomes "  OK  " and then "OK  " after TrimStart, followed by a single
        ' CRLF.
        message = message.Replace(Chr(13), " ")
        message = message.Replace(Chr(10), " ")
        RichDataBox.AppendText(message.TrimStart())
        RichDataBox.AppendText(vbCrLf)
    End Sub
    ''' <summary>
    ''' The button caption acts as the state. "Wählen" dials the number in txRufnummer, and any
    ''' other caption (set to "Trennen" after CONNECT) hangs up. Convert.ToInt32 on txChannelID
    ''' throws FormatException if the field is not numeric.
    ''' </summary>
    Private Sub Click_Connection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Connection.Click
        'Ziffernkombination waehlen
        Dim errormsg As String
        Dim linkTyp As String
        Dim lChannelError As Integer
        Dim lWrittenBytes As Integer
        Dim strCommand As String
        Dim lCommLength As Integer
        Dim lReadLength As Integer
        Dim lDelay As Integer
        Dim lRead As Integer
        Dim iMsgBoxTyp As MsgBoxStyle
        ' A 256-character NUL-filled buffer that DFCGetErrorText fills with error text; its own
        ' length is passed as the limit.
        Dim m_Rec_buffer As New String(Chr(0), 256)

        ' A 26-character reply buffer. Each read asks for 12 characters, so a reply fits into one
        ' call.
        Dim m_Modem_str As New String(Chr(0), 26)

        lChannelError = 0
        linkTyp = ""
        errormsg = ""

        iMsgBoxTyp = MsgBoxStyle.Critical
        lDelay = 1

        ' The rb handlers reset this caption to "Wählen", and a successful CONNECT sets it to
        ' "Trennen".
        If (Me.Connection.Text = "Wählen") Then
            ' Modem wählen, Telefonnummer ist im Textfeld vorhanden

            m_nChannelID = Convert.ToInt32(Me.txChannelID.Text)

            'Pruefen, ob Pin-Code vom SIM Modul abgefragt wird und eingegeben werden muss
            If (Me.txModemPin.Text.Length > 0) Then


            End If

            'Prüfen, ob eine Telefonnummer vorhanden ist
            If Me.txRufnummer.Text = "" Then
                ' With no phone number nothing is sent and the handler only returns after the
                ' message.
                MsgBox("Sie müssen eine Rufnummer eingeben!", MsgBoxStyle.OkOnly)
            Else
                ' Verbindung aufbauen und Init String senden

                strCommand = "atd" & Me.txRufnummer.Text & vbCrLf
                ' The length counts "atd", the digits and the trailing CRLF. For number "123",
                ' "atd123" plus CR LF is 8 characters.
                lCommLength = strCommand.Length
                lWrittenBytes = 0

                lDelay = 1

                ' In this code a DFC return value of 0 means failure. The channel error is then
                ' turned into text in m_Rec_buffer and shown, and the dial is abandoned.
                If (CallingVariations.DFCWrite_Declare(m_nChannelID, strCommand, lCommLength, lWrittenBytes, lChannelError) = 0) Then
                    CallingVariations.DFCGetErrorText_Declare(Convert.ToInt32(Me.txChannelID.Text), lChannelError, 0, m_Rec_buffer, m_Rec_buffer.Length)
                    linkTyp = "DLL Link Typ = Declare"
                    Get_Error_Information(linkTyp, lChannelError, m_Rec_buffer, iMsgBoxTyp, errormsg)
                    Exit Sub
                Else
                    Me.RichDataBox.AppendText("Senden von ATD0xyz...: DFCWrite()")
                    Me.RichDataBox.AppendText(vbCrLf)

                    ' lDelay is never decremented on a successful read. The loop therefore keeps
                    ' polling as long as reads succeed without one of the four result words, and
                    ' it ends only on a read failure or a matched word.
                    While lDelay <> 0
                        lRead = 0
                        lReadLength = 12

                        ' InStr returns the match position, and any value above 0 counts as True.
                        ' Each result word is checked in a fixed order against the buffer filled
                        ' by the read.
                        If (CallingVariations.DFCRead_Declare(m_nChannelID, m_Modem_str, lReadLength, lRead, lChannelError) = 0) Then
                            If InStr(m_Modem_str, "CONNECT") Then
                                Me.RichDataBox.AppendText("Verbindung erfolgreich hergestellt.")
                                Me.RichDataBox.AppendText(vbCrLf)
                                Me.RichDataBox.ScrollToCaret()

                                ' After "CONNECT" the caption becomes "Trennen", so the next click
                                ' takes the hang-up branch.
                                Me.Connection.Text = "Trennen"
                                Exit Sub

                            ElseIf InStr(m_Modem_str, "BUSY") Then
                                Me.RichDataBox.AppendText("Gegenstelle besetzt.")
                                Me.RichDataBox.AppendText(vbCrLf)
                                Me.RichDataBox.ScrollToCaret()
                                Exit Sub
                            ElseIf InStr(m_Modem_str, "NO CARRIER") Then
                                Me.RichDataBox.AppendText("Kein Trägersignal.")
                                Me.RichDataBox.AppendText(vbCrLf)
                                Me.RichDataBox.ScrollToCaret()
                                Exit Sub
                            ElseIf InStr(m_Modem_str, "ERROR") Then
                                Me.RichDataBox.AppendText("Fehler bei Verbindungsaufbau.")
                                Me.RichDataBox.AppendText(vbCrLf)
                                Me.RichDataBox.ScrollToCaret()
                                Exit Sub
                            End If

                        Else
                            ' A failed read ends polling. The handler then logs that the reply was
                            ' read and leaves the caption unchanged.
                            lDelay = 0
                        End If
                    End While

                    Me.RichDataBox.AppendText("Lesen der Antwort auf AT-Kommando: " & strCommand & "mit der Funktion DFCRead()")
                    Me.RichDataBox.AppendText(vbCrLf)
                    Me.RichDataBox.ScrollToCaret()
                End If

            End If

        Else
            ' The Hayes "+++" escape sequence is only recognised after a period of line silence.
            ' Hence the one-second pause before it is sent.
            Threading.Thread.Sleep(1000)    'Langsam :-)
            ' Verbindung trennen
            ' RS232 Modem in den Commandmode setzen

            strCommand = "+++"
            ' The escape sequence is sent without CR or LF, so its length here is 3.
            lCommLength = strCommand.Length
            lWrittenBytes = 0
            lChannelError = 0

            ' Up to two successful reads drain the modem's reply to the escape. A failed read
            ' stops draining at once.
            lDelay = 2
            lReadLength = 12

            ' If the write fails, the handler only logs and returns. The caption stays "Trennen",
            ' so the user can click again to retry the hang-up.
            If (CallingVariations.DFCWrite_Declare(m_nChannelID, strCommand, lCommLength, lWrittenBytes, lChannelError) = 0) Then
                Me.RichDataBox.AppendText("Modem in den Commandmode setzten mit 1s Pause +++ 1s Pause.")
                Me.RichDataBox.AppendText(vbCrLf)
                Me.RichDataBox.ScrollToCaret()
                Exit Sub
            Else
                ' Second guard pause after "+++". It runs before any reply is read, so the modem
                ' has time to switch to command mode.
                Threading.Thread.Sleep(1000)    'Langsam :-)

                While lDelay <> 0
                    If (CallingVariations.DFCRead_Declare(m_nChannelID, m_Modem_str, lReadLength, lRead, lChannelError) = 0) Then
                        lDelay = lDelay - 1
                    Else
                        lDelay = 0
                    End If
                End While
            End If


            'Bestehende Verbindung trennen
            strCommand = "ath"
            lCommLength = strCommand.Length
            lWrittenBytes = 0
            lChannelError = 0

            ' As with the escape, at most two reads are used to take in the modem's reply.
            lDelay = 2

            ' A failed write here again returns early, leaving the caption at "Trennen".
            If (CallingVariations.DFCWrite_Declare(m_nChannelID, strCommand, lCommLength, lWrittenBytes, lChannelError) = 0) Then
                Me.RichDataBox.AppendText("Bestehenden Verbindung trennen mit ath.")
                Me.RichDataBox.AppendText(vbCrLf)
                Me.RichDataBox.ScrollToCaret()
                Exit Sub
            Else
                Threading.Thread.Sleep(1000)    'Langsam :-)

                While lDelay <> 0
                    If (CallingVariations.DFCRead_Declare(m_nChannelID, m_Modem_str, lReadLength, lRead, lChannelError) = 0) Then
                        lDelay = lDelay - 1
                    Else
                        lDelay = 0
                    End If
                End While
            End If

            ' Only when both writes succeeded does the caption go back to "Wählen", ready for the
            ' next dial.
            Me.Connection.Text = "Wählen"

        End If
    End Sub

    ''' <summary>
    ''' Opens the channel when m_nConnectState is 0 and closes it when it is 1, for the transport
    ''' given in pState. m_nLinkDLLType is set to DLL_Decl at the start of each call, so each call
    ''' takes the DLL_Decl branch of the chosen transport. The state only becomes 1 after
    ''' DFCComOpenIV returns 1; for COM and TCP, DFCCheckDevice must also return 1.
    ''' </summary>
    Private Sub Connect_by_Type(ByVal pState As Integer)
        ' A NUL-filled 256-character buffer that receives the error text from
        ' DFCGetErrorText_Declare.
        Dim m_Err_Message As New String(Chr(0), 256)
        Dim errormsg As String
        Dim linkTyp As String
        Dim m_Channel_error As Integer
        Dim iMsgBoxTyp As MsgBoxStyle
        Dim m_Result As Integer

        ' ---------- ------------------------------------------------
        '	Do the Init over function
        ' --------------------------------------------------------------
        Dim bFunction_Succsess As Boolean

        iMsgBoxTyp = MsgBoxStyle.Critical
        errormsg = ""
        linkTyp = ""

        ' The shared link type is overwritten on every call before the Select below reads it.
        m_nLinkDLLType = DLL_LinkType.DLL_Decl


        ' Each transport passes DFCComOpenIV a different address. COM and Modem pass type 1 with
        ' the port name from cbComPort and the baud rate. TCP passes type 3 with TargetIP and the
        ' TCPPort value.
        Select Case pState
            Case CallType.NetCOM
                Select Case m_nLinkDLLType
                    Case DLL_LinkType.DLL_Decl
                        'Declare Functions testen
                        If m_nConnectState = 0 Then
                            ' Channel, bus number, baud rate and timeout are read with
                            ' Convert.ToInt32, so empty or non-numeric text throws before the open
                            ' is tried. A return of 1 means the channel is open.
                            If CallingVariations.DFCComOpenIV_Declare(Convert.ToInt32(Me.txChannelID.Text), Convert.ToInt32(Me.txBusNr.Text), 1, Me.cbComPort.Text, Convert.ToInt32(Me.cbBaudRate.Text), Convert.ToInt32(Me.cbTimeout.Text)) = 1 Then
                                'Anzeige der OpenCom Daten und Bus Version im COM Sample Fenster
                                Me.RichDataBox.AppendText("Kommunikationskanal öffnen: DFCComOpenIV()")
                                Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch

                                ' Opening alone does not set state 1. The device must also answer
                                ' DFCCheckDevice, or the channel is closed again below.
                                If CallingVariations.DFCCheckDevice_Declare(Convert.ToInt32(Me.txChannelID.Text), CallingVariations.MB_ADD_OFFLINE, m_Channel_error, 3) = 1 Then
                                    DFComDLLSample.txtSampleState.Text = "Connect: " & Me.cbComPort.Text & ", Channel = " & Me.txChannelID.Text & ", Bus-Nr = " & Me.txBusNr.Text & ", Baud = " & Me.cbBaudRate.Text & ", Timeout = " & Me.cbTimeout.Text & ", Ping = OK"
                                    ' State 1 makes the next Connect_by_Type call take the close
                                    ' branch, and the button caption changes to match.
                                    m_nConnectState = 1
                                    Me.Open_Close.Text = "Close"
                                    DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                                    DFComDLLSample.txtSampleState.ForeColor = Color.Green

                                    Me.RichDataBox.AppendText("Erreichbarkeit des Terminals prüfen: DFCCheckDevice()")
                                    Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch
                                Else
                                    'Connection geöffnet, aber Device ist nicht erreichbar.
                                    CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))

                                    ' The channel is closed first so a failed check leaves no open
                                    ' handle. m_nConnectState stays 0, and the error from the
                                    ' check is then shown.
                                    CallingVariations.DFCGetErrorText_Declare(Convert.ToInt32(Me.txChannelID.Text), m_Channel_error, 0, m_Err_Message, m_Err_Message.Length)
                                    errormsg = "Fehler bei Verbindungsaufbau über RS232!"
                                    linkTyp = "DLL Link Typ = Declare"
                                    Get_Error_Information(linkTyp, m_Channel_error, m_Err_Message, iMsgBoxTyp, errormsg)
                                End If

                            Else
                                ' A failed open leaves every state unchanged, so the user can
                                ' change settings and try again.
                                MessageBox.Show("Schnittstelle konnte nicht geöffnet werden!")
                            End If

                        Else
                            ' In state 1 the close runs no matter which controls are set, and it
                            ' resets the caption and the status text in DFComDLLSample.
                            CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))

                            m_nConnectState = 0
                            Me.Open_Close.Text = "Open"
                            DFComDLLSample.txtSampleState.Text = "Connect: Es besteht keine aktive Verbindung!"
                            DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                            DFComDLLSample.txtSampleState.ForeColor = Color.Red
                            Me.RichDataBox.AppendText("Kommunikationskanal schließen: DFCComClose()")
                            Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch
                        End If


                    ' These cases have no body, so choosing them would leave the connection state
                    ' untouched.
                    Case DLL_LinkType.DLL_Lib
                        'RS232

                    Case DLL_LinkType.DLL_Static
                        'Ethernet

                    Case DLL_LinkType.DLL_ANSI
                        'RS232
                        'ANSI Funktionen testen
                        If m_nConnectState = 0 Then
                            ' Same sequence as the Declare branch, using the ANSI open and check
                            ' functions and the "ANSI" label in error messages.
                            If CallingVariations.DFCComOpenIV_ANSI(Convert.ToInt32(Me.txChannelID.Text), Convert.ToInt32(Me.txBusNr.Text), 1, Me.cbComPort.Text, Convert.ToInt32(Me.cbBaudRate.Text), Convert.ToInt32(Me.cbTimeout.Text)) = 1 Then
                                'Anzeige der OpenCom Daten und Bus Version im COM Sample Fenster
                                Me.RichDataBox.AppendText("Kommunikationskanal öffnen: DFCComOpenIV()")
                                Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch

                                If CallingVariations.DFCCheckDevice_ANSI(Convert.ToInt32(Me.txChannelID.Text), CallingVariations.MB_ADD_OFFLINE, m_Channel_error, 3) = 1 Then
                                    DFComDLLSample.txtSampleState.Text = "Connect: " & Me.cbComPort.Text & ", Channel = " & Me.txChannelID.Text & ", Bus-Nr = " & Me.txBusNr.Text & ", Baud = " & Me.cbBaudRate.Text & ", Timeout = " & Me.cbTimeout.Text & ", Ping = OK"
                                    m_nConnectState = 1
                                    Me.Open_Close.Text = "Close"
                                    DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                                    DFComDLLSample.txtSampleState.ForeColor = Color.Green

                                    Me.RichDataBox.AppendText("Erreichbarkeit des Terminals prüfen: DFCCheckDevice()")
                                    Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch
                                Else
                                    'Connection geöffnet, aber Device ist nicht erreichbar.
                                    CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))

                                    CallingVariations.DFCGetErrorText_Declare(Convert.ToInt32(Me.txChannelID.Text), m_Channel_error, 0, m_Err_Message, m_Err_Message.Length)
                                    errormsg = "Fehler bei Verbindungsaufbau über RS232!"
                                    linkTyp = "DLL Link Typ = ANSI"
                                    Get_Error_Information(linkTyp, m_Channel_error, m_Err_Message, iMsgBoxTyp, errormsg)
                                End If
                            Else
                                MessageBox.Show("Schnittstelle konnte nicht geöffnet werden!")
                            End If
                        Else
                            CallingVariations.DFCComClose_ANSI(Convert.ToInt32(Me.txChannelID.Text))

                            m_nConnectState = 0
                            Me.Open_Close.Text = "Open"
                            DFComDLLSample.txtSampleState.Text = "Connect: Es besteht keine aktive Verbindung!"
                            DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                            DFComDLLSample.txtSampleState.ForeColor = Color.Red
                            Me.RichDataBox.AppendText("Kommunikationskanal schließen: DFCComClose()")
                            Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch
                        End If
                    Case DLL_LinkType.DLL_CE
                        'RS232

                End Select

            Case CallType.NetTCP
                ' The flag is cleared just before it is tested, so the If below is always entered.
                bFunction_Succsess = False

                If bFunction_Succsess = False Then
                    Select Case m_nLinkDLLType
                        Case DLL_LinkType.DLL_Decl
                            'Declare Functions testen
                            If m_nConnectState = 0 Then

                                ' For TCP the TargetIP text is passed where COM passes the port
                                ' name, and the TCPPort value where COM passes the baud rate.
                                If CallingVariations.DFCComOpenIV_Declare(Convert.ToInt32(Me.txChannelID.Text), Convert.ToInt32(Me.txBusNr.Text), 3, Me.TargetIP.Text, Convert.ToInt32(Me.TCPPort.Text), Convert.ToInt32(Me.cbTimeout.Text)) = 1 Then
                                    'Anzeige der OpenCom Daten und Bus Version im COM Sample Fenster
                                    Me.RichDataBox.AppendText("Kommunikationskanal öffnen: DFCComOpenIV()")
                                    Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch

                                    If CallingVariations.DFCCheckDevice_Declare(Convert.ToInt32(Me.txChannelID.Text), CallingVariations.MB_ADD_OFFLINE, m_Channel_error, 3) = 1 Then
                                        ' The status line shows IP and port instead of the COM
                                        ' port and baud rate.
                                        DFComDLLSample.txtSampleState.Text = "Connect: " & Me.TargetIP.Text & ", Channel = " & Me.txChannelID.Text & ", Bus-Nr = " & Me.txBusNr.Text & ", Port = " & Me.TCPPort.Text & ", Timeout = " & Me.cbTimeout.Text & ", Ping = OK"
                                        m_nConnectState = 1
                                        Me.Open_Close.Text = "Close"
                                        DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                                        DFComDLLSample.txtSampleState.ForeColor = Color.Green

                                        Me.RichDataBox.AppendText("Erreichbarkeit des Terminals prüfen: DFCCheckDevice()")
                                        Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch
                                    Else
                                        'Connection geöffnet, aber Device ist nicht erreichbar.
                                        CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))

                                        CallingVariations.DFCGetErrorText_Declare(Convert.ToInt32(Me.txChannelID.Text), m_Channel_error, 0, m_Err_Message, m_Err_Message.Length)
                                        errormsg = "Fehler bei Verbindungsaufbau über TCP/IP!"
                                        linkTyp = "DLL Link Typ = Declare"
                                        Get_Error_Information(linkTyp, m_Channel_error, m_Err_Message, iMsgBoxTyp, errormsg)

                                    End If

                                Else
                                    MessageBox.Show("Schnittstelle konnte nicht geöffnet werden!")

                                End If
                            Else
                                ' Closing a TCP channel resets the same state, caption and status
                                ' as the COM path.
                                CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))

                                m_nConnectState = 0
                                Me.Open_Close.Text = "Open"
                                DFComDLLSample.txtSampleState.Text = "Connect: Es besteht keine aktive Verbindung!"
                                DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                                DFComDLLSample.txtSampleState.ForeColor = Color.Red
                                Me.RichDataBox.AppendText("Kommunikationskanal schließen: DFCComClose()")
                                Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch

                            End If
                        Case DLL_LinkType.DLL_Lib
                            'Keine Lib NetCOM f. TCP mehr! 
                        Case DLL_LinkType.DLL_Static
                            'Static DLL Functions testen

                        Case DLL_LinkType.DLL_ANSI
                            'RS232
                            'ANSI Funktionen testen
                            If m_nConnectState = 0 Then

                                ' The ANSI TCP open uses the same arguments as the Declare one.
                                If CallingVariations.DFCComOpenIV_ANSI(Convert.ToInt32(Me.txChannelID.Text), Convert.ToInt32(Me.txBusNr.Text), 3, Me.TargetIP.Text, Convert.ToInt32(Me.TCPPort.Text), Convert.ToInt32(Me.cbTimeout.Text)) = 1 Then
                                    'Anzeige der OpenCom Daten und Bus Version im COM Sample Fenster
                                    Me.RichDataBox.AppendText("Kommunikationskanal öffnen: DFCComOpenIV()")
                                    Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch

                                    If CallingVariations.DFCCheckDevice_Declare(Convert.ToInt32(Me.txChannelID.Text), CallingVariations.MB_ADD_OFFLINE, m_Channel_error, 3) = 1 Then
                                        DFComDLLSample.txtSampleState.Text = "Connect: " & Me.TargetIP.Text & ", Channel = " & Me.txChannelID.Text & ", Bus-Nr = " & Me.txBusNr.Text & ", Port = " & Me.TCPPort.Text & ", Timeout = " & Me.cbTimeout.Text & ", Ping = OK"
                                        m_nConnectState = 1
                                        Me.Open_Close.Text = "Close"
                                        DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                                        DFComDLLSample.txtSampleState.ForeColor = Color.Green

                                        Me.RichDataBox.AppendText("Erreichbarkeit des Terminals prüfen: DFCCheckDevice()")
                                        Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch
                                    Else
                                        'Connection geöffnet, aber Device ist nicht erreichbar.
                                        CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))

                                        CallingVariations.DFCGetErrorText_Declare(Convert.ToInt32(Me.txChannelID.Text), m_Channel_error, 0, m_Err_Message, m_Err_Message.Length)
                                        errormsg = "Fehler bei Verbindungsaufbau über TCP/IP!"
                                        linkTyp = "DLL Link Typ = ANSI"
                                        Get_Error_Information(linkTyp, m_Channel_error, m_Err_Message, iMsgBoxTyp, errormsg)
                                    End If

                                Else
                                    MessageBox.Show("Schnittstelle konnte nicht geöffnet werden!")
                                End If
                            Else
                                CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))

                                m_nConnectState = 0
                                Me.Open_Close.Text = "Open"
                                DFComDLLSample.txtSampleState.Text = "Connect: Es besteht keine aktive Verbindung!"
                                DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                                DFComDLLSample.txtSampleState.ForeColor = Color.Red
                                Me.RichDataBox.AppendText("Kommunikationskanal schließen: DFCComClose()")
                                Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch
                            End If

                        Case DLL_LinkType.DLL_CE
                            'RS232

                    End Select
                End If

            ' Unlike COM and TCP, the modem Declare path sets state 1 right after the open with no
            ' DFCCheckDevice. It then enables the Connection button and sends the init string.
            Case CallType.Modem
                Select Case m_nLinkDLLType
                    Case DLL_LinkType.DLL_Decl
                        'Declare Functions testen
                        m_Result = 0

                        If m_nConnectState = 0 Then
                            ' Same serial arguments as the COM branch, since the modem sits on a
                            ' COM port.
                            If CallingVariations.DFCComOpenIV_Declare(Convert.ToInt32(Me.txChannelID.Text), Convert.ToInt32(Me.txBusNr.Text), 1, Me.cbComPort.Text, Convert.ToInt32(Me.cbBaudRate.Text), Convert.ToInt32(Me.cbTimeout.Text)) = 1 Then
                                'Anzeige der OpenCom Daten und Bus Version im COM Sample Fenster
                                Me.RichDataBox.AppendText("Kommunikationskanal öffnen: DFCComOpenIV()")
                                Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch
                                DFComDLLSample.txtSampleState.Text = "Connect: " & Me.cbComPort.Text & ", Channel = " & Me.txChannelID.Text & ", Bus-Nr = " & Me.txBusNr.Text & ", Baud = " & Me.cbBaudRate.Text & ", Timeout = " & Me.cbTimeout.Text
                                m_nConnectState = 1
                                Me.Open_Close.Text = "Close"
                                ' Dialing in Click_Connection is only possible while a modem
                                ' channel is open. Closing disables the button again.
                                Me.Connection.Enabled = True
                                DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                                DFComDLLSample.txtSampleState.ForeColor = Color.Green

                                ' m_Result was cleared above and is only set to 1 by Do_Init_Modem
                                ' when a read returns zero bytes.
                                Do_Init_Modem(Convert.ToInt32(Me.txChannelID.Text), Me.txModemInit.Text, m_Result)

                                ' Both conditions are set together by Do_Init_Modem, so the
                                ' second, fixed init string is sent exactly when the first one hit
                                ' an empty reply. That string is split into three "at&f" commands.
                                If m_Result = 1 And bModemReset Then
                                    'Und noch mal als Reserve, bei manchen Modems notwendig
                                    Do_Init_Modem(Convert.ToInt32(Me.txChannelID.Text), "at&f;at&f;at&f", m_Result)
                                End If

                                If m_Result = 0 Then
                                Else
                                End If

                            Else
                                'Connection geöffnet, aber Device ist nicht erreichbar.
                                CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))

                                ' This branch runs when DFCComOpenIV did not return 1. The channel
                                ' is closed anyway, and the error text is looked up for
                                ' m_Channel_error as it stands.
                                CallingVariations.DFCGetErrorText_Declare(Convert.ToInt32(Me.txChannelID.Text), m_Channel_error, 0, m_Err_Message, m_Err_Message.Length)
                                errormsg = "Fehler bei Verbindungsaufbau über Modem!"
                                linkTyp = "DLL Link Typ = Declare"
                                Get_Error_Information(linkTyp, m_Channel_error, m_Err_Message, iMsgBoxTyp, errormsg)

                            End If
                        Else
                            ' Closing the modem channel also disables Connection, so no dial or
                            ' hang-up can be attempted without an open channel.
                            CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))

                            m_nConnectState = 0
                            Me.Open_Close.Text = "Open"
                            Me.Connection.Enabled = False
                            DFComDLLSample.txtSampleState.Text = "Connect: Es besteht keine aktive Verbindung!"
                            DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                            DFComDLLSample.txtSampleState.ForeColor = Color.Red
                            Me.RichDataBox.AppendText("Kommunikationskanal schließen: DFCComClose()")
                            Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch

                        End If


                    Case DLL_LinkType.DLL_Lib
                        'Keine Lib NetCOM für Modem mehr!


                    Case DLL_LinkType.DLL_Static
                        'Static DLL Functions testen

                    Case DLL_LinkType.DLL_ANSI
                        'RS232
                        'ANSI Funktionen testen
                        If m_nConnectState = 0 Then

                            ' The ANSI modem path does check the device, and it sends no init
                            ' string after opening.
                            If CallingVariations.DFCComOpenIV_ANSI(Convert.ToInt32(Me.txChannelID.Text), Convert.ToInt32(Me.txBusNr.Text), 1, Me.cbComPort.Text, Convert.ToInt32(Me.cbBaudRate.Text), Convert.ToInt32(Me.cbTimeout.Text)) = 1 Then
                                'Anzeige der OpenCom Daten und Bus Version im COM Sample Fenster

                                If CallingVariations.DFCCheckDevice_Declare(Convert.ToInt32(Me.txChannelID.Text), CallingVariations.MB_ADD_OFFLINE, m_Channel_error, 3) = 1 Then
                                    DFComDLLSample.txtSampleState.Text = "Connect: " & Me.cbComPort.Text & ", Channel = " & Me.txChannelID.Text & ", Bus-Nr = " & Me.txBusNr.Text & ", Baud = " & Me.cbBaudRate.Text & ", Timeout = " & Me.cbTimeout.Text
                                    m_nConnectState = 1
                                    Me.Open_Close.Text = "Close"
                                    Me.Connection.Enabled = True
                                    DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                                    DFComDLLSample.txtSampleState.ForeColor = Color.Green
                                Else
                                    'Connection geöffnet, aber Device ist nicht erreichbar.
                                    CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))
                                    CallingVariations.DFCGetErrorText_Declare(Convert.ToInt32(Me.txChannelID.Text), m_Channel_error, 0, m_Err_Message, m_Err_Message.Length)
                                    errormsg = "Fehler bei Verbindungsaufbau über Modem!"
                                    linkTyp = "DLL Link Typ = ANSI"
                                    Get_Error_Information(linkTyp, m_Channel_error, m_Err_Message, iMsgBoxTyp, errormsg)

                                End If
                            Else
                                MessageBox.Show("Schnittstelle konnte nicht geöffnet werden!")
                            End If

                        Else
                            ' Same close sequence as the Declare modem branch.
                            CallingVariations.DFCComClose_Declare(Convert.ToInt32(Me.txChannelID.Text))

                            m_nConnectState = 0
                            Me.Open_Close.Text = "Open"
                            Me.Connection.Enabled = False
                            DFComDLLSample.txtSampleState.Text = "Connect: Es besteht keine aktive Verbindung!"
                            DFComDLLSample.txtSampleState.Font = New System.Drawing.Font("Sans Serif", 8, FontStyle.Bold)
                            DFComDLLSample.txtSampleState.ForeColor = Color.Red
                            Me.RichDataBox.AppendText("Kommunikationskanal schließen: DFCComClose()")
                            Me.RichDataBox.AppendText(vbCrLf) 'Zeilenumbruch
                        End If


                    Case DLL_LinkType.DLL_CE
                        'RS232
                End Select

        End Select


    End Sub

    ''' <summary>
    ''' The handler does not look at rbCOM.Checked, so the serial layout is applied whether the
    ''' event comes from checking or unchecking. Get_Modem_InitString then clears txModemInit
    ''' because the type is not Modem.
    ''' </summary>
    Private Sub CheckedChanged_rbCOM(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCOM.CheckedChanged
        m_nCommType = CallType.NetCOM

        ' Resetting the caption to "Wählen" and disabling Connection means a change of type always
        ' starts from the dial state.
        Me.Connection.Text = "Wählen"
        Me.Connection.Enabled = False

        Me.LabelComPort.Enabled = True
        Me.cbComPort.Enabled = True
        Me.LabelBaud.Enabled = True
        Me.cbBaudRate.Enabled = True
        Me.LabelTimeout.Enabled = True
        Me.cbTimeout.Enabled = True
        ' IP, target, TCP and all modem controls are off for a plain serial link.
        Me.LabelLocalIP.Enabled = False
        Me.cbLocalIP.Enabled = False
        Me.Subnet.Enabled = False
        Me.cbSubnet.Enabled = False
        Me.LabelTargetIP.Enabled = False
        Me.LabelModemTyp.Enabled = False
        Me.cbModemTyp.Enabled = False
        Me.TargetIP.Enabled = False
        Me.LabelTCPPort.Enabled = False
        Me.TCPPort.Enabled = False
        Me.LabelModemInit.Enabled = False
        Me.txModemInit.Enabled = False
        Me.ModemInit.Enabled = False
        Me.LabelModemPin.Enabled = False
        Me.txModemPin.Enabled = False
        Me.LabelRufnummer.Enabled = False
        Me.txRufnummer.Enabled = False

        'Get ModemInit String
        Get_Modem_InitString(m_nCommType)
    End Sub

    ''' <summary>
    ''' TCP layout: no port or baud choice, but local IP, target IP and TCP port. After this, the
    ''' init string is cleared and the timeout list moves to index 8, so the list must hold at least
    ''' nine entries.
    ''' </summary>
    Private Sub CheckedChanged_rbTCP(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTCP.CheckedChanged
        m_nCommType = CallType.NetTCP

        Me.Connection.Text = "Wählen"
        Me.Connection.Enabled = False

        Me.LabelComPort.Enabled = False
        Me.cbComPort.Enabled = False
        Me.LabelBaud.Enabled = False
        Me.cbBaudRate.Enabled = False
        Me.LabelTimeout.Enabled = True
        Me.cbTimeout.Enabled = True
        Me.LabelLocalIP.Enabled = True
        Me.cbLocalIP.Enabled = True
        Me.Subnet.Enabled = True
        ' The subnet box stays disabled because cbLocalIP_SelectedIndexChanged keeps it in step
        ' with the selected local address.
        Me.cbSubnet.Enabled = False
        Me.LabelTargetIP.Enabled = True
        Me.LabelModemTyp.Enabled = False
        Me.cbModemTyp.Enabled = False
        Me.TargetIP.Enabled = True
        Me.LabelTCPPort.Enabled = True
        Me.TCPPort.Enabled = True
        Me.LabelModemInit.Enabled = False
        Me.txModemInit.Enabled = False
        Me.ModemInit.Enabled = False
        Me.LabelModemPin.Enabled = False
        Me.txModemPin.Enabled = False
        Me.LabelRufnummer.Enabled = False
        Me.txRufnummer.Enabled = False

        ' Focus comes first so the selection made by Select is visible. Select starts at character
        ' index 12 with length 2.
        Me.TargetIP.Focus()
        Me.TargetIP.Select(12, 2)

        'Get ModemInit String
        Get_Modem_InitString(m_nCommType)
        ' Timeout für TCP/IP setzen
        cbTimeout.SelectedIndex = 8
    End Sub

    ''' <summary>
    ''' Modem layout: serial settings plus modem type, init string, PIN and phone number. TCP fields
    ''' stay off, and txModemInit is filled for the selected modem type.
    ''' </summary>
    Private Sub CheckedChanged_rbModem(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbModem.CheckedChanged
        m_nCommType = CallType.Modem

        Me.Connection.Text = "Wählen"
        Me.Connection.Enabled = False
        Me.LabelComPort.Enabled = True
        Me.cbComPort.Enabled = True
        Me.LabelBaud.Enabled = True
        Me.cbBaudRate.Enabled = True
        Me.LabelTimeout.Enabled = True
        Me.cbTimeout.Enabled = True
        Me.LabelLocalIP.Enabled = False
        Me.cbLocalIP.Enabled = False
        Me.Subnet.Enabled = False
        Me.cbSubnet.Enabled = False
        Me.LabelModemTyp.Enabled = True
        Me.cbModemTyp.Enabled = True
        Me.LabelTargetIP.Enabled = False
        Me.TargetIP.Enabled = False
        Me.LabelTCPPort.Enabled = False
        Me.TCPPort.Enabled = False
        Me.LabelModemInit.Enabled = True
        Me.txModemInit.Enabled = True
        Me.ModemInit.Enabled = True
        Me.LabelModemPin.Enabled = True
        Me.txModemPin.Enabled = True
        Me.LabelRufnummer.Enabled = True
        Me.txRufnummer.Enabled = True

        'Get ModemInit String
        Get_Modem_InitString(m_nCommType)
    End Sub

    Private Sub Click_LabelBusNr(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelBusNr.Click

    End Sub

    Private Sub Click_LabelTargetIP(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelTargetIP.Click

    End Sub

    ''' <summary>
    ''' Puts the AT string for the current type into txModemInit. COM and TCP get an empty string;
    ''' Modem gets one of four fixed strings chosen by cbModemTyp's index. An index outside 0 to 3
    ''' leaves the text as it was. Commands are separated by ";" so that Do_Init_Modem can send them
    ''' one at a time.
    ''' </summary>
    Private Sub Get_Modem_InitString(ByVal CommTyp As Integer)
        Select Case CommTyp
            Case Is = CallType.NetCOM 'Com
                Me.txModemInit.Text = ""
            Case Is = CallType.NetTCP 'TCP
                Me.txModemInit.Text = ""
            Case Is = CallType.Modem 'Modem
                Select Case Me.cbModemTyp.SelectedIndex
                    Case Is = 0 'intern
                        ' Like the other three strings, this one has "ate0" as its second command.
                        ' That is the point where Do_Init_Modem changes its read length.
                        Me.txModemInit.Text = "at&f;ate0;at&c0;at&d0;ats0=1;ats7=60;atx3;at&w;att"  'at&w im letzten Kommando sichert nur Parameter nicht Einwahlnummer
                    Case Is = 1 'externes Upgate Modem
                        Me.txModemInit.Text = "at&f;ate0;atl1;atx3;at&c0;at&d0;ats0=8;ats14=8;ats46=6;at&w"
                    Case Is = 2 'ISDN Modem
                        Me.txModemInit.Text = "at&f;ate0;at&c0;at&d0;ats0=1;ats7=60;atx3;at+csns=4;at&w"
                    Case Is = 3 'GSM Modem/Handy
                        Me.txModemInit.Text = "at&f;ate0;ats31=2;ats51=0;ats35=9600"  'Übertragungsrate Handy reduzieren, weil so gut wie keine Handys 115200 können ats35=9600
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Changing the modem type refreshes the init string. Outside modem mode it is simply cleared
    ''' again.
    ''' </summary>
    Private Sub SelectedIndexChanged_cbModemTyp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbModemTyp.SelectedIndexChanged
        Get_Modem_InitString(m_nCommType)
    End Sub
    ''' <summary>
    ''' The window title is szMsgTitle, so the errormsg text that callers build ends up in the title
    ''' bar. The body holds the link type, the numeric error code and the text from the error
    ''' buffer.
    ''' </summary>
    Private Sub Get_Error_Information(ByVal szLinkTyp As String, ByVal nComError As Integer, ByVal szComError As String, ByVal MsgStyle As MsgBoxStyle, ByVal szMsgTitle As String)

        ' szComError is shown as passed, including whatever is left of the 256-character buffer
        ' after the error text.
        MsgBox("Es ist folgender Fehler aufgetreten!" & vbCrLf & szLinkTyp & vbCrLf & "Error-Code = " & nComError & vbCrLf & vbCrLf & "Beschreibung:" & vbCrLf & szComError, MsgStyle, szMsgTitle)
    End Sub

    ''' <summary>
    ''' Sends each ";"-separated AT command with a trailing CR, reads one reply, logs it, and moves
    ''' on. It stops early on a write failure (an error box is shown, nResult unchanged) or on a
    ''' zero-byte reply (bModemReset = True, nResult = 1). With a predefined string the read length
    ''' n is 12 for the first two commands ("at&amp;f" gives 4 + 8) and 6 for every command after
    ''' "ate0".
    ''' </summary>
    Private Sub Do_Init_Modem(ByVal ComNum As Integer, ByVal szInit As String, ByRef nResult As Integer)
        Dim m_Err_Message As New String(Chr(0), 256)

        Dim linkTyp As String
        Dim errormsg As String
        Dim m_Channel_error As Integer
        Dim iMsgBoxTyp As MsgBoxStyle

        ' Reply buffer for DFCRead. After a failed read it is replaced with a fresh NUL-filled
        ' string of the same length.
        Dim m_Modem_str As New String(Chr(0), 26)

        ' ---------- ------------------------------------------------
        '	Do the Init over function
        ' --------------------------------------------------------------
        Dim m_WrittenBytes As Integer
        Dim m_CommLength As Integer
        Dim m_SendLength As Integer
        Dim m_Delay As Integer
        Dim m_Read As Integer
        Dim KommaString As String
        Dim n As Integer
        Dim n_true As Boolean
        Dim m_Modem_Init() As String
        Dim intLoopVariable As Integer

        ' Single-element separator array for String.Split.
        Dim a(0) As Char
        a(0) = Convert.ToChar(";")

        m_Delay = 1
        iMsgBoxTyp = MsgBoxStyle.Critical
        linkTyp = ""
        errormsg = ""
        n_true = True

        'Zerlegen des Stringfeldes am ";", falls vorhanden
        m_Modem_Init = szInit.Split(a, StringSplitOptions.RemoveEmptyEntries)
        ' Last index of the command array. An empty init string gives an empty array and -1, so no
        ' command is sent and nResult is not touched. RemoveEmptyEntries drops gaps, so
        ' "at&f;;ate0" yields two commands.
        m_CommLength = m_Modem_Init.Length - 1

        'Senden der einzelnen Strings im Array
        For intLoopVariable = 0 To m_CommLength

            ' Exact, case-sensitive match. "ATE0" or "ate0 " would not switch to the short read
            ' length.
            If m_Modem_Init.GetValue(intLoopVariable) = "ate0" Then
                n_true = False
            End If

            'Falls "ate0" abgearbeitet, DELAY von 5 Sekunden
            ' ansonsten only with MS Modem
            If n_true Then
                ' While n_true holds, n is the command length plus 8. Once "ate0" is seen, this is
                ' skipped and n keeps its previous value for that command.
                n = m_Modem_Init.GetValue(intLoopVariable).ToString.Length
                n = n + 8
            End If

            ' ---------- ------------------------------------------------
            '	Schreiben der AT-Kommandos auf das Modem
            '  ----> steht auch in der Init Tabelle
            ' --------------------------------------------------------------

            'Schreiben der entsprechenden Str^ings
            KommaString = m_Modem_Init.GetValue(intLoopVariable).ToString & Chr(13)
            'Laenge der AT-Kommandos ohne Initstring
            m_SendLength = m_Modem_Init.GetValue(intLoopVariable).ToString.Length + 1
            ' Each command is written as its text plus CR. "at&f" goes out as 5 bytes.
            m_WrittenBytes = 0
            m_Delay = 1

            ' On failure the error text is looked up with the channel from txChannelID rather than
            ' ComNum. Both callers pass that same value, and the rest of the commands are not
            ' sent.
            If (CallingVariations.DFCWrite_Declare(ComNum, KommaString, m_SendLength, m_WrittenBytes, m_Channel_error) = 0) Then
                CallingVariations.DFCGetErrorText_Declare(Convert.ToInt32(Me.txChannelID.Text), m_Channel_error, 0, m_Err_Message, m_Err_Message.Length)
                errormsg = "Fehler beim Schreiben des AT-Kommandos!" & m_Modem_Init.GetValue(intLoopVariable).ToString
                linkTyp = "DLL Link Typ = Declare"
                Get_Error_Information(linkTyp, m_Channel_error, m_Err_Message, iMsgBoxTyp, errormsg)
                Exit Sub
            Else
                Me.RichDataBox.AppendText("Senden von AT-Kommandos: DFCWrite()")
                Me.RichDataBox.AppendText(vbCrLf)

                ' Each path through the body sets m_Delay to 0 or leaves the method, so exactly
                ' one read is made per command.
                While m_Delay <> 0
                    m_Read = 0
                    If (CallingVariations.DFCRead_Declare(ComNum, m_Modem_str, n, m_Read, m_Channel_error) = 0) Then
                        ' A successful read that returned nothing is treated as a reset modem. The
                        ' flag and nResult = 1 are set, and the rest of the commands are not sent.
                        If m_Read > 0 Then
                            'Write im Log
                            Write_Message(m_Modem_str.Substring(0, m_Read))
                            m_Delay = 0

                        Else    'Modem RESET
                            bModemReset = True
                            nResult = 1
                            Exit Sub
                        End If
                    Else
                        'Write im Log
                        Write_Message(m_Modem_str.Substring(0, m_Read))
                        ' zur Sicherheit unbrauchbaren Puffer weiter Löschen
                        m_Modem_str = New String(Chr(0), m_Modem_str.Length)
                        ' A failed read still ends this command's wait, and sending goes on with
                        ' the next command.
                        m_Delay = 0
                    End If
                End While
                ' KommaString ends with CR, which Write_Message would have removed but AppendText
                ' keeps as is.
                Me.RichDataBox.AppendText("Lesen der Antwort auf AT-Kommando: " & KommaString & "mit der Funktion DFCRead()")
                Me.RichDataBox.AppendText(vbCrLf)
                Me.RichDataBox.ScrollToCaret()
                ' Verlängern der Zeit für die zweite Stufe (Delay5000 ms)
                If n_true = False Then
                    ' From the command after "ate0" onward each read asks for 6 characters.
                    n = 6
                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' With no open channel, the click runs Connect_by_Type instead; in modem mode that opens the
    ''' channel and sends the init string itself. With an open channel, the current init string is
    ''' sent again and its nResult is ignored, so no second reset init follows.
    ''' </summary>
    Private Sub Click_ModemInit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModemInit.Click
        Dim nResult As Integer

        RichDataBox.Text = "" 'Init Logging


        If m_nConnectState = 0 Then
            Connect_by_Type(m_nCommType)

        Else
            Do_Init_Modem(Convert.ToInt32(Me.txChannelID.Text), Me.txModemInit.Text, nResult)

        End If

    End Sub

    ''' <summary>
    ''' All three branches call Connect_by_Type, which opens or closes based on m_nConnectState
    ''' rather than on the caption. The log is cleared when opening and, in modem mode, also when
    ''' closing; a COM or TCP close keeps the log.
    ''' </summary>
    Private Sub Open_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Open_Close.Click
        If Me.Open_Close.Text = "Open" Then
            RichDataBox.Text = "" 'Init Logging
            Connect_by_Type(m_nCommType)
        ElseIf (m_nCommType = CallType.Modem) Then
            RichDataBox.Text = "" 'Init Logging
            Connect_by_Type(m_nCommType)
        Else
            Connect_by_Type(m_nCommType)
        End If

    End Sub

    ''' <summary>
    ''' Keeps the subnet in step by index, which relies on getWMI_Info inserting both lists in
    ''' matching order. TargetIP is always rebuilt from the new address, replacing any manual edit.
    ''' </summary>
    Private Sub cbLocalIP_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLocalIP.SelectedIndexChanged
        Dim index As Integer = -1

        index = cbLocalIP.SelectedIndex
        cbSubnet.SelectedIndex = index
        ' For empty text, LastIndexOf returns -1, so Substring(0, 0) is empty and TargetIP becomes
        ' "1".
        TargetIP.Text = cbLocalIP.Text.Substring(0, cbLocalIP.Text.LastIndexOf(".") + 1) & "1"
    End Sub

    Private Sub cbSubnet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSubnet.SelectedIndexChanged

    End Sub


End Class
