' A dialog that lists the .txt files in m_sListPath whose names match a loaded list description.
' For each file, every entry of STL among the first LDCount is checked for a name match. Each
' match stores the file's full path in that entry's LiPath and adds a checked row. The user can
' invert the checks, and OK stores the number of checked rows in m_ListCount for the caller.
Imports System.Windows.Forms
Imports System.IO


Partial Public Class Dlg_Listenauswahl

    ''' <summary>
    ''' Set only by OK, so after Cancel it keeps its earlier value.
    ''' </summary>
    Public m_ListCount As Integer

#Region "Dialog Buttons"
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK


        ' Ermittlung Anzahl Checked Items im Listview
        m_ListCount = 0
        Dim numItems As Integer = ctListView.Items.Count
        For i As Integer = 0 To (numItems - 1)
            If ctListView.Items(i).Checked Then
                m_ListCount += 1
            End If
        Next

        Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

#End Region

    Private Sub Dlg_Listenauswahl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ctListView.FullRowSelect = True
        ctListView.CheckBoxes = True

        ' Clear removes both the columns and the rows, so columns are not added twice if the
        ' dialog loads again.
        ctListView.Clear()


        ctListView.Columns.Add("Filename", 300, HorizontalAlignment.Left)
        ctListView.Columns.Add("File Size (Byte)", 100, HorizontalAlignment.Left)

        ' aktuelle Listendefinition und Listensuche im Verzeichnis

        ' Wird ein Namensmatching gewünscht, so ist eine Liste "STL(i).name" mit den Namen der gewünschten Listen als Vergleichstyp zu starten
        ' der Suchpfad befindet sich in "m_sListPath" ein Konstante die über "InitAppPath_LI" bestimmt wird

        Dim pListItem As ListViewItem
        Dim lFileInfos As FileInfo()

        ' With an empty path no rows are added, and OK then gives a count of 0.
        If Not m_sListPath = "" Then

            Dim myInfos As String = ""
            ' Get directory info.
            Dim di As New DirectoryInfo(m_sListPath)

            ' Show all TXT files in directory.
            lFileInfos = di.GetFiles("*.txt")
            Dim lInfo As FileInfo
            For Each lInfo In lFileInfos
                Dim lSize As Decimal = Math.Round(lInfo.Length())
                myInfos = lSize.ToString
                Console.WriteLine("File Name: {0}", lInfo.Name)
                Console.WriteLine("File Full Name: {0}", lInfo.FullName)
                Console.WriteLine("File Size (Byte): {0}", myInfos)
                Console.WriteLine("File Extension: {0}", lInfo.Extension)
                Console.WriteLine("Last Accessed: {0}", lInfo.LastAccessTime)

                Dim k As Integer
                For k = 0 To LDCount - 1
                    ' Cutting four characters removes ".txt", so "Personal.txt" is compared with a
                    ' list named "Personal". The comparison is case-sensitive. LiPath is set on
                    ' every match, whether or not the row is later unchecked.
                    If String.Compare(lInfo.Name.Substring(0, lInfo.Name.Length() - 4), _
                       ListName(STL(k)) _
                    ) = 0 Then
                        STL(k).LiPath = lInfo.FullName

                        pListItem = New ListViewItem(lInfo.Name)
                        pListItem.SubItems.Add(myInfos)
                        ctListView.Items.Add(pListItem)
                        pListItem.Checked = True  ' Selektion setzen
                    End If
                Next k
            Next
        End If

    End Sub ' Load

    ''' <summary>
    ''' Toggles each row's checkbox, so checked rows become unchecked and the other way round.
    ''' </summary>
    Private Sub btInvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btInvert.Click
        Dim numItems As Integer = ctListView.Items.Count
        For i As Integer = 0 To (numItems - 1)
            If ctListView.Items(i).Checked Then
                ctListView.Items(i).Checked = False
            Else
                ctListView.Items(i).Checked = True

            End If
        Next

    End Sub ' btInvert_click

End Class
