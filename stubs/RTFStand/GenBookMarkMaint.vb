' Stand-in for RTFStand.GenBookMarkMaint (outside library): lists the pad's topic bookmarks, or
' its templates, with their icons and removes the ones chosen. Both lists are kept in the pad's
' settings as numbered entries 0..ItemCount; an entry whose name is blank counts as removed.
Public Class GenBookMarkMaint
    Inherits HelpedDialog

    Public Enum BookmarkTypes
        GenTopic
        Template
    End Enum

    Public BookmarkType As BookmarkTypes = BookmarkTypes.GenTopic
    Private ReadOnly mDBID As String
    Friend lvwItems As ListView

    Public Sub New(ByVal images As ImageList, ByVal dbid As String)
        MyBase.New(360, 300)
        mDBID = dbid
        Me.Text = "Organise"
        lvwItems = AddControl(Of ListView)("lvwItems", "", 10, 10, 250, 280)
        lvwItems.View = View.List
        lvwItems.SmallImageList = images
        lvwItems.HideSelection = False
        AddHandler AddButton("btnRemove", "Remove", 270, 10).Click, Sub() RemoveSelected()
        Me.CancelButton = AddButton("btnClose", "Close", 270, 45, DialogResult.Cancel)
        AddHandler AddButton("btnHelp", "Help", 270, 80).Click, Sub() OnHelpRequested(New HelpEventArgs(Point.Empty))
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        FillList()
        MyBase.OnLoad(e)
    End Sub

    ' One item per stored entry with a name; the item's Tag is the entry number.
    Private Sub FillList()
        lvwItems.Items.Clear()
        For z As Integer = 0 To ItemCount(BookmarkType, mDBID)
            Dim name As String = ReadSetting(BookmarkType, mDBID, NameKey(BookmarkType, z))
            If name = "" Then Continue For
            Dim item As ListViewItem = lvwItems.Items.Add(name)
            item.Tag = z
            item.ImageIndex = CInt(Val(ReadSetting(BookmarkType, mDBID, ImgKey(BookmarkType, z))))
        Next
    End Sub

    ' Blanks the name (and the icon and topic) of every selected entry.
    Public Sub RemoveSelected()
        For Each item As ListViewItem In lvwItems.SelectedItems
            Dim z As Integer = CInt(item.Tag)
            SaveSetting(BookmarkType, mDBID, NameKey(BookmarkType, z), "")
            SaveSetting(BookmarkType, mDBID, ImgKey(BookmarkType, z), "")
            If BookmarkType = BookmarkTypes.GenTopic Then SaveSetting(BookmarkType, mDBID, "Bookmarks-" & z, "")
        Next
        FillList()
    End Sub

    ' Key names of entry z: "BookmarkName-z"/"BookmarkImgIdx-z" for bookmarks, "Namez"/"ImgIdxz" for templates.
    Friend Shared Function NameKey(ByVal type As BookmarkTypes, ByVal z As Integer) As String
        Return If(type = BookmarkTypes.GenTopic, "BookmarkName-" & z, "Name" & z)
    End Function

    Friend Shared Function ImgKey(ByVal type As BookmarkTypes, ByVal z As Integer) As String
        Return If(type = BookmarkTypes.GenTopic, "BookmarkImgIdx-" & z, "ImgIdx" & z)
    End Function

    Friend Shared Function ItemCount(ByVal type As BookmarkTypes, ByVal dbid As String) As Integer
        Return CInt(Val(ReadSetting(type, dbid, "ItemCount")))
    End Function

    ' Bookmarks are in the pad's LocalUserGroup settings, templates in its LocalUserConfig settings.
    Friend Shared Function ReadSetting(ByVal type As BookmarkTypes, ByVal dbid As String, ByVal key As String) As String
        Throw New NotImplementedException()
    End Function

    Friend Shared Sub SaveSetting(ByVal type As BookmarkTypes, ByVal dbid As String, ByVal key As String, ByVal value As String)
        Throw New NotImplementedException()
    End Sub
End Class
