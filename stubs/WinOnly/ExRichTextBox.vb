' Stand-in for WinOnly.ExRichTextBox, the vendor's extended RichTextBox: a RichTextBox that can
' put an image into its text (as an RTF picture group holding the PNG bytes). Where the platform's
' RichTextBox cannot hold pictures (Mono's drops them), InsertImage says so instead of leaving
' a broken character in the text.
Imports System.IO
Imports System.Text

Public Class ExRichTextBox
    Inherits RichTextBox

    Private Shared _canHoldPictures As Boolean?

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
