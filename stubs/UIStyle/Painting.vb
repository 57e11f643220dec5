' Stand-in for UIStyle.Painting, the vendor's window styling: paints a form's background (a soft
' vertical shade of the form's back colour, or its background image when it has one).
Imports System.Drawing.Drawing2D

Public Class Painting

    Public Sub PaintBackground(ByVal e As PaintEventArgs, ByVal form As Form)
        Dim area As Rectangle = form.ClientRectangle
        If area.Width <= 0 OrElse area.Height <= 0 Then Exit Sub
        If form.BackgroundImage IsNot Nothing Then
            Using brush As New TextureBrush(form.BackgroundImage)
                e.Graphics.FillRectangle(brush, e.ClipRectangle)
            End Using
        Else
            Using brush As New LinearGradientBrush(area, ControlPaint.LightLight(form.BackColor), form.BackColor, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(brush, e.ClipRectangle)
            End Using
        End If
    End Sub
End Class
