' Stand-in for WinOnly.RichTextPrintDocument, the vendor's PrintDocument for a RichTextBox (on
' Windows it lets the control render pages with EM_FORMATRANGE). Here the pages are laid out from
' the box's text runs (font and colour per character), word-wrapped inside the page margins.
Imports System.Drawing.Printing

Public Class RichTextPrintDocument
    Inherits PrintDocument

    Private ReadOnly _box As RichTextBox
    ''' <summary>Pieces to print: a word with its trailing blanks, or vbLf for a line break.</summary>
    Private _pieces As List(Of KeyValuePair(Of String, Tuple(Of Font, Color)))
    Private _next As Integer

    Public Sub New(ByVal box As RichTextBox, ByVal printSelectedTextOnly As Boolean)
        _box = box
        Me.PrintSelectedTextOnly = printSelectedTextOnly
    End Sub

    ''' <summary>When set and the print dialog's range is Selection, only the selected text is printed.</summary>
    Public Property PrintSelectedTextOnly() As Boolean

    Protected Overrides Sub OnBeginPrint(ByVal e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        Dim first As Integer = 0
        Dim last As Integer = _box.TextLength
        Dim oldStart As Integer = _box.SelectionStart
        Dim oldLength As Integer = _box.SelectionLength
        If PrintSelectedTextOnly AndAlso PrinterSettings.PrintRange = PrintRange.Selection AndAlso oldLength > 0 Then
            first = oldStart
            last = oldStart + oldLength
        End If
        Dim text As String = _box.Text
        _pieces = New List(Of KeyValuePair(Of String, Tuple(Of Font, Color)))
        _next = 0
        Dim word As String = ""
        Dim style As Tuple(Of Font, Color) = Nothing
        For i As Integer = first To Math.Min(last, text.Length) - 1
            _box.Select(i, 1)
            Dim charStyle As Tuple(Of Font, Color) = Tuple.Create(If(_box.SelectionFont, _box.Font), _box.SelectionColor)
            Dim c As Char = text(i)
            ' A word ends at a style change, after its blanks, and at a line break.
            If word <> "" AndAlso (Not charStyle.Equals(style) OrElse c = vbLf OrElse (Not Char.IsWhiteSpace(c) AndAlso Char.IsWhiteSpace(word(word.Length - 1)))) Then
                _pieces.Add(New KeyValuePair(Of String, Tuple(Of Font, Color))(word, style))
                word = ""
            End If
            style = charStyle
            If c = vbLf Then
                _pieces.Add(New KeyValuePair(Of String, Tuple(Of Font, Color))(vbLf, style))
            ElseIf c = vbTab Then
                word &= "    "
            ElseIf c <> vbCr Then
                word &= c
            End If
        Next
        If word <> "" Then _pieces.Add(New KeyValuePair(Of String, Tuple(Of Font, Color))(word, style))
        _box.Select(oldStart, oldLength)
    End Sub

    Protected Overrides Sub OnPrintPage(ByVal e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim area As Rectangle = e.MarginBounds
        Dim format As StringFormat = StringFormat.GenericTypographic
        format.FormatFlags = format.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
        Dim y As Single = area.Top
        Do While _next < _pieces.Count
            ' Gather one line: pieces up to a line break or until the width is used up.
            Dim lineEnd As Integer = _next
            Dim width As Single = 0
            Dim height As Single = 0
            Dim baseline As Single = 0
            Do While lineEnd < _pieces.Count
                Dim piece As KeyValuePair(Of String, Tuple(Of Font, Color)) = _pieces(lineEnd)
                height = Math.Max(height, piece.Value.Item1.GetHeight(e.Graphics))
                baseline = Math.Max(baseline, Ascent(piece.Value.Item1, e.Graphics))
                If piece.Key = vbLf Then
                    lineEnd += 1
                    Exit Do
                End If
                Dim w As Single = e.Graphics.MeasureString(piece.Key, piece.Value.Item1, PointF.Empty, format).Width
                If width + w > area.Width AndAlso lineEnd > _next Then Exit Do
                width += w
                lineEnd += 1
            Loop
            If y + height > area.Bottom AndAlso y > area.Top Then Exit Do
            Dim x As Single = area.Left
            For i As Integer = _next To lineEnd - 1
                Dim piece As KeyValuePair(Of String, Tuple(Of Font, Color)) = _pieces(i)
                If piece.Key <> vbLf Then
                    Using brush As New SolidBrush(piece.Value.Item2)
                        e.Graphics.DrawString(piece.Key, piece.Value.Item1, brush, x, y + baseline - Ascent(piece.Value.Item1, e.Graphics), format)
                    End Using
                    x += e.Graphics.MeasureString(piece.Key, piece.Value.Item1, PointF.Empty, format).Width
                End If
            Next
            y += height
            _next = lineEnd
        Loop
        e.HasMorePages = _next < _pieces.Count
    End Sub

    ''' <summary>Height of the font above its baseline, so pieces of different sizes share one baseline.</summary>
    Private Shared Function Ascent(ByVal font As Font, ByVal g As Graphics) As Single
        Return font.GetHeight(g) * font.FontFamily.GetCellAscent(font.Style) / font.FontFamily.GetLineSpacing(font.Style)
    End Function
End Class
