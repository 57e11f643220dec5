' Stand-in for WinOnly.EnhancedMenu, the vendor's menu extender that draws menu items with icons.
' Every item given an image index is drawn by this component: icon column, text with its access
' key, shortcut text, check mark, separators, in the colours set on it.
Imports System.ComponentModel

Public Class EnhancedMenu
    Inherits Component

    Private Const ImageColumn As Integer = 22
    Private ReadOnly _imageIndexes As New Dictionary(Of MenuItem, Integer)

    Public Sub New(ByVal container As IContainer)
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    Public Property ColorsControl() As Color = SystemColors.Control
    Public Property ColorsHighlight() As Color = SystemColors.Highlight
    Public Property ColorsWindow() As Color = SystemColors.Window
    ''' <summary>Icons for image indexes 0 to 999.</summary>
    Public Property ImageList() As ImageList
    ''' <summary>Icons for image indexes from 1000 up (index - 1000).</summary>
    Public Property ImageListMarks() As ImageList

    ''' <summary>Gives the item an icon (-1 = none) and has this component draw it.</summary>
    Public Sub SetImageIndex(ByVal item As MenuItem, ByVal index As Integer)
        If Not _imageIndexes.ContainsKey(item) Then
            AddHandler item.MeasureItem, AddressOf OnMeasureItem
            AddHandler item.DrawItem, AddressOf OnDrawItem
        End If
        _imageIndexes(item) = index
        item.OwnerDraw = True
    End Sub

    Private Function GetImage(ByVal item As MenuItem) As Image
        Dim index As Integer = -1
        _imageIndexes.TryGetValue(item, index)
        Dim list As ImageList = If(index >= 1000, ImageListMarks, ImageList)
        If index >= 1000 Then index -= 1000
        If list Is Nothing OrElse index < 0 OrElse index >= list.Images.Count Then Return Nothing
        Return list.Images(index)
    End Function

    Private Shared Function IsTopLevel(ByVal item As MenuItem) As Boolean
        Return TypeOf item.Parent Is MainMenu
    End Function

    Private Shared Function ShortcutText(ByVal item As MenuItem) As String
        If Not item.ShowShortcut OrElse item.Shortcut = Shortcut.None Then Return ""
        Return New KeysConverter().ConvertToString(CType(item.Shortcut, Keys))
    End Function

    Private Sub OnMeasureItem(ByVal sender As Object, ByVal e As MeasureItemEventArgs)
        Dim item As MenuItem = DirectCast(sender, MenuItem)
        Dim font As Font = SystemInformation.MenuFont
        If item.Text = "-" Then
            e.ItemHeight = 7
            e.ItemWidth = 10
            Exit Sub
        End If
        Dim textSize As SizeF = e.Graphics.MeasureString(item.Text.Replace("&", ""), font)
        If IsTopLevel(item) Then
            e.ItemWidth = CInt(textSize.Width) + 4
            e.ItemHeight = SystemInformation.MenuHeight
        Else
            Dim shortcut As String = ShortcutText(item)
            e.ItemWidth = ImageColumn + 8 + CInt(textSize.Width) + If(shortcut = "", 0, 20 + CInt(e.Graphics.MeasureString(shortcut, font).Width))
            e.ItemHeight = Math.Max(CInt(textSize.Height) + 4, ImageColumn)
        End If
    End Sub

    Private Sub OnDrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs)
        Dim item As MenuItem = DirectCast(sender, MenuItem)
        Dim g As Graphics = e.Graphics
        Dim bounds As Rectangle = e.Bounds
        Dim font As Font = SystemInformation.MenuFont
        Dim selected As Boolean = (e.State And DrawItemState.Selected) = DrawItemState.Selected
        Dim textColor As Color = If(Not item.Enabled, SystemColors.GrayText, If(selected, SystemColors.HighlightText, SystemColors.MenuText))

        If IsTopLevel(item) Then
            Using brush As New SolidBrush(If(selected, ColorsHighlight, ColorsControl))
                g.FillRectangle(brush, bounds)
            End Using
        Else
            Using brush As New SolidBrush(ColorsWindow)
                g.FillRectangle(brush, bounds)
            End Using
            Using brush As New SolidBrush(ColorsControl)
                g.FillRectangle(brush, bounds.Left, bounds.Top, ImageColumn, bounds.Height)
            End Using
            If item.Text = "-" Then
                Dim y As Integer = bounds.Top + bounds.Height \ 2
                g.DrawLine(SystemPens.ControlDark, bounds.Left + ImageColumn + 4, y, bounds.Right, y)
                Exit Sub
            End If
            If selected AndAlso item.Enabled Then
                Using brush As New SolidBrush(ColorsHighlight)
                    g.FillRectangle(brush, bounds)
                End Using
            End If
            Dim image As Image = GetImage(item)
            Dim imageBox As New Rectangle(bounds.Left + 3, bounds.Top + (bounds.Height - 16) \ 2, 16, 16)
            If image IsNot Nothing Then
                If item.Enabled Then
                    g.DrawImage(image, imageBox)
                Else
                    ControlPaint.DrawImageDisabled(g, image, imageBox.Left, imageBox.Top, ColorsControl)
                End If
            End If
            If item.Checked Then ControlPaint.DrawMenuGlyph(g, imageBox, If(item.RadioCheck, MenuGlyph.Bullet, MenuGlyph.Checkmark), textColor, Color.Transparent)
            bounds = New Rectangle(bounds.Left + ImageColumn + 4, bounds.Top, bounds.Width - ImageColumn - 8, bounds.Height)
        End If

        Using format As New StringFormat
            format.HotkeyPrefix = Drawing.Text.HotkeyPrefix.Show
            format.LineAlignment = StringAlignment.Center
            If IsTopLevel(item) Then format.Alignment = StringAlignment.Center
            Using brush As New SolidBrush(textColor)
                g.DrawString(item.Text, font, brush, bounds, format)
                Dim shortcut As String = ShortcutText(item)
                If shortcut <> "" Then
                    format.Alignment = StringAlignment.Far
                    format.HotkeyPrefix = Drawing.Text.HotkeyPrefix.None
                    g.DrawString(shortcut, font, brush, bounds, format)
                End If
            End Using
        End Using
    End Sub
End Class
