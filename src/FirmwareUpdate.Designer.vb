<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FirmwareUpdate
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTitel = New System.Windows.Forms.Label()
        Me.LabelFirmware = New System.Windows.Forms.Label()
        Me.txFirmwareFile = New System.Windows.Forms.TextBox()
        Me.btVersion = New System.Windows.Forms.Button()
        Me.btUpload = New System.Windows.Forms.Button()
        Me.rtbLog = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'lblTitel
        '
        Me.lblTitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lblTitel.Location = New System.Drawing.Point(10, 10)
        Me.lblTitel.Name = "lblTitel"
        Me.lblTitel.Size = New System.Drawing.Size(590, 20)
        Me.lblTitel.TabIndex = 0
        Me.lblTitel.Text = "Firmware Update"
        '
        'LabelFirmware
        '
        Me.LabelFirmware.Location = New System.Drawing.Point(10, 67)
        Me.LabelFirmware.Name = "LabelFirmware"
        Me.LabelFirmware.Size = New System.Drawing.Size(110, 20)
        Me.LabelFirmware.TabIndex = 1
        Me.LabelFirmware.Text = "Firmware-Datei:"
        '
        'txFirmwareFile
        '
        Me.txFirmwareFile.Location = New System.Drawing.Point(125, 64)
        Me.txFirmwareFile.Name = "txFirmwareFile"
        Me.txFirmwareFile.Size = New System.Drawing.Size(475, 20)
        Me.txFirmwareFile.TabIndex = 2
        Me.txFirmwareFile.Text = ""
        '
        'btVersion
        '
        Me.btVersion.Location = New System.Drawing.Point(10, 96)
        Me.btVersion.Name = "btVersion"
        Me.btVersion.Size = New System.Drawing.Size(180, 26)
        Me.btVersion.TabIndex = 3
        Me.btVersion.Text = "Firmware-Version lesen"
        Me.btVersion.UseVisualStyleBackColor = True
        '
        'btUpload
        '
        Me.btUpload.Location = New System.Drawing.Point(200, 96)
        Me.btUpload.Name = "btUpload"
        Me.btUpload.Size = New System.Drawing.Size(180, 26)
        Me.btUpload.TabIndex = 4
        Me.btUpload.Text = "Firmware laden"
        Me.btUpload.UseVisualStyleBackColor = True
        '
        'rtbLog
        '
        Me.rtbLog.Location = New System.Drawing.Point(10, 134)
        Me.rtbLog.Name = "rtbLog"
        Me.rtbLog.Size = New System.Drawing.Size(590, 366)
        Me.rtbLog.TabIndex = 5
        Me.rtbLog.Text = ""
        '
        'FirmwareUpdate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MintCream
        Me.ClientSize = New System.Drawing.Size(612, 510)
        Me.ControlBox = False
        Me.Controls.Add(Me.rtbLog)
        Me.Controls.Add(Me.btUpload)
        Me.Controls.Add(Me.btVersion)
        Me.Controls.Add(Me.txFirmwareFile)
        Me.Controls.Add(Me.LabelFirmware)
        Me.Controls.Add(Me.lblTitel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FirmwareUpdate"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Firmware Update"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents LabelFirmware As System.Windows.Forms.Label
    Friend WithEvents txFirmwareFile As System.Windows.Forms.TextBox
    Friend WithEvents btVersion As System.Windows.Forms.Button
    Friend WithEvents btUpload As System.Windows.Forms.Button
    Friend WithEvents rtbLog As System.Windows.Forms.RichTextBox

End Class
