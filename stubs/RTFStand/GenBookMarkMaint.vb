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
        Dim store As AppBasic.InitalXMLConfig = Settings(BookmarkType, mDBID)
        lvwItems.Items.Clear()
        For z As Integer = 0 To CInt(Val(store.GetValue("ItemCount", "")))
            Dim name As String = store.GetValue(NameKey(BookmarkType, z), "")
            If name = "" Then Continue For
            Dim item As ListViewItem = lvwItems.Items.Add(name)
            item.Tag = z
            item.ImageIndex = CInt(Val(store.GetValue(ImgKey(BookmarkType, z), "")))
        Next
    End Sub

    ' Blanks the name (and the icon and topic) of every selected entry.
    Public Sub RemoveSelected()
        Dim store As AppBasic.InitalXMLConfig = Settings(BookmarkType, mDBID)
        For Each item As ListViewItem In lvwItems.SelectedItems
            Dim z As Integer = CInt(item.Tag)
            store.SetValue(NameKey(BookmarkType, z), "")
            store.SetValue(ImgKey(BookmarkType, z), "")
            If BookmarkType = BookmarkTypes.GenTopic Then store.SetValue("Bookmarks-" & z, "")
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

    ' Bookmarks are in the pad's LocalUserGroup settings, templates in its LocalUserConfig settings.
    Friend Shared Function Settings(ByVal type As BookmarkTypes, ByVal dbid As String) As AppBasic.InitalXMLConfig
        Dim configType As AppBasic.InitalXMLConfig.XmlConfigType = If(type = BookmarkTypes.GenTopic, AppBasic.InitalXMLConfig.XmlConfigType.LocalUserGroup, AppBasic.InitalXMLConfig.XmlConfigType.LocalUserConfig)
        Return New AppBasic.InitalXMLConfig(configType, dbid, "")
    End Function
End Class
