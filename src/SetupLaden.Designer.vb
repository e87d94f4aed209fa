<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetupLaden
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
        Me.lblThema = New System.Windows.Forms.Label()
        Me.LabelSetup = New System.Windows.Forms.Label()
        Me.txSetupFile = New System.Windows.Forms.TextBox()
        Me.btSetupLaden = New System.Windows.Forms.Button()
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
        Me.lblTitel.Text = "Setup laden"
        '
        'lblThema
        '
        Me.lblThema.Location = New System.Drawing.Point(10, 34)
        Me.lblThema.Name = "lblThema"
        Me.lblThema.Size = New System.Drawing.Size(590, 20)
        Me.lblThema.TabIndex = 1
        Me.lblThema.Text = ""
        '
        'LabelSetup
        '
        Me.LabelSetup.Location = New System.Drawing.Point(10, 67)
        Me.LabelSetup.Name = "LabelSetup"
        Me.LabelSetup.Size = New System.Drawing.Size(110, 20)
        Me.LabelSetup.TabIndex = 2
        Me.LabelSetup.Text = "Setup-Datei:"
        '
        'txSetupFile
        '
        Me.txSetupFile.Location = New System.Drawing.Point(125, 64)
        Me.txSetupFile.Name = "txSetupFile"
        Me.txSetupFile.Size = New System.Drawing.Size(475, 20)
        Me.txSetupFile.TabIndex = 3
        Me.txSetupFile.Text = ""
        '
        'btSetupLaden
        '
        Me.btSetupLaden.Location = New System.Drawing.Point(10, 96)
        Me.btSetupLaden.Name = "btSetupLaden"
        Me.btSetupLaden.Size = New System.Drawing.Size(180, 26)
        Me.btSetupLaden.TabIndex = 4
        Me.btSetupLaden.Text = "Setup laden"
        Me.btSetupLaden.UseVisualStyleBackColor = True
        '
        'rtbLog
        '
        Me.rtbLog.Location = New System.Drawing.Point(10, 134)
        Me.rtbLog.Name = "rtbLog"
        Me.rtbLog.Size = New System.Drawing.Size(590, 366)
        Me.rtbLog.TabIndex = 5
        Me.rtbLog.Text = ""
        '
        'SetupLaden
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MintCream
        Me.ClientSize = New System.Drawing.Size(612, 510)
        Me.ControlBox = False
        Me.Controls.Add(Me.rtbLog)
        Me.Controls.Add(Me.btSetupLaden)
        Me.Controls.Add(Me.txSetupFile)
        Me.Controls.Add(Me.LabelSetup)
        Me.Controls.Add(Me.lblThema)
        Me.Controls.Add(Me.lblTitel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SetupLaden"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Setup laden"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents lblThema As System.Windows.Forms.Label
    Friend WithEvents LabelSetup As System.Windows.Forms.Label
    Friend WithEvents txSetupFile As System.Windows.Forms.TextBox
    Friend WithEvents btSetupLaden As System.Windows.Forms.Button
    Friend WithEvents rtbLog As System.Windows.Forms.RichTextBox

End Class
