<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Schnittstelle
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Schnittstelle))
        Me.rbCOM = New System.Windows.Forms.RadioButton
        Me.rbTCP = New System.Windows.Forms.RadioButton
        Me.rbModem = New System.Windows.Forms.RadioButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.LabelComPort = New System.Windows.Forms.Label
        Me.LabelBaud = New System.Windows.Forms.Label
        Me.LabelTimeout = New System.Windows.Forms.Label
        Me.LabelModemInit = New System.Windows.Forms.Label
        Me.LabelModemPin = New System.Windows.Forms.Label
        Me.Connection = New System.Windows.Forms.Button
        Me.cbBaudRate = New System.Windows.Forms.ComboBox
        Me.cbTimeout = New System.Windows.Forms.ComboBox
        Me.cbComPort = New System.Windows.Forms.ComboBox
        Me.txModemInit = New System.Windows.Forms.TextBox
        Me.txModemPin = New System.Windows.Forms.TextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.LabelTargetIP = New System.Windows.Forms.Label
        Me.TargetIP = New System.Windows.Forms.MaskedTextBox
        Me.LabelLocalIP = New System.Windows.Forms.Label
        Me.LabelBusNr = New System.Windows.Forms.Label
        Me.txBusNr = New System.Windows.Forms.TextBox
        Me.LabelChannel = New System.Windows.Forms.Label
        Me.txChannelID = New System.Windows.Forms.TextBox
        Me.Subnet = New System.Windows.Forms.Label
        Me.LabelTCPPort = New System.Windows.Forms.Label
        Me.TCPPort = New System.Windows.Forms.TextBox
        Me.LabelModemTyp = New System.Windows.Forms.Label
        Me.cbModemTyp = New System.Windows.Forms.ComboBox
        Me.LabelRufnummer = New System.Windows.Forms.Label
        Me.txRufnummer = New System.Windows.Forms.TextBox
        Me.RichDataBox = New System.Windows.Forms.RichTextBox
        Me.ModemInit = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Open_Close = New System.Windows.Forms.Button
        Me.cbLocalIP = New System.Windows.Forms.ComboBox
        Me.cbSubnet = New System.Windows.Forms.ComboBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'rbCOM
        '
        resources.ApplyResources(Me.rbCOM, "rbCOM")
        Me.rbCOM.Name = "rbCOM"
        Me.rbCOM.TabStop = True
        Me.rbCOM.UseVisualStyleBackColor = True
        '
        'rbTCP
        '
        resources.ApplyResources(Me.rbTCP, "rbTCP")
        Me.rbTCP.Name = "rbTCP"
        Me.rbTCP.TabStop = True
        Me.rbTCP.UseVisualStyleBackColor = True
        '
        'rbModem
        '
        resources.ApplyResources(Me.rbModem, "rbModem")
        Me.rbModem.Name = "rbModem"
        Me.rbModem.TabStop = True
        Me.rbModem.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'LabelComPort
        '
        resources.ApplyResources(Me.LabelComPort, "LabelComPort")
        Me.LabelComPort.Name = "LabelComPort"
        '
        'LabelBaud
        '
        resources.ApplyResources(Me.LabelBaud, "LabelBaud")
        Me.LabelBaud.Name = "LabelBaud"
        '
        'LabelTimeout
        '
        resources.ApplyResources(Me.LabelTimeout, "LabelTimeout")
        Me.LabelTimeout.Name = "LabelTimeout"
        '
        'LabelModemInit
        '
        resources.ApplyResources(Me.LabelModemInit, "LabelModemInit")
        Me.LabelModemInit.Name = "LabelModemInit"
        '
        'LabelModemPin
        '
        resources.ApplyResources(Me.LabelModemPin, "LabelModemPin")
        Me.LabelModemPin.Name = "LabelModemPin"
        '
        'Connection
        '
        resources.ApplyResources(Me.Connection, "Connection")
        Me.Connection.Name = "Connection"
        Me.Connection.UseVisualStyleBackColor = True
        '
        'cbBaudRate
        '
        Me.cbBaudRate.FormattingEnabled = True
        Me.cbBaudRate.Items.AddRange(New Object() {resources.GetString("cbBaudRate.Items"), resources.GetString("cbBaudRate.Items1"), resources.GetString("cbBaudRate.Items2")})
        resources.ApplyResources(Me.cbBaudRate, "cbBaudRate")
        Me.cbBaudRate.Name = "cbBaudRate"
        '
        'cbTimeout
        '
        Me.cbTimeout.FormattingEnabled = True
        Me.cbTimeout.Items.AddRange(New Object() {resources.GetString("cbTimeout.Items"), resources.GetString("cbTimeout.Items1"), resources.GetString("cbTimeout.Items2"), resources.GetString("cbTimeout.Items3"), resources.GetString("cbTimeout.Items4"), resources.GetString("cbTimeout.Items5"), resources.GetString("cbTimeout.Items6"), resources.GetString("cbTimeout.Items7"), resources.GetString("cbTimeout.Items8"), resources.GetString("cbTimeout.Items9"), resources.GetString("cbTimeout.Items10"), resources.GetString("cbTimeout.Items11"), resources.GetString("cbTimeout.Items12"), resources.GetString("cbTimeout.Items13"), resources.GetString("cbTimeout.Items14"), resources.GetString("cbTimeout.Items15"), resources.GetString("cbTimeout.Items16"), resources.GetString("cbTimeout.Items17"), resources.GetString("cbTimeout.Items18"), resources.GetString("cbTimeout.Items19"), resources.GetString("cbTimeout.Items20")})
        resources.ApplyResources(Me.cbTimeout, "cbTimeout")
        Me.cbTimeout.Name = "cbTimeout"
        '
        'cbComPort
        '
        Me.cbComPort.AllowDrop = True
        Me.cbComPort.FormattingEnabled = True
        resources.ApplyResources(Me.cbComPort, "cbComPort")
        Me.cbComPort.Name = "cbComPort"
        '
        'txModemInit
        '
        resources.ApplyResources(Me.txModemInit, "txModemInit")
        Me.txModemInit.Name = "txModemInit"
        '
        'txModemPin
        '
        resources.ApplyResources(Me.txModemPin, "txModemPin")
        Me.txModemPin.Name = "txModemPin"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Gray
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'LabelTargetIP
        '
        resources.ApplyResources(Me.LabelTargetIP, "LabelTargetIP")
        Me.LabelTargetIP.Name = "LabelTargetIP"
        '
        'TargetIP
        '
        resources.ApplyResources(Me.TargetIP, "TargetIP")
        Me.TargetIP.Name = "TargetIP"
        '
        'LabelLocalIP
        '
        resources.ApplyResources(Me.LabelLocalIP, "LabelLocalIP")
        Me.LabelLocalIP.Name = "LabelLocalIP"
        '
        'LabelBusNr
        '
        resources.ApplyResources(Me.LabelBusNr, "LabelBusNr")
        Me.LabelBusNr.Name = "LabelBusNr"
        '
        'txBusNr
        '
        resources.ApplyResources(Me.txBusNr, "txBusNr")
        Me.txBusNr.Name = "txBusNr"
        '
        'LabelChannel
        '
        resources.ApplyResources(Me.LabelChannel, "LabelChannel")
        Me.LabelChannel.Name = "LabelChannel"
        '
        'txChannelID
        '
        resources.ApplyResources(Me.txChannelID, "txChannelID")
        Me.txChannelID.Name = "txChannelID"
        '
        'Subnet
        '
        resources.ApplyResources(Me.Subnet, "Subnet")
        Me.Subnet.Name = "Subnet"
        '
        'LabelTCPPort
        '
        resources.ApplyResources(Me.LabelTCPPort, "LabelTCPPort")
        Me.LabelTCPPort.Name = "LabelTCPPort"
        '
        'TCPPort
        '
        resources.ApplyResources(Me.TCPPort, "TCPPort")
        Me.TCPPort.Name = "TCPPort"
        '
        'LabelModemTyp
        '
        resources.ApplyResources(Me.LabelModemTyp, "LabelModemTyp")
        Me.LabelModemTyp.Name = "LabelModemTyp"
        '
        'cbModemTyp
        '
        Me.cbModemTyp.FormattingEnabled = True
        Me.cbModemTyp.Items.AddRange(New Object() {resources.GetString("cbModemTyp.Items"), resources.GetString("cbModemTyp.Items1"), resources.GetString("cbModemTyp.Items2"), resources.GetString("cbModemTyp.Items3")})
        resources.ApplyResources(Me.cbModemTyp, "cbModemTyp")
        Me.cbModemTyp.Name = "cbModemTyp"
        '
        'LabelRufnummer
        '
        resources.ApplyResources(Me.LabelRufnummer, "LabelRufnummer")
        Me.LabelRufnummer.Name = "LabelRufnummer"
        '
        'txRufnummer
        '
        resources.ApplyResources(Me.txRufnummer, "txRufnummer")
        Me.txRufnummer.Name = "txRufnummer"
        '
        'RichDataBox
        '
        resources.ApplyResources(Me.RichDataBox, "RichDataBox")
        Me.RichDataBox.Name = "RichDataBox"
        '
        'ModemInit
        '
        resources.ApplyResources(Me.ModemInit, "ModemInit")
        Me.ModemInit.Name = "ModemInit"
        Me.ModemInit.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Open_Close
        '
        resources.ApplyResources(Me.Open_Close, "Open_Close")
        Me.Open_Close.Name = "Open_Close"
        Me.Open_Close.UseVisualStyleBackColor = True
        '
        'cbLocalIP
        '
        Me.cbLocalIP.FormattingEnabled = True
        resources.ApplyResources(Me.cbLocalIP, "cbLocalIP")
        Me.cbLocalIP.Name = "cbLocalIP"
        '
        'cbSubnet
        '
        resources.ApplyResources(Me.cbSubnet, "cbSubnet")
        Me.cbSubnet.FormattingEnabled = True
        Me.cbSubnet.Name = "cbSubnet"
        '
        'Schnittstelle
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MintCream
        Me.ControlBox = False
        Me.Controls.Add(Me.cbSubnet)
        Me.Controls.Add(Me.cbLocalIP)
        Me.Controls.Add(Me.Open_Close)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ModemInit)
        Me.Controls.Add(Me.RichDataBox)
        Me.Controls.Add(Me.txRufnummer)
        Me.Controls.Add(Me.LabelRufnummer)
        Me.Controls.Add(Me.cbModemTyp)
        Me.Controls.Add(Me.LabelModemTyp)
        Me.Controls.Add(Me.TCPPort)
        Me.Controls.Add(Me.LabelTCPPort)
        Me.Controls.Add(Me.Subnet)
        Me.Controls.Add(Me.txChannelID)
        Me.Controls.Add(Me.LabelChannel)
        Me.Controls.Add(Me.txBusNr)
        Me.Controls.Add(Me.LabelBusNr)
        Me.Controls.Add(Me.LabelLocalIP)
        Me.Controls.Add(Me.TargetIP)
        Me.Controls.Add(Me.LabelTargetIP)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.txModemPin)
        Me.Controls.Add(Me.txModemInit)
        Me.Controls.Add(Me.cbComPort)
        Me.Controls.Add(Me.cbTimeout)
        Me.Controls.Add(Me.cbBaudRate)
        Me.Controls.Add(Me.Connection)
        Me.Controls.Add(Me.LabelModemPin)
        Me.Controls.Add(Me.LabelModemInit)
        Me.Controls.Add(Me.LabelTimeout)
        Me.Controls.Add(Me.LabelBaud)
        Me.Controls.Add(Me.LabelComPort)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.rbModem)
        Me.Controls.Add(Me.rbTCP)
        Me.Controls.Add(Me.rbCOM)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Schnittstelle"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rbCOM As System.Windows.Forms.RadioButton
    Friend WithEvents rbTCP As System.Windows.Forms.RadioButton
    Friend WithEvents rbModem As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelComPort As System.Windows.Forms.Label
    Friend WithEvents LabelBaud As System.Windows.Forms.Label
    Friend WithEvents LabelTimeout As System.Windows.Forms.Label
    Friend WithEvents LabelModemInit As System.Windows.Forms.Label
    Friend WithEvents LabelModemPin As System.Windows.Forms.Label
    Friend WithEvents Connection As System.Windows.Forms.Button
    Friend WithEvents cbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents cbTimeout As System.Windows.Forms.ComboBox
    Friend WithEvents cbComPort As System.Windows.Forms.ComboBox
    Friend WithEvents txModemInit As System.Windows.Forms.TextBox
    Friend WithEvents txModemPin As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LabelTargetIP As System.Windows.Forms.Label
    Friend WithEvents TargetIP As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LabelLocalIP As System.Windows.Forms.Label
    Friend WithEvents LabelBusNr As System.Windows.Forms.Label
    Friend WithEvents txBusNr As System.Windows.Forms.TextBox
    Friend WithEvents LabelChannel As System.Windows.Forms.Label
    Friend WithEvents txChannelID As System.Windows.Forms.TextBox
    Friend WithEvents Subnet As System.Windows.Forms.Label
    Friend WithEvents LabelTCPPort As System.Windows.Forms.Label
    Friend WithEvents TCPPort As System.Windows.Forms.TextBox
    Friend WithEvents LabelModemTyp As System.Windows.Forms.Label
    Friend WithEvents cbModemTyp As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRufnummer As System.Windows.Forms.Label
    Friend WithEvents txRufnummer As System.Windows.Forms.TextBox
    Friend WithEvents RichDataBox As System.Windows.Forms.RichTextBox
    Friend WithEvents ModemInit As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Open_Close As System.Windows.Forms.Button
    Friend WithEvents cbLocalIP As System.Windows.Forms.ComboBox
    Friend WithEvents cbSubnet As System.Windows.Forms.ComboBox
End Class
