' The main window shows one page at a time as an MDI child, picked by the tree beside it. On load,
' the size of the MDI area is stored in FRM_SIZE so that every page can be sized to fill it, and
' the Schnittstelle page is shown first. A node click is matched by its text to a page. For the
' loading and reading nodes, m_nThema is first set from the node's path, so that the shared page
' knows which branch it serves. DisplayForm hides the previous page in OldForm and shows the new
' one at the top-left corner.
Imports System.Windows.Forms

Partial Public Class DFComDLLSample
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The page shown last, kept so that the next call to DisplayForm can hide it.
    ''' </summary>
    Private OldForm As Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every page fills the MDI area beside the tree.
        PerformLayout()
        For Each Ctrl As Control In Controls
            ' If no MdiClient is found, FRM_SIZE keeps whatever value it had.
            If TypeOf Ctrl Is MdiClient Then FRM_SIZE = Ctrl.ClientSize
        Next
        InitAppPath_LI()

        TreeView1.Nodes(0).ExpandAll() ' Directory Structure is expanded 
        DisplayForm(Schnittstelle)     ' Serial Connection is shown at Form Start
    End Sub

    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick

        ' Matching uses the trimmed node text, exactly and case-sensitively. A node whose text
        ' matches none of these, such as a branch heading, does nothing.
        If e.Node.Text.Trim = "Schnittstelle" Then
            DisplayForm(Schnittstelle)
            Return
        End If
        If e.Node.Text.Trim = "Firmware Update" Then
            DisplayForm(FirmwareUpdate)
            Return
        End If
        If e.Node.Text.Trim = "Zeiterfassung" Then
            DisplayForm(Zeiterfassung)
            Return
        End If
        If e.Node.Text.Trim = "Zutrittskontrolle" Then
            DisplayForm(Zutrittskontrolle)
            Return
        End If

        If e.Node.Text.Trim = "Setup laden" Then

            ' FullPath contains the texts of all ancestor nodes, so a path like
            ' "…\Zeiterfassung\Setup laden" gives 1. If neither branch name occurs, m_nThema keeps
            ' its previous value.
            If InStr(e.Node.FullPath, "Zeiterfassung", CompareMethod.Binary) Then
                m_nThema = 1
            Else
                If InStr(e.Node.FullPath, "Zutrittskontrolle", CompareMethod.Binary) Then
                    m_nThema = 2
                End If
            End If
            DisplayForm(SetupLaden)
            Return
        End If
        If e.Node.Text.Trim = "Listen laden" Then

            If InStr(e.Node.FullPath, "Zeiterfassung", CompareMethod.Binary) Then
                m_nThema = 1
            Else
                If InStr(e.Node.FullPath, "Zutrittskontrolle", CompareMethod.Binary) Then
                    m_nThema = 2
                End If
            End If


            DisplayForm(ListenLaden)
            Return

        End If
        If e.Node.Text.Trim = "ZK-Listen laden" Then

            If InStr(e.Node.FullPath, "Zeiterfassung", CompareMethod.Binary) Then
                m_nThema = 1
            Else
                If InStr(e.Node.FullPath, "Zutrittskontrolle", CompareMethod.Binary) Then
                    m_nThema = 2
                End If
            End If


            DisplayForm(ZKListenLaden)
            Return

        End If
        If e.Node.Text.Trim = "Daten lesen" Then
            If InStr(e.Node.FullPath, "Zeiterfassung", CompareMethod.Binary) Then
                m_nThema = 1
            Else
                If InStr(e.Node.FullPath, "Zutrittskontrolle", CompareMethod.Binary) Then
                    m_nThema = 2
                End If
            End If
            DisplayForm(DatenLesen)
            Return
        End If
        If e.Node.Text.Trim = "Ping-Test" Then
            DisplayForm(PingTest)
            Return
        End If
        If e.Node.Text.Trim = "Aktive-Connect" Then
            DisplayForm(AktiveConnect)
            Return
        End If
        If e.Node.Text.Trim = "DLL Link Typ" Then
            DisplayForm(LinkDLLVariation)
            Return
        End If
    End Sub

    Private Sub DisplayForm(ByVal Frm As Form)

        ' Only one page stays visible. If Frm is the same page as OldForm, it is hidden here and
        ' then shown again below.
        If OldForm IsNot Nothing Then
            OldForm.Visible = False
        End If

        With Frm
            .MdiParent = Me
            .Size = FRM_SIZE
            .Location = New Point(0, 0)
        End With

        ' A page that is still visible only needs activating, while a hidden or new page must be
        ' shown.
        If Frm.Visible Then
            Frm.Activate()
        Else
            Frm.Show()
        End If

        Frm.Focus()

        OldForm = Frm
    End Sub

End Class
