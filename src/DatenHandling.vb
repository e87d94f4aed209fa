Module DatenHandling

    ' Reply types of a record: its first character picks the record description.
    Public Const SOH As Char = Chr(1)
    Public Const STX As Char = Chr(2)
    Public Const ETX As Char = Chr(3)
    Public Const EOT As Char = Chr(4)
    Public Const ENQ As Char = Chr(5)
    Public Const ACK As Char = Chr(6)

    ''' <summary>
    ''' Only pTyp 2, 3 and 4 produce text. Types 1 and 5 to 8 return an empty string, and any other
    ''' type returns "undefined".
    ''' </summary>
    Public Function ConvertDataField(ByVal pData As String, ByVal pTyp As Integer) As String
        Dim Jahrhundert As String
        Dim Tag As String
        Dim Monat As String
        Dim Jahr As String
        Dim Stunde As String
        Dim Minute As String
        Dim Sekunde As String

        Dim pNewData As String = ""

        Select Case pTyp
            Case 1 ' Binär
            Case 2 ' Date

                ' Each character is read as a raw byte value, not a digit. ASCII turns characters
                ' above 127 into 63 ('?'). pData needs at least 7 characters, or the indexing
                ' below throws.
                Dim bArray() As Byte = System.Text.Encoding.ASCII.GetBytes(pData)

                ' "00" pads to two digits: 5 gives "05". Values of 100 or more give three digits.
                Jahrhundert = bArray(0).ToString("00")
                Jahr = bArray(1).ToString("00")
                Monat = bArray(2).ToString("00")
                Tag = bArray(3).ToString("00")
                Stunde = bArray(4).ToString("00")
                Minute = bArray(5).ToString("00")
                Sekunde = bArray(6).ToString("00")
                Dim DatumTeile(11) As String
                DatumTeile(0) = Tag
                DatumTeile(1) = "."
                DatumTeile(2) = Monat
                DatumTeile(3) = "."
                DatumTeile(4) = Jahrhundert
                DatumTeile(5) = Jahr
                DatumTeile(6) = " "
                DatumTeile(7) = Stunde
                DatumTeile(8) = ":"
                DatumTeile(9) = Minute
                DatumTeile(10) = ":"
                DatumTeile(11) = Sekunde

                pNewData = String.Concat(DatumTeile)

            Case 3 ' Time
                ' Substring(0, Length) returns the whole string unchanged.
                pNewData = pData.Substring(0, pData.Length())

            Case 4 ' Long
                pNewData = pData.Substring(0, pData.Length())

            Case 5 ' char
            Case 6 ' String
            Case 7 ' Parameter
            Case 8
            Case Else
                pNewData = "undefined"
        End Select

        Return pNewData

    End Function

    ''' <summary>
    ''' Only pDateTime = 0 is decoded. Any other value returns an empty string.
    ''' </summary>
    Public Function GetData(ByVal pRecord As String, _
                            ByVal DSB As STRecordDefinition(), _
                            ByVal pDateTime As Integer) As String

        Dim nIndex As Integer = -1
        Dim DataIndex As Integer
        Dim FieldLength As Integer
        Dim lData As String
        Dim ReplytypChar As Char

        Dim itemText As String = ""
        Dim eText As String

        lData = ""
        Dim Ausgabe As System.Text.StringBuilder = New System.Text.StringBuilder(lData)


        DataIndex = 1
        FieldLength = -1
        ' An empty pRecord makes Substring throw here.
        ReplytypChar = pRecord.Substring(0, 1) 'set replytype from received byte

        If pDateTime = 0 Then ' Bool TimeDate 0=Time 1=Date

            ' Reply types 0 to 6 pick a record definition. Any other first character leaves nIndex
            ' at -1.
            Select Case ReplytypChar ' find index    
                Case Chr(0) : nIndex = 0 ' 00
                Case SOH : nIndex = 1 ' 01
                Case STX : nIndex = 2 ' 02
                Case ETX : nIndex = 3 ' 03
                Case EOT : nIndex = 4 ' 04
                Case ENQ : nIndex = 5 ' 05
                Case ACK : nIndex = 6 ' 06
            End Select

            Dim sLength As Integer = pRecord.Length()

            ' A record holding only the reply-type character is shown as "undefiniert".
            If sLength > 1 Then
                DataIndex = 1
                ' Fields follow each other from offset 1. For lengths 7 and 4, the fields are
                ' characters 1-7 and 8-11. A record shorter than the sum of the lengths makes
                ' Substring throw.
                For fIndex As Integer = 0 To STR(nIndex).ReFieldCount - 1
                    FieldLength = STR(nIndex).ReFields(fIndex).FiLength ' Length of present datafield
                    itemText = pRecord.Substring(DataIndex, FieldLength)

                    Ausgabe.Append(ConvertDataField(itemText, STR(nIndex).ReFields(fIndex).FiTyp))
                    ' Every field, the last one too, ends with a tab, and the record ends with
                    ' CRLF.
                    Ausgabe.Append(vbTab) ' vbTab (chr(9)) , chr(32) ==> space
                    DataIndex = DataIndex + FieldLength
                Next
                Ausgabe.Append(vbCrLf)
            Else
                Ausgabe.Append("undefiniert")
            End If

        Else

        End If

        ' NUL padding inside fields is shown as spaces.
        eText = Ausgabe.ToString().Replace(vbNullChar, " ")
        Return eText

    End Function

    ''' <summary>
    ''' The channel and bus number entered on the Schnittstelle page, which every page uses.
    ''' </summary>
    Public Function ChannelID() As Integer
        Return Convert.ToInt32(Schnittstelle.txChannelID.Text)
    End Function

    Public Function BusNr() As Integer
        Return Convert.ToInt32(Schnittstelle.txBusNr.Text)
    End Function

    ''' <summary>
    ''' The part of the tree a page serves, as m_nThema holds it.
    ''' </summary>
    Public Function ThemaText() As String
        Select Case m_nThema
            Case 1 : Return "Zeiterfassung"
            Case 2 : Return "Zutrittskontrolle"
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' Writes a driver error into a page's log: its code and the text from DFCGetErrorText.
    ''' </summary>
    Public Sub LogDriverError(ByVal Log As RichTextBox, ByVal ComNum As Integer, ByVal nError As Integer)
        Dim sText As New String(Chr(0), 256)
        CallingVariations.DFCGetErrorText_Declare(ComNum, nError, 0, sText, sText.Length)
        Log.AppendText("Fehler " & nError.ToString & ": " & DriverText(sText) & vbCrLf)
    End Sub

    ''' <summary>
    ''' Loads the list descriptions of the terminal into Lists and Count, with their fields and
    ''' LiLength their sum. LiName keeps the driver's NUL-padded buffer. False after a driver error,
    ''' which is logged.
    ''' </summary>
    Public Function LoadListDescriptions(ByVal ComNum As Integer, ByVal BusNum As Integer, ByRef Lists() As STListDefinition, _
                                         ByRef Count As Integer, ByRef FieldCount As Integer, ByVal Log As RichTextBox) As Boolean
        Dim nError As Integer

        If CallingVariations.DFCLoadListenbeschreibung_Declare(ComNum, BusNum, nError) = 0 Then
            LogDriverError(Log, ComNum, nError)
            Return False
        End If

        Count = CallingVariations.DFCListBCnt_Declare(ComNum)
        ReDim Lists(Count - 1)
        For i As Integer = 0 To Count - 1
            Lists(i).LiID = i
            Lists(i).LiName = New String(Chr(0), 32)
            CallingVariations.DFCListBDatensatz_Declare(ComNum, i, Lists(i).LiName, FieldCount, Lists(i).LiType)
            Lists(i).LiFieldCount = FieldCount
            ReDim Lists(i).LiFields(MAX_FELD - 1)
            For f As Integer = 0 To FieldCount - 1
                Lists(i).LiFields(f).FiName = New String(Chr(0), 32)
                CallingVariations.DFCListBFeld_Declare(ComNum, i, f, Lists(i).LiFields(f).FiName, Lists(i).LiFields(f).FiTyp, Lists(i).LiFields(f).FiLength)
                Lists(i).LiLength += Lists(i).LiFields(f).FiLength
            Next
        Next
        Return True
    End Function

    ''' <summary>
    ''' A text the driver wrote into a NUL-filled buffer: the buffer up to its first Chr(0).
    ''' </summary>
    Public Function DriverText(ByVal Buffer As String) As String
        Return Buffer.Substring(0, Buffer.IndexOf(Chr(0)))
    End Function

    ''' <summary>
    ''' The name of a list description; LiName keeps the driver's buffer.
    ''' </summary>
    Public Function ListName(ByVal List As STListDefinition) As String
        Return DriverText(List.LiName)
    End Function

    ''' <summary>
    ''' Builds the entries of a list from a text file: each line one entry of LiLength characters,
    ''' its tab-separated fields each padded or cut to their FiLength. Fields are padded with
    ''' spaces, not Chr(0): Mono hands a String to the driver only up to its first Chr(0).
    ''' </summary>
    Public Function MakeListBuffer(ByVal FileName As String, ByVal List As STListDefinition, ByRef LineCount As Integer) As String
        Dim Buffer As New System.Text.StringBuilder
        Dim Lines() As String = System.IO.File.ReadAllLines(FileName)

        For Each Line As String In Lines
            Dim Fields() As String = Line.Split(Chr(9))
            For f As Integer = 0 To List.LiFieldCount - 1
                Dim sField As String = ""
                If f < Fields.Length Then sField = Fields(f)
                Buffer.Append(Left(sField, List.LiFields(f).FiLength).PadRight(List.LiFields(f).FiLength))
            Next
        Next
        LineCount = Lines.Length
        Return Buffer.ToString
    End Function

End Module
