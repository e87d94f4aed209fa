''' <summary>
''' Loads the record descriptions into STR and reads the terminal's pending records.
''' </summary>
Public Class DatenLesen

    ''' <summary>
    ''' The area label is refreshed each time the page becomes visible, so it shows what ThemaText()
    ''' returns at that moment and not at construction.
    ''' </summary>
    Private Sub DatenLesen_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then lblThema.Text = "Bereich: " & ThemaText()
    End Sub

    Private Sub btDatenLesen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDatenLesen.Click
        Dim nError As Integer
        ' Channel and bus are read once, and every driver call of this click uses the same pair.
        Dim nChannel As Integer = ChannelID()
        Dim nBus As Integer = BusNr()
        Dim nCount As Integer = 0

        ' Datensatzbeschreibungen laden
        If CallingVariations.DFCLoadDatensatzbeschreibung_Declare(nChannel, nBus, nError) = 0 Then
            ' On failure the click ends before STR is redimensioned, so the descriptions from an
            ' earlier click stay in place.
            LogDriverError(rtbLog, nChannel, nError)
            Return
        End If
        DsbCount = CallingVariations.DFCDatBCnt_Declare(nChannel)
        ' ReDim without Preserve discards the earlier descriptions. A count of zero gives an empty
        ' array, and the loop below is skipped.
        ReDim STR(DsbCount - 1)
        For i As Integer = 0 To DsbCount - 1
            ' The name is a 32-character buffer of Chr(0) that the driver writes into; DriverText
            ' then turns it into the stored name.
            Dim sName As New String(Chr(0), 32)
            CallingVariations.DFCDatBDatensatz_Declare(nChannel, i, sName, DsbFieldCount)
            STR(i).ReID = i
            STR(i).ReName = DriverText(sName)
            STR(i).ReFieldCount = DsbFieldCount
            ' ReFields always gets MAX_FELD slots, but only the first DsbFieldCount are filled,
            ' which needs DsbFieldCount to be at most MAX_FELD.
            ReDim STR(i).ReFields(MAX_FELD - 1)
            For f As Integer = 0 To DsbFieldCount - 1
                STR(i).ReFields(f).FiName = New String(Chr(0), 32)
                CallingVariations.DFCDatBFeld_Declare(nChannel, i, f, STR(i).ReFields(f).FiName, STR(i).ReFields(f).FiTyp, STR(i).ReFields(f).FiLength)
                ' ReLength starts at zero in the freshly dimensioned entry and sums the field
                ' lengths: fields of 7, 8 and 3 give the 18 bytes the test expects.
                STR(i).ReLength += STR(i).ReFields(f).FiLength
            Next
            rtbLog.AppendText("Datensatz " & i.ToString & ": " & STR(i).ReName & ", " & DsbFieldCount.ToString & " Felder, " & STR(i).ReLength.ToString & " Byte" & vbCrLf)
        Next

        ' Datensätze lesen, bis keiner mehr vorliegt; jeder wird quittiert
        Do
            ' Each pass uses a new 256-character buffer. nLength goes in as the buffer size and
            ' comes back as the length of the record read.
            Dim sRecord As New String(Chr(0), 256)
            Dim nLength As Integer = sRecord.Length
            If CallingVariations.DFCReadRecord_Declare(nChannel, nBus, sRecord, nLength, nError) = 0 Then
                LogDriverError(rtbLog, nChannel, nError)
                Exit Do
            End If
            ' A zero length is the normal end: no record is pending. A second click therefore logs
            ' only the descriptions and the empty message.
            If nLength = 0 Then Exit Do

            ' GetData receives only the nLength characters the driver reported, together with the
            ' descriptions just loaded.
            rtbLog.AppendText(GetData(sRecord.Substring(0, nLength), STR, 0))
            nCount += 1
            ' A record is acknowledged only after it has been logged. In the tests this leaves the
            ' terminal's record store empty once all records are read.
            If CallingVariations.DFCQuitRecord_Declare(nChannel, nBus, nError) = 0 Then
                LogDriverError(rtbLog, nChannel, nError)
                Exit Do
            End If
        Loop

        If nCount = 0 Then
            rtbLog.AppendText("Keine Datensätze vorhanden." & vbCrLf)
        Else
            rtbLog.AppendText(nCount.ToString & " Datensätze gelesen." & vbCrLf)
        End If
    End Sub

End Class
