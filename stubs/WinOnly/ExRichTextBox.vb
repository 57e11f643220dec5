' Stand-in for WinOnly.ExRichTextBox, the vendor's extended RichTextBox: a RichTextBox that can
' put an image into its text (as an RTF picture group holding the PNG bytes). Where the platform's
' RichTextBox cannot hold pictures (Mono's drops them), InsertImage says so instead of leaving
' a broken character in the text.
Imports System.IO
Imports System.Text

Public Class ExRichTextBox
    Inherits RichTextBox

    Private Shared _canHoldPictures As Boolean?
    ' Undo history kept as whole-text RTF snapshots (the platform box's own undo loses track of
    ' RTF inserts). A change made while the box does not have the focus (a topic being loaded)
    ' starts a fresh history, as loading a document does, unless it was put in through
    ' SelectedText or SelectedRtf (an insert made from a dialog or a tool bar) into a box that has
    ' its window (a document built off screen to print or export keeps none); so does text put in
    ' through Rtf, other than by Undo and Redo.
    Private ReadOnly _undo As New Stack(Of String)
    Private ReadOnly _redo As New Stack(Of String)
    Private _shownRtf As String
    Private _restoring As Boolean
    Private _editing As Boolean

    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        If _shownRtf Is Nothing Then _shownRtf = MyBase.Rtf
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If Not _restoring Then
            If Focused OrElse (_editing AndAlso IsHandleCreated) Then
                If _shownRtf IsNot Nothing Then _undo.Push(_shownRtf)
            Else
                _undo.Clear()
            End If
            _redo.Clear()
            _shownRtf = MyBase.Rtf
        End If
        MyBase.OnTextChanged(e)
    End Sub

    ' Ctrl+Z reaching the box (the Edit menu's Undo is greyed) goes through this history too: the
    ' platform box's own undo would take back typing from another topic out of the one shown.
    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        If e.KeyData = (Keys.Control Or Keys.Z) Then
            Undo()
            e.Handled = True
        End If
        MyBase.OnKeyDown(e)
    End Sub

    Public Shadows ReadOnly Property CanUndo() As Boolean
        Get
            Return _undo.Count > 0
        End Get
    End Property

    Public Shadows ReadOnly Property CanRedo() As Boolean
        Get
            Return _redo.Count > 0
        End Get
    End Property

    Public Shadows Sub Undo()
        If _undo.Count > 0 Then Restore(_undo.Pop(), _redo)
    End Sub

    Public Shadows Sub Redo()
        If _redo.Count > 0 Then Restore(_redo.Pop(), _undo)
    End Sub

    Public Shadows Sub ClearUndo()
        _undo.Clear()
        _redo.Clear()
        _shownRtf = MyBase.Rtf
    End Sub

    ' Shows a snapshot, keeping the text it replaces on the other stack; the caret goes to the end.
    Private Sub Restore(ByVal rtf As String, ByVal other As Stack(Of String))
        other.Push(MyBase.Rtf)
        _restoring = True
        Try
            Me.Select(0, 0)
            Me.Rtf = rtf
            _shownRtf = MyBase.Rtf
        Finally
            _restoring = False
        End Try
        Me.Select(TextLength, 0)
    End Sub

    ''' <summary>
    ''' The text as RTF. RTF put in loses its closing paragraph mark, which the platform's box (unlike
    ''' the Windows one) reads as one more line.
    ''' </summary>
    Public Shadows Property Rtf() As String
        Get
            Return MyBase.Rtf
        End Get
        Set(ByVal value As String)
            MyBase.Rtf = WithoutClosingPar(value)
            If Not _restoring Then ClearUndo()
        End Set
    End Property

    ''' <summary>The RTF without its closing paragraph mark (a \par followed only by the last brace), if it has one.</summary>
    Private Shared Function WithoutClosingPar(ByVal rtf As String) As String
        Dim lastPar As Integer = rtf.LastIndexOf("\par")
        Return If(lastPar > 0 AndAlso rtf.Substring(lastPar + 4).Trim = "}", rtf.Remove(lastPar, 4), rtf)
    End Function

    ''' <summary>
    ''' The font of the selection. The platform's box reads the last character of its text in the
    ''' font of the character before it, and finds no font for a run it has split into a tag per
    ''' character; both are read from a copy of the selection instead (the copy ends with a line).
    ''' </summary>
    Public Shadows Property SelectionFont() As Font
        Get
            Dim font As Font = MyBase.SelectionFont
            If SelectionLength = 0 OrElse (font IsNot Nothing AndAlso SelectionStart <> TextLength - 1) Then Return font
            Using copy As New RichTextBox
                copy.Rtf = MyBase.SelectedRtf
                copy.Select(0, copy.Text.TrimEnd(ControlChars.Lf).Length)
                Return copy.SelectionFont
            End Using
        End Get
        Set(ByVal value As Font)
            MyBase.SelectionFont = value
        End Set
    End Property

    ''' <summary>
    ''' Puts the image into the text at the caret, replacing any selection. The progress panel
    ''' (Minimum/Maximum/Value; may be Nothing) shows how far the picture data has been written.
    ''' </summary>
    Public Sub InsertImage(ByVal image As Image, ByVal progress As Object)
        If image Is Nothing Then Exit Sub
        If Not CanHoldPictures() Then Throw New NotSupportedException("This rich text box cannot hold pictures.")
        SelectedRtf = PictureRtf(image, progress)
        If progress IsNot Nothing Then progress.Value = 0
    End Sub

    ''' <summary>
    ''' The selected text as RTF. RTF put in place of a selection that does not end a line loses its
    ''' closing paragraph mark (the platform's box ends every RTF with one), so the line is not broken.
    ''' </summary>
    Public Shadows Property SelectedRtf() As String
        Get
            Return MyBase.SelectedRtf
        End Get
        Set(ByVal value As String)
            ' Empty RTF just removes the selection (Mono's box fails on it).
            If value = "" Then
                SelectedText = ""
                Exit Property
            End If
            Dim text As String = Me.Text
            Dim selEnd As Integer = SelectionStart + SelectionLength
            If selEnd = 0 OrElse selEnd > text.Length OrElse text(selEnd - 1) <> vbLf Then value = WithoutClosingPar(value)
            ' So does RTF that holds no text once its closing paragraph mark is off (an empty topic's).
            Using copy As New RichTextBox
                copy.Rtf = value
                If copy.TextLength = 0 Then
                    SelectedText = ""
                    Exit Property
                End If
            End Using
            _editing = True
            Try
                MyBase.SelectedRtf = value
            Finally
                _editing = False
            End Try
        End Set
    End Property

    ''' <summary>The selected text; text put in is an edit that can be undone.</summary>
    Public Shadows Property SelectedText() As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(ByVal value As String)
            _editing = True
            Try
                MyBase.SelectedText = value
            Finally
                _editing = False
            End Try
        End Set
    End Property

    ''' <summary>Whether a picture put into a rich text box is kept in its RTF (tried once).</summary>
    Private Shared Function CanHoldPictures() As Boolean
        If Not _canHoldPictures.HasValue Then
            Using probe As New RichTextBox, dot As New Bitmap(1, 1)
                probe.SelectedRtf = PictureRtf(dot, Nothing)
                _canHoldPictures = probe.Rtf.Contains("\pict")
            End Using
        End If
        Return _canHoldPictures.Value
    End Function

    ''' <summary>An RTF fragment holding the image as PNG data.</summary>
    Private Shared Function PictureRtf(ByVal image As Image, ByVal progress As Object) As String
        Dim bytes As Byte()
        Using ms As New MemoryStream
            image.Save(ms, Imaging.ImageFormat.Png)
            bytes = ms.ToArray
        End Using
        If progress IsNot Nothing Then
            progress.Minimum = 0
            progress.Maximum = 100
            progress.Value = 0
        End If
        ' Size in twips (1/1440 inch) from the image's own resolution.
        Dim widthTwips As Integer = CInt(image.Width * 1440 / If(image.HorizontalResolution > 0, image.HorizontalResolution, 96))
        Dim heightTwips As Integer = CInt(image.Height * 1440 / If(image.VerticalResolution > 0, image.VerticalResolution, 96))
        Dim sb As New StringBuilder(bytes.Length * 2 + 200)
        sb.Append("{\rtf1\ansi {\pict\pngblip\picw").Append(image.Width).Append("\pich").Append(image.Height)
        sb.Append("\picwgoal").Append(widthTwips).Append("\pichgoal").Append(heightTwips).Append(" ")
        For i As Integer = 0 To bytes.Length - 1
            sb.Append(bytes(i).ToString("x2"))
            If progress IsNot Nothing AndAlso i Mod 4096 = 0 Then progress.Value = CInt(i * 100L \ bytes.Length)
        Next
        Return sb.Append("}}").ToString
    End Function
End Class
