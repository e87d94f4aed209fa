''' <summary>
''' Drives an active connection through CallingVariations and lists its channels in a combo box.
''' Start takes its address from the ActiveConnectIP app setting, and Stop ends the connection. One
''' button adds the first channel ID and another appends the ID after the last listed one. Selecting
''' an entry parses its number into reqestChannel, which the info button passes on to fetch a
''' description into the rich text box.
''' </summary>
Public Class AktiveConnect
    ''' <summary>
    ''' Set only by the selection handler, and left unchanged when index 0 is selected.
    ''' </summary>
    Public reqestChannel As Integer

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim retVal As Integer
        Dim lastErrorCode As Integer
        Dim ipAddress As String

        ' AppSettings returns Nothing for a missing key, and that value is passed on unchanged.
        ipAddress = System.Configuration.ConfigurationManager.AppSettings("ActiveConnectIP")
        ' A return of 0 means failure, and lastErrorCode then holds the reported code.
        retVal = CallingVariations.DFCStartActiveConnection_Declare(ipAddress, 8000, 31, 3000, 10, 10, 0, 0, lastErrorCode)
        If retVal = 0 Then
            MessageBox.Show("Fehler bie DFCStartAktiveConnection mit Code: " & lastErrorCode.ToString)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim lastErrorCode As Integer
        Dim retVal As Integer

        retVal = CallingVariations.DFCStopActiveConnection_Declare(lastErrorCode)
        If retVal = 0 Then
            MessageBox.Show("Fehler bie DFCStopActiveConnection mit Code: " & lastErrorCode.ToString)
        Else
            MessageBox.Show("DFCStopActiveConnection erfolgreich, Code: " & lastErrorCode.ToString)
        End If
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim countItems As Integer
        Dim retVal As Integer
        countItems = _cbActiveChannel.Items.Count
        retVal = CallingVariations.DFCGetFirstActiveChannelID_Declare()
        ' Adds only when the list holds exactly one entry, so repeated clicks never duplicate the
        ' first channel. The new entry lands at index 1 and selecting it updates reqestChannel.
        If retVal > 0 And countItems = 1 Then
            _cbActiveChannel.Items.Insert(countItems, "Kanal-Nr: " & retVal.ToString)
            _cbActiveChannel.SelectedIndex = countItems
        End If
    End Sub

    Private Sub AktiveConnect_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        Dim countItems As Integer
        countItems = _cbActiveChannel.Items.Count
        ' Selecting index 0 leaves reqestChannel as it is because the selection handler skips that
        ' index.
        If countItems > 0 Then _cbActiveChannel.SelectedIndex = 0
    End Sub


    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim countItems As Integer
        countItems = _cbActiveChannel.Items.Count
        Dim chanelstr As String = _cbActiveChannel.Items(countItems - 1).ToString
        Dim intChanel As Integer
        Dim newChanel As Integer
        If countItems > 1 Then
            ' For "Kanal-Nr: 7" the first space is at 9, so the substring is " 7" and the
            ' conversion, which accepts leading whitespace, yields 7.
            intChanel = Convert.ToInt16(chanelstr.Substring(chanelstr.IndexOf(" "), chanelstr.Length - chanelstr.IndexOf(" ")))
            ' Each successful click appends one more channel and selects it.
            newChanel = CallingVariations.DFCGetNextActiveChannelID_Declare(intChanel)
            If newChanel > 0 Then
                _cbActiveChannel.Items.Insert(countItems, "Kanal-Nr: " & newChanel.ToString)
                _cbActiveChannel.SelectedIndex = countItems
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim chanelDescription(255) As Char
        Dim descrStr As String = New [String](chanelDescription)
        Dim retVal As Integer
        ' The buffer holds 256 null characters, while 255 is passed as the length.
        Dim descrLen As Integer = 255

        retVal = CallingVariations.DFCGetInfoActiveChannel_Declare(reqestChannel, descrStr, descrLen)
        If retVal <> 0 Then
            ' Text is appended without clearing, so repeated clicks accumulate descriptions.
            _rtbInfoChannel.AppendText(descrStr)
        Else
            MessageBox.Show("Fehler bei der Ausführung von GetInfoActiveChannel")
        End If
    End Sub

    Private Sub _cbActiveChannel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cbActiveChannel.SelectedIndexChanged
        Dim chanelstr As String
        Dim index As Integer = _cbActiveChannel.SelectedIndex
        ' Index 0 is never parsed as a channel number.
        If index > 0 Then
            chanelstr = _cbActiveChannel.Items(index).ToString
            reqestChannel = Convert.ToInt16(chanelstr.Substring(chanelstr.IndexOf(" "), chanelstr.Length - chanelstr.IndexOf(" ")))
        End If
    End Sub

End Class
