<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LinkDLLVariation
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LinkDLLVariation))
		Me.LinkDLLDeklaration = New System.Windows.Forms.RadioButton
		Me.LinkDLLImport = New System.Windows.Forms.RadioButton
		Me.LinkDLLUnicode = New System.Windows.Forms.RadioButton
		Me.LinkDLLANSI = New System.Windows.Forms.RadioButton
		Me.LinkDLLAuto = New System.Windows.Forms.RadioButton
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'LinkDLLDeklaration
		'
		resources.ApplyResources(Me.LinkDLLDeklaration, "LinkDLLDeklaration")
		Me.LinkDLLDeklaration.Name = "LinkDLLDeklaration"
		Me.LinkDLLDeklaration.TabStop = True
		Me.LinkDLLDeklaration.UseVisualStyleBackColor = True
		'
		'LinkDLLImport
		'
		resources.ApplyResources(Me.LinkDLLImport, "LinkDLLImport")
		Me.LinkDLLImport.Name = "LinkDLLImport"
		Me.LinkDLLImport.TabStop = True
		Me.LinkDLLImport.UseVisualStyleBackColor = True
		'
		'LinkDLLUnicode
		'
		resources.ApplyResources(Me.LinkDLLUnicode, "LinkDLLUnicode")
		Me.LinkDLLUnicode.Name = "LinkDLLUnicode"
		Me.LinkDLLUnicode.TabStop = True
		Me.LinkDLLUnicode.UseVisualStyleBackColor = True
		'
		'LinkDLLANSI
		'
		resources.ApplyResources(Me.LinkDLLANSI, "LinkDLLANSI")
		Me.LinkDLLANSI.Name = "LinkDLLANSI"
		Me.LinkDLLANSI.TabStop = True
		Me.LinkDLLANSI.UseVisualStyleBackColor = True
		'
		'LinkDLLAuto
		'
		resources.ApplyResources(Me.LinkDLLAuto, "LinkDLLAuto")
		Me.LinkDLLAuto.Name = "LinkDLLAuto"
		Me.LinkDLLAuto.TabStop = True
		Me.LinkDLLAuto.UseVisualStyleBackColor = True
		'
		'Label2
		'
		resources.ApplyResources(Me.Label2, "Label2")
		Me.Label2.ForeColor = System.Drawing.Color.Red
		Me.Label2.Name = "Label2"
		'
		'Label3
		'
		resources.ApplyResources(Me.Label3, "Label3")
		Me.Label3.ForeColor = System.Drawing.Color.Red
		Me.Label3.Name = "Label3"
		'
		'Label1
		'
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.ForeColor = System.Drawing.Color.Red
		Me.Label1.Name = "Label1"
		'
		'LinkDLLVariation
		'
		resources.ApplyResources(Me, "$this")
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.MintCream
		Me.ControlBox = False
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.LinkDLLAuto)
		Me.Controls.Add(Me.LinkDLLANSI)
		Me.Controls.Add(Me.LinkDLLUnicode)
		Me.Controls.Add(Me.LinkDLLImport)
		Me.Controls.Add(Me.LinkDLLDeklaration)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "LinkDLLVariation"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents LinkDLLDeklaration As System.Windows.Forms.RadioButton
	Friend WithEvents LinkDLLImport As System.Windows.Forms.RadioButton
	Friend WithEvents LinkDLLUnicode As System.Windows.Forms.RadioButton
	Friend WithEvents LinkDLLANSI As System.Windows.Forms.RadioButton
	Friend WithEvents LinkDLLAuto As System.Windows.Forms.RadioButton
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
