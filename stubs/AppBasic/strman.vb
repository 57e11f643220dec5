' Stand-in for AppBasic's strman module: the string and date helpers IdeasPad calls, each doing
' what its name says with the Visual Basic runtime.
Public Module strman

    Public Enum DateFormat
        ''' <summary>The pad's own short date, day/month/year as "dd/MM/yyyy" whatever the culture.</summary>
        iPadDate
    End Enum

    Public Enum DateInterval
        Hour
        Second
    End Enum

    Public Function InStrGet(ByVal text As String, ByVal find As String) As Integer
        Return InStr(text, find)
    End Function

    Public Function LeftGet(ByVal text As String, ByVal length As Integer) As String
        Return Left(text, length)
    End Function

    Public Function RightGet(ByVal text As String, ByVal length As Integer) As String
        Return Right(text, length)
    End Function

    Public Function MidGet(ByVal text As String, ByVal start As Integer, ByVal length As Integer) As String
        Return Mid(text, start, length)
    End Function

    Public Function AscGet(ByVal text As String) As Integer
        Return AscW(text)
    End Function

    Public Function ChrGet(ByVal code As Integer) As String
        Return ChrW(code)
    End Function

    ''' <summary>A single carriage return.</summary>
    Public Function CR() As String
        Return vbCr
    End Function

    Public Function Val(ByVal text As String) As Double
        Return Conversion.Val(text)
    End Function

    Public Function FormatNumberGet(ByVal number As Long, ByVal format As String) As String
        Return number.ToString(format)
    End Function

    Public Function DateDiffGet(ByVal interval As DateInterval, ByVal date1 As Date, ByVal date2 As Date) As Long
        Select Case interval
            Case DateInterval.Hour
                Return DateAndTime.DateDiff(Microsoft.VisualBasic.DateInterval.Hour, date1, date2)
            Case Else
                Return DateAndTime.DateDiff(Microsoft.VisualBasic.DateInterval.Second, date1, date2)
        End Select
    End Function

    ''' <summary>Takes the interval as the Visual Basic letters ("d" for days, "h" hours, ...).</summary>
    Public Function DateDiffGet(ByVal interval As String, ByVal date1 As Date, ByVal date2 As Date) As Long
        Return DateAndTime.DateDiff(interval, date1, date2)
    End Function

    Public Function DateSerialGet(ByVal year As Integer, ByVal month As Integer, ByVal day As Integer) As Date
        Return DateSerial(year, month, day)
    End Function

    Public Function IsDateGet(ByVal value As Object) As Boolean
        Return IsDate(value)
    End Function

    Public Function IsNumericGet(ByVal value As Object) As Boolean
        Return IsNumeric(value)
    End Function

    Public Function FormatDateTime(ByVal value As Date, ByVal format As DateFormat) As String
        Return value.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The English month name (abbreviated to three letters when asked), whatever the culture.</summary>
    Public Function MonthNameUK(ByVal month As Integer, ByVal abbreviate As Boolean) As String
        Dim lobjNames As Globalization.DateTimeFormatInfo = Globalization.CultureInfo.GetCultureInfo("en-GB").DateTimeFormat
        Return If(abbreviate, lobjNames.GetAbbreviatedMonthName(month), lobjNames.GetMonthName(month))
    End Function

    ''' <summary>The n-th (1-based) piece of text split on delimiter; "" past the last piece.</summary>
    Public Function ReturnNthStr(ByVal text As String, ByVal n As Integer, ByVal delimiter As String) As String
        Dim lstrParts() As String = Split(text, delimiter)
        If n < 1 OrElse n > lstrParts.Length Then Return ""
        Return lstrParts(n - 1)
    End Function

    Public Function Reverse(ByVal text As Object) As String
        Return StrReverse(CStr(text))
    End Function

    ''' <summary>Doubles single quotes so the text can sit inside a quoted Jet SQL string.</summary>
    Public Function JetSQLFixup(ByVal text As String) As String
        Return Replace(text, "'", "''")
    End Function

    ''' <summary>Undoes JetSQLFixup.</summary>
    Public Function UnJetSQLFixup(ByVal text As String) As String
        Return Replace(text, "''", "'")
    End Function

    ''' <summary>Waits the given number of milliseconds.</summary>
    Public Sub Sleep(ByVal milliseconds As Integer)
        Threading.Thread.Sleep(milliseconds)
    End Sub

End Module
