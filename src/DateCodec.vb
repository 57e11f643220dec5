Imports AppBasic

Friend Module DateCodec
#Region " Created "
    ''' <summary>
    ''' Input is year * 1000 + day of year, so 2000032 gives year 2000, day 32. Zero or less gives
    ''' Nothing, and swallowed errors also leave Nothing.
    ''' </summary>
    Private Function DecodeSystemDate(ByVal l As Long) As DateTime
        If Not strman.IsNumericGet(l) Then Return Nothing
        If l <= 0 Then Return Nothing

        Dim vYear As Integer    ' Year portion of date value.
        Dim vJulianDay As Integer

        DecodeSystemDate = Nothing

        On Error Resume Next

        ' Mod 1000 keeps the three day digits; the rest divided by 1000 is the year.
        vJulianDay = l Mod 1000
        vYear = (l - vJulianDay) / 1000

        '//Fix Date
        DecodeSystemDate = strman.DateSerialGet(vYear, 1, vJulianDay)

        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Inverse of DecodeSystemDate: four-digit year then three-digit day, zero padded, read as one
    ''' Long.
    ''' </summary>
    Private Function EncodeSystemDate(ByVal dts As Date) As Long
        If Not strman.IsDateGet(dts) Then Return 0
        On Error Resume Next

        Dim vYear As Integer
        Dim vJulianDay As Integer

        vYear = dts.Year

        '//Need the Julian Number 28TH AUG 2006 is the 240th Day of the year 2006
        vJulianDay = strman.DateDiffGet("d", CDate(strman.FormatNumberGet(vYear, "0000") & "/01/01"), dts) + 1

        EncodeSystemDate = CLng(strman.FormatNumberGet(vYear, "0000") & strman.FormatNumberGet(vJulianDay, "000"))

        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Inverse of EncodeDigitString. An unknown letter repeats the previous output character, since
    ''' lNewStr keeps its value; empty input returns Nothing.
    ''' </summary>
    Friend Function DecodeCharCode(ByVal lstrInput As String) As String
        'Function to alter Letters back to Numbers
        Dim lPosCounter As Integer
        Dim lOutput As String
        Dim lOneChar As String
        Dim lNewStr As String

        For lPosCounter = 1 To lstrInput.Length
            '//Extract the one character at the current position in the loop
            lOneChar = strman.MidGet(lstrInput, lPosCounter, 1)
            Select Case lOneChar
                Case "X" : lNewStr = "0"
                Case "S" : lNewStr = "1"
                Case "G" : lNewStr = "2"
                Case "H" : lNewStr = "3"
                Case "R" : lNewStr = "4"
                Case "W" : lNewStr = "5"
                Case "P" : lNewStr = "6"
                Case "A" : lNewStr = "7"
                Case "K" : lNewStr = "8"
                Case "L" : lNewStr = "9"
                Case "D" : lNewStr = Chr(32)
                Case "B" : lNewStr = Chr(47)
                Case "O" : lNewStr = Chr(58)
                Case "Q" : lNewStr = Chr(46)
                Case "J" : lNewStr = Chr(45)
            End Select
            lOutput += lNewStr

        Next

        Return lOutput

    End Function

    ''' <summary>
    ''' Maps digits, space, slash, colon, dot and hyphen to letters, so "12:30" becomes "SGOHX".
    ''' Other characters repeat the previous letter.
    ''' </summary>
    Friend Function EncodeDigitString(ByVal lstrInput As String) As String
        'Function to alter Numbers to Letters
        Dim lPosCounter As Integer
        Dim lOutput As String
        Dim lOneChar As String
        Dim lNewStr As String

        '//Gets the lenght of the string at once and then each occurence is a less to work on, the last
        '//is one character
        For lPosCounter = 1 To lstrInput.Length
            '//Extract the one character at the current position in the loop
            lOneChar = strman.MidGet(lstrInput, lPosCounter, 1)
            Select Case lOneChar
                Case "0" : lNewStr = "X"
                Case "1" : lNewStr = "S"
                Case "2" : lNewStr = "G"
                Case "3" : lNewStr = "H"
                Case "4" : lNewStr = "R"
                Case "5" : lNewStr = "W"
                Case "6" : lNewStr = "P"
                Case "7" : lNewStr = "A"
                Case "8" : lNewStr = "K"
                Case "9" : lNewStr = "L"
                Case Chr(32) : lNewStr = "D"
                Case Chr(47) : lNewStr = "B"
                Case Chr(58) : lNewStr = "O"
                Case Chr(46) : lNewStr = "Q"
                Case Chr(45) : lNewStr = "J"
            End Select
            lOutput += lNewStr

        Next

        Return lOutput

    End Function

    Friend Function FormatShortDate(ByVal dts As Date) As String
        Return strman.FormatDateTime(dts, strman.DateFormat.iPadDate)
    End Function

    ''' <summary>
    ''' Characters 4 and 5 are the month number, such as "03" passed as 3; the UK month name
    ''' replaces them before CDate so day and month cannot swap under another culture.
    ''' </summary>
    Friend Function ParseDateText(ByVal strDateIn As String) As Date
        'Function returns the date represented in the string in date format
        'Can take 10 character orcales that convert into DD/MM/YYYY
        'Can take 19 character orcales that convert into HH:NN:SS DD/MM/YYYY

        Dim lint As Integer
        lint = strDateIn.Length
        Dim lstrDateOut As String
        If lint = 10 Then
            lstrDateOut = strman.LeftGet(strDateIn, 3) & _
                    strman.MonthNameUK(CInt(strman.MidGet(strDateIn, 4, 2)), True) & _
                    strman.RightGet(strDateIn, 5)

        ElseIf lint = 19 Then
            If strman.MidGet(strDateIn, 3, 1) = "1" And strman.MidGet(strDateIn, 3, 1) = "1" Then
                strDateIn = strDateIn.Remove(2, 1)
                strDateIn = strDateIn.Insert(2, "/")
                strDateIn = strDateIn.Remove(5, 1)
                strDateIn = strDateIn.Insert(5, "/")
            End If
            ' The last 14 characters are "/YYYY HH:MM:SS" after the month name.
            lstrDateOut = strman.LeftGet(strDateIn, 3) & _
                    strman.MonthNameUK(CInt(strman.MidGet(strDateIn, 4, 2)), True) & _
                    strman.RightGet(strDateIn, 14)
        End If

        Return CDate(lstrDateOut)
    End Function

    Friend Function FormatFullDateTime(ByVal dts As Date) As String
        Dim lstrOutput As String

        ' The 19-character form ParseDateText reads; "/" and ":" here become the current culture's
        ' separators.
        lstrOutput = dts.ToString("dd/MM/yyyy HH:mm:ss")

        Return lstrOutput
    End Function

#End Region

End Module
