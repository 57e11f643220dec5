''' <summary>
''' The program's image lists: tool bar buttons, menu icons and tree (topic) icons. The images
''' are blank placeholders of the size and count the program uses.
''' </summary>
Public Class Resource

    ' Tool bar images 0 to 29 are the buttons; the last one (30) is the highlight colour button.
    Friend Const ToolButtonCount As Integer = 31
    ' Menu images 0 to 28.
    Friend Const MenuIconCount As Integer = 29
    ' Topic icons a branch can be given.
    Friend Const TreeIconCount As Integer = 16

    Public ilToolButtons256 As ImageList = MakeList(ToolButtonCount, 24)
    Public ilMenuIcons256 As ImageList = MakeList(MenuIconCount, 16)
    Public ilTreeIcons As ImageList = MakeList(TreeIconCount, 16)

    Private Shared Function MakeList(ByVal count As Integer, ByVal size As Integer) As ImageList
        Dim il As New ImageList
        il.ColorDepth = ColorDepth.Depth32Bit
        il.ImageSize = New Size(size, size)
        For i As Integer = 1 To count
            il.Images.Add(New Bitmap(size, size))
        Next
        Return il
    End Function

End Class
