''' <summary>
''' Form for choosing how the DLL is linked: each option's CheckedChanged handler stores a code (1
''' Declare, 2 Import, 3 Unicode, 4 ANSI, 5 Auto) and a matching label in m_nLinkDLLType and
''' m_sLinkDLLType, and loading the form seeds the Declare pair as its default.
''' </summary>
Public Class LinkDLLVariation
	Private Sub Form_Load_LinkDLLVariation(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		' Form vergrößern und auf gewünschte Größe richtig stellen
		Me.Cursor = Cursors.WaitCursor
		With Me
			.MdiParent = DFComDLLSample
			.Size = FRM_SIZE
			.Location = New System.Drawing.Point(0, 0)
			.Activate()
		End With
		Me.Cursor = Cursors.Default

		' Sets code 1 and the Declare label whether or not that option is checked.
		LinkDLLDeklaration_CheckedChanged(sender, e)

	End Sub

	Private Sub LinkDLLDeklaration_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkDLLDeklaration.CheckedChanged
		' Handlers ignore Checked, so whichever event fired last decides both fields.
		m_nLinkDLLType = 1
		m_sLinkDLLType = "DLL Link Typ = Declare"
	End Sub

	Private Sub LinkDLLImport_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkDLLImport.CheckedChanged
		m_nLinkDLLType = 2
		m_sLinkDLLType = "DLL Link Typ = Import"
	End Sub

	Private Sub LinkDLLUnicode_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkDLLUnicode.CheckedChanged
		m_nLinkDLLType = 3
		m_sLinkDLLType = "DLL Link Typ = Unicode"
	End Sub

	Private Sub LinkDLLANSI_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkDLLANSI.CheckedChanged
		m_nLinkDLLType = 4
		m_sLinkDLLType = "DLL Link Typ = ANSI"
	End Sub

	Private Sub LinkDLLAuto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkDLLAuto.CheckedChanged
		m_nLinkDLLType = 5
		m_sLinkDLLType = "DLL Link Typ = Auto"
	End Sub

End Class
