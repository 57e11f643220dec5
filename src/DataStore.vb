' Keeps text encoded either on disk or in a string array, and tracks five dates in the
' TopicMatches table. SaveEncodedData builds a key from the clock and the text, runs
' CipherHolder's RotateLetters then Encrypt, and stores the key first followed by 70-character
' chunks. LoadEncodedData reads that key back, rejoins the chunks and reverses the two steps. The
' date routines fill the shared CurrentDates, shift each date by a fixed number of days,
' letter-encode it with EncodeDigitString and write it to columns A to E through the connection
' string held in Base.
Imports System.IO
Imports AppBasic

Friend Module DataStore
#Region " Declarations "
    ''' <summary>
    ''' Chooses how the save and load routines treat strPBB and strSP; on load, TextSource still
    ''' reads the file named by strPBB and differs from FileSource only in how the result is
    ''' returned.
    ''' </summary>
    Friend Enum DataSource
        FileSource = 0
        ArraySource = 1
        TextSource = 2
    End Enum

    ''' <summary>
    ''' Holds five date strings, either as plain dates or, after ShiftDates, as letter-encoded text;
    ''' MasterCodeGet and MasterCodePut map them to and from a string separated by ChrGet(182).
    ''' </summary>
    Friend Structure KeyDates
        Friend FirstDate As String
        Friend SecondDate As String
        Friend ThirdDate As String
        Friend FourthDate As String
        Friend FifthDate As String
    End Structure

    ''' <summary>
    ''' Holds one column assignment for WriteMasterCodeTest1: ColumnName goes inside brackets and
    ''' ColumnValue inside a quoted literal.
    ''' </summary>
    Friend Structure TopicMatch
        Public ColumnName As String
        Public ColumnValue As String
    End Structure

    ''' <summary>
    ''' GetMasterCountData fills SecondDate, ThirdDate and FifthDate itself, and it needs FirstDate
    ''' and FourthDate to already hold text that CDate can parse.
    ''' </summary>
    Friend CurrentDates As KeyDates
    Friend BackupDates As KeyDates
    Friend IsExpired As Boolean

#End Region

    ''' <summary>
    ''' Returns the startup folder ending in a backslash; for example C:\App becomes C:\App\, while
    ''' C:\App\ is left as it is.
    ''' </summary>
    Friend Function GetExecutableFolder() As String
        On Error Resume Next
        Dim lstrAppPath As String

        lstrAppPath = Application.StartupPath
        If strman.RightGet(lstrAppPath, 1) <> "\" Then
            lstrAppPath = lstrAppPath & "\"
        End If

        Return lstrAppPath
    End Function

#Region " Created "
    ''' <summary>
    ''' strPB is the output file for the File and Text sources, strPBB is the input text or input
    ''' file path, and strSP receives the result for ArraySource; strPBBText feeds only the key, not
    ''' the encrypted content.
    ''' </summary>
    Friend Sub SaveEncodedData(ByVal strPB As String, _
                                ByVal strPBB As String, _
                                ByVal strSOT As DataSource, _
                                ByVal strPBBText As String, _
                                Optional ByRef strSP() As String = Nothing)

        Dim cipher As New CipherHolder
        Dim intBlocks As Integer
        Dim lngBlockIncrementer As Long
        Dim lstrAlGr As String
        Dim lstrPBBText As String
        Dim lstrExtra As String

        ' The Array and Text sources get strman.CR() appended, which LoadEncodedData removes again
        ' by dropping the last character; file content is taken unchanged.
        Select Case strSOT
            Case DataSource.ArraySource
                lstrPBBText = strPBB & strman.CR()
            Case DataSource.TextSource
                lstrPBBText = strPBB & strman.CR()
            Case DataSource.FileSource
                Dim objFileStream As FileStream
                Dim objStreamReader As StreamReader
                objFileStream = New FileStream(strPBB, FileMode.Open, FileAccess.Read, FileShare.Read)
                objStreamReader = New StreamReader(objFileStream)
                lstrPBBText = objStreamReader.ReadToEnd()
                objStreamReader.Close()
                objFileStream.Close()
        End Select

        ' The key depends on today's date and the seconds since midnight, so two saves of the same
        ' text at different times get different keys; the "33" and both derived parts are stored
        ' unencrypted as the first line or element.
        lstrExtra = DeriveKey(System.DateTime.Today & Microsoft.VisualBasic.DateAndTime.Timer)
        lstrAlGr = "33" & lstrExtra & DeriveKey(lstrExtra & strPBBText)

        cipher.Key = lstrAlGr 'Algorithm
        cipher.Text = lstrPBBText ' String
        ' LoadEncodedData undoes this with Decrypt then RotateLetters, so both pairs must change together.
        cipher.RotateLetters() ' Encrypt
        cipher.Encrypt()
        lstrPBBText = cipher.Text

        '//New code to create a new VL
        If strSOT = DataSource.ArraySource Then
            ' Element 0 holds the key and elements 1 onward hold 70-character slices; for example,
            ' 150 characters of ciphertext give slices of 70, 70 and 10 characters in elements 1
            ' to 3.
            ReDim Preserve strSP(0)
            strSP(0) = lstrAlGr ' Master Code
            lngBlockIncrementer = 1
            ' The test sits at the bottom of the loop, so empty ciphertext still produces one
            ' empty slice.
            Do
                intBlocks += 1
                ReDim Preserve strSP(intBlocks)
                strSP(intBlocks) = strman.MidGet(lstrPBBText, lngBlockIncrementer, 70) ' Data In
                lngBlockIncrementer += 70
            Loop Until lngBlockIncrementer > lstrPBBText.Length
        Else
            Dim objFileStream As FileStream
            Dim objStreamWriter As StreamWriter
            ' FileMode.Create truncates any existing file at strPB; the layout matches the array
            ' form, with the key on the first line and then one 70-character slice per line.
            objFileStream = New FileStream(strPB, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)
            objStreamWriter = New StreamWriter(objFileStream)
            objStreamWriter.WriteLine(lstrAlGr)

            lngBlockIncrementer = 1
            Do
                objStreamWriter.WriteLine(strman.MidGet(lstrPBBText, lngBlockIncrementer, 70))
                lngBlockIncrementer += 70
            Loop Until lngBlockIncrementer > lstrPBBText.Length
            objStreamWriter.Close()
            objFileStream.Close()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Reverses SaveEncodedData: the first line or element is the key, and everything after it is
    ''' joined back into one ciphertext before Decrypt and RotateLetters run, in the opposite order
    ''' to encoding.
    ''' </summary>
    Friend Function LoadEncodedData(ByVal strPB As String, _
                                ByVal strPBB As String, _
                                ByVal strSOT As DataSource, _
                                Optional ByRef strSP() As String = Nothing) As String

        Dim cipher As New CipherHolder
        Dim intBlocks As Integer
        Dim lstrPBB As String
        Dim lstrPBBText As String
        Dim lstrVL As String

        If strSOT = DataSource.ArraySource Then
            lstrPBB = strSP(0)
        Else
            Dim objFileStream As FileStream = New FileStream(strPBB, FileMode.Open, FileAccess.Read, FileShare.Read)
            Dim objStreamReader As StreamReader = New StreamReader(objFileStream)
            lstrPBB = objStreamReader.ReadLine
            objStreamReader.Close()
            objFileStream.Close()
        End If
        ' Seeds lstrVL from the key so the While test below has a value to check; after that it
        ' holds each line read, and the loop ends when ReadLine returns Nothing at the end of the
        ' file.
        lstrVL = strman.MidGet(lstrPBB, 9, 8)

        Select Case strSOT
            Case DataSource.ArraySource
                ' Skips element 0, the key, and joins elements 1 to the upper bound.
                For intBlocks = 1 To strSP.GetUpperBound(0)
                    lstrPBBText = lstrPBBText + strSP(intBlocks)
                Next

            Case DataSource.FileSource, DataSource.TextSource
                Dim objFileStream As FileStream = New FileStream(strPBB, FileMode.Open, FileAccess.Read, FileShare.Read)
                Dim objStreamReader As StreamReader = New StreamReader(objFileStream)
                ' Reads the key line again and discards it so the loop starts at the first data
                ' line; the final Nothing from ReadLine adds nothing to the text.
                lstrPBB = objStreamReader.ReadLine
                While Not lstrVL Is Nothing
                    lstrVL = objStreamReader.ReadLine
                    lstrPBBText = lstrPBBText & lstrVL
                End While
                objStreamReader.Close()
                objFileStream.Close()

        End Select

        cipher.Key = lstrPBB ' Algo
        cipher.Text = lstrPBBText 'String
        cipher.Decrypt()  ' Decrypt
        cipher.RotateLetters()
        lstrPBBText = cipher.Text
        '// Test to remover the data structure
        Select Case strSOT
            ' For the Array and Text sources the plaintext is returned without its last character,
            ' the spot where strman.CR() was appended on save.
            Case DataSource.ArraySource, DataSource.TextSource
                LoadEncodedData = lstrPBBText
                LoadEncodedData = strman.LeftGet(lstrPBBText, lstrPBBText.Length - 1)
            ' For FileSource the plaintext is written to strPB instead, and the function returns
            ' Nothing.
            Case DataSource.FileSource
                Dim objFileStream As FileStream = New FileStream(strPB, FileMode.Create, FileAccess.ReadWrite, FileShare.ReadWrite)
                Dim objStreamWriter As StreamWriter = New StreamWriter(objFileStream)
                objStreamWriter.Write(lstrPBBText)
                objStreamWriter.Close()
                objFileStream.Close()
        End Select
    End Function

    ''' <summary>
    ''' Runs two chained rounds: the input plus the fixed suffix is encoded with itself as the key,
    ''' and that result then becomes the key for encoding the suffix alone.
    ''' </summary>
    Private Function DeriveKey(ByVal strPB As String) As String
        Dim cipher As New CipherHolder
        cipher.Key = strPB & "123456"
        cipher.Text = strPB & "123456"
        cipher.RotateLetters()            ' Encrypt
        cipher.Encrypt()
        cipher.Key = cipher.Text
        cipher.Text = "123456"
        cipher.RotateLetters()
        cipher.Encrypt()
        Return cipher.Text
    End Function

    ''' <summary>
    ''' Fills the five dates from the first five fields of strMC, split on ChrGet(182); any later
    ''' fields, such as the Blank padding from MasterCodePut, are ignored.
    ''' </summary>
    Private Sub MasterCodeGet(ByRef mc As KeyDates, ByVal strMC As String)
        mc.FirstDate = strman.ReturnNthStr(strMC, 1, strman.ChrGet(182))
        mc.SecondDate = strman.ReturnNthStr(strMC, 2, strman.ChrGet(182))
        mc.ThirdDate = strman.ReturnNthStr(strMC, 3, strman.ChrGet(182))
        mc.FourthDate = strman.ReturnNthStr(strMC, 4, strman.ChrGet(182))
        mc.FifthDate = strman.ReturnNthStr(strMC, 5, strman.ChrGet(182))
    End Sub

    ''' <summary>
    ''' Produces thirteen fields, the five dates and then eight Blank placeholders, each followed by
    ''' the separator, so the string ends with a separator.
    ''' </summary>
    Private Function MasterCodePut(ByRef mc As KeyDates) As String
        Dim strMCP As String
        strMCP = mc.FirstDate & strman.ChrGet(182) & _
                      mc.SecondDate & strman.ChrGet(182) & _
                      mc.ThirdDate & strman.ChrGet(182) & _
                      mc.FourthDate & strman.ChrGet(182) & _
                      mc.FifthDate & strman.ChrGet(182) & _
                      "Blank" & strman.ChrGet(182) & _
                      "Blank" & strman.ChrGet(182) & _
                      "Blank" & strman.ChrGet(182) & _
                      "Blank" & strman.ChrGet(182) & _
                      "Blank" & strman.ChrGet(182) & _
                      "Blank" & strman.ChrGet(182) & _
                      "Blank" & strman.ChrGet(182) & _
                      "Blank" & strman.ChrGet(182)

        MasterCodePut = strMCP
        Return MasterCodePut
    End Function

    ''' <summary>
    ''' Returns the named column from the first row of TopicMatches as text, with a Null field
    ''' becoming an empty string; with no rows or an error inside the Try it returns Nothing, but a
    ''' failure to open the connection is not caught here.
    ''' </summary>
    Friend Function QueryMatchValue(ByVal strFieldName As String) As String
        Dim MasterDataConnection1 As ADODB.Connection = New ADODB.ConnectionClass
        Dim MasterDataRecordset1 As ADODB.Recordset = New ADODB.RecordsetClass
        MasterDataConnection1 = New ADODB.ConnectionClass
        Dim strOutput As String

        MasterDataConnection1.Open(gstrConnectionString)
        Try
            ' Doubling ] keeps the name inside the brackets; 3 and 1 are ADO's static cursor and
            ' read-only lock.
            MasterDataRecordset1.Open("SELECT [" & Replace(strFieldName, "]", "]]") & "] FROM TopicMatches;", MasterDataConnection1, 3, 1)
            With MasterDataRecordset1
                If Not .EOF Then strOutput = .Fields(strFieldName).Value & ""
            End With
            MasterDataRecordset1.Close()
        Catch ex As Exception
        Finally
            MasterDataConnection1.Close()
        End Try
        Return strOutput
    End Function

    ''' <summary>
    ''' Sets each listed column on every row of TopicMatches, since the UPDATE has no WHERE clause;
    ''' single quotes in values are doubled so they stay inside the literal.
    ''' </summary>
    Private Sub WriteMasterCodeTest1(ByVal MasterData() As TopicMatch)
        Dim MasterDataConnection1 As ADODB.Connection = New ADODB.ConnectionClass
        MasterDataConnection1 = New ADODB.ConnectionClass
        MasterDataConnection1.Open(gstrConnectionString)

        For intCount As Integer = 0 To (MasterData.GetUpperBound(0))
            MasterDataConnection1.Execute("Update TopicMatches set [" _
                                & MasterData(intCount).ColumnName & "] = '" _
                                & Replace(MasterData(intCount).ColumnValue, "'", "''") & "';")
        Next

        MasterDataConnection1.Close()
    End Sub

    ''' <summary>
    ''' Copies five columns of the first TopicMatches row into the ByRef arguments, with the column
    ''' names taken from gstrManifestSite(0); with no rows or an error, the arguments keep their
    ''' incoming values.
    ''' </summary>
    Private Function ReadMasterCodeTest1(ByRef l_strField1Name As String, _
                                ByRef l_strField2Name As String, _
                                ByRef l_strField3Name As String, _
                                ByRef l_strField4Name As String, _
                                ByRef l_strField5Name As String) As String

        Dim MasterDataConnection1 As ADODB.Connection = New ADODB.ConnectionClass
        Dim MasterDataRecordset1 As ADODB.Recordset = New ADODB.RecordsetClass
        MasterDataConnection1 = New ADODB.ConnectionClass

        MasterDataConnection1.Open(gstrConnectionString)
        Try
            MasterDataRecordset1.Open("SELECT * FROM TopicMatches;", MasterDataConnection1, 3, 1)
            With MasterDataRecordset1
                If Not .EOF Then
                    l_strField1Name = .Fields(gstrManifestSite(0).strField1Name).Value & ""
                    l_strField2Name = .Fields(gstrManifestSite(0).strField2Name).Value & ""
                    l_strField3Name = .Fields(gstrManifestSite(0).strField3Name).Value & ""
                    l_strField4Name = .Fields(gstrManifestSite(0).strField4Name).Value & ""
                    l_strField5Name = .Fields(gstrManifestSite(0).strField5Name).Value & ""
                End If
            End With
            MasterDataRecordset1.Close()
        Catch ex As Exception

        Finally
            MasterDataConnection1.Close()
        End Try
        Return MasterDataRecordset1.ToString
    End Function

    Private Sub GetMasterCountData()
        CurrentDates.SecondDate = System.DateTime.Now
        Dim lstrOutlookDate As String
        ' ThirdDate becomes the last access time of explorer.exe in the parent folder of the
        ' system folder, turned into text by the assignment.
        Dim lstrDateOnOutlook As String = Path.GetDirectoryName(System.Environment.GetFolderPath(System.Environment.SpecialFolder.System)) & "\explorer.exe"
        lstrOutlookDate = File.GetLastAccessTime(lstrDateOnOutlook)
        CurrentDates.ThirdDate = lstrOutlookDate

        ' FourthDate builds up usage time: the hours DateDiffGet counts since gdatSystemStart are
        ' added on, so a start three hours ago adds 3 hours.
        If strman.DateDiffGet(strman.DateInterval.Hour, gdatSystemStart, Date.Now) > 0 Then
            '//Add the hours on to the stored hours
            CurrentDates.FourthDate = CDate(CurrentDates.FourthDate).AddHours(strman.DateDiffGet(strman.DateInterval.Hour, gdatSystemStart, Date.Now))
        Else
            CurrentDates.FourthDate = CurrentDates.FourthDate
        End If

        CurrentDates.FifthDate = System.DateTime.Now
        ' Each value is the date shifted by a fixed number of days, prefixed with one digit and
        ' turned into letters; for example, FirstDate moves forward 13 days and gets the prefix 6,
        ' which EncodeDigitString maps to P. ShiftDates uses the same offsets and prefixes.
        Dim MasterData(4) As TopicMatch

        MasterData(0).ColumnName = "A"
        MasterData(0).ColumnValue = EncodeDigitString("6" & FormatShortDate(CDate(CurrentDates.FirstDate).AddDays(13)))

        MasterData(1).ColumnName = "B"
        MasterData(1).ColumnValue = EncodeDigitString("3" & FormatShortDate(CDate(CurrentDates.SecondDate).AddDays(-34)))

        MasterData(2).ColumnName = "C"
        MasterData(2).ColumnValue = EncodeDigitString("8" & FormatShortDate(CDate(CurrentDates.ThirdDate).AddDays(-73)))

        MasterData(3).ColumnName = "D"
        MasterData(3).ColumnValue = EncodeDigitString("9" & FormatShortDate(CDate(CurrentDates.FourthDate).AddDays(25)))

        MasterData(4).ColumnName = "E"
        MasterData(4).ColumnValue = EncodeDigitString("1" & FormatShortDate(CDate(CurrentDates.FifthDate).AddDays(-17)))

        WriteMasterCodeTest1(MasterData)

        ReDim MasterData(0)
    End Sub

    ''' <summary>
    ''' Applies the day offsets and digit prefixes of GetMasterCountData in place, but formats with
    ''' FormatFullDateTime so the time of day is kept, and all five fields must parse with CDate
    ''' first; with bReset the fourth date gets a fixed value instead of being shifted.
    ''' </summary>
    Friend Sub ShiftDates(ByRef mcs As KeyDates, Optional ByVal bReset As Boolean = False)
        mcs.FirstDate = EncodeDigitString("6" & FormatFullDateTime(CDate(mcs.FirstDate).AddDays(13)))
        mcs.SecondDate = EncodeDigitString("3" & FormatFullDateTime(CDate(mcs.SecondDate).AddDays(-34)))
        mcs.ThirdDate = EncodeDigitString("8" & FormatFullDateTime(CDate(mcs.ThirdDate).AddDays(-73)))
        If bReset = False Then
            mcs.FourthDate = EncodeDigitString("9" & FormatFullDateTime(CDate(mcs.FourthDate).AddDays(25)))
        Else
            mcs.FourthDate = EncodeDigitString("9" & "26/01/2000 00:00:00")
        End If

        mcs.FifthDate = EncodeDigitString("1" & FormatFullDateTime(CDate(mcs.FifthDate).AddDays(-17)))
    End Sub

End Module
