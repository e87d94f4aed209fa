<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ListenLaden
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
        Me.btListenLaden = New System.Windows.Forms.Button()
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
        Me.lblTitel.Text = "Listen laden"
        '
        'lblThema
        '
        Me.lblThema.Location = New System.Drawing.Point(10, 34)
        Me.lblThema.Name = "lblThema"
        Me.lblThema.Size = New System.Drawing.Size(590, 20)
        Me.lblThema.TabIndex = 1
        Me.lblThema.Text = ""
        '
        'btListenLaden
        '
        Me.btListenLaden.Location = New System.Drawing.Point(10, 64)
        Me.btListenLaden.Name = "btListenLaden"
        Me.btListenLaden.Size = New System.Drawing.Size(180, 26)
        Me.btListenLaden.TabIndex = 2
        Me.btListenLaden.Text = "Listen auswählen und laden"
        Me.btListenLaden.UseVisualStyleBackColor = True
        '
        'rtbLog
        '
        Me.rtbLog.Location = New System.Drawing.Point(10, 102)
        Me.rtbLog.Name = "rtbLog"
        Me.rtbLog.Size = New System.Drawing.Size(590, 398)
        Me.rtbLog.TabIndex = 3
        Me.rtbLog.Text = ""
        '
        'ListenLaden
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.MintCream
        Me.ClientSize = New System.Drawing.Size(612, 510)
        Me.ControlBox = False
        Me.Controls.Add(Me.rtbLog)
        Me.Controls.Add(Me.btListenLaden)
        Me.Controls.Add(Me.lblThema)
        Me.Controls.Add(Me.lblTitel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ListenLaden"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Listen laden"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitel As System.Windows.Forms.Label
    Friend WithEvents lblThema As System.Windows.Forms.Label
    Friend WithEvents btListenLaden As System.Windows.Forms.Button
    Friend WithEvents rtbLog As System.Windows.Forms.RichTextBox

End Class
