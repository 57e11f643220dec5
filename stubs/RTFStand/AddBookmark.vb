' Stand-in for RTFStand.AddBookmark (outside library): names a bookmark to the selected topic and
' picks its icon, then stores it in the pad's bookmark list (the first free entry), where the pad's
' Bookmarks menu reads it: BookmarkName-n, BookmarkImgIdx-n, Bookmarks-n (the topic code), ItemCount.
Public Class AddBookmark
    Inherits HelpedDialog

    Private ReadOnly mDBID As String
    Private ReadOnly mTopicCode As String
    Friend txtName As TextBox
    Friend lvwIcons As ListView

    ' The proposed bookmark name (the topic's title).
    Public Property AddText() As String
        Get
            Return txtName.Text
        End Get
        Set(ByVal value As String)
            txtName.Text = value
        End Set
    End Property

    Public Sub New(ByVal dbid As String, ByVal topicCode As String, ByVal images As ImageList)
        MyBase.New(360, 300)
        mDBID = dbid
        mTopicCode = topicCode
        Me.Text = "Add Bookmark"
        AddControl(Of Label)("lblName", "Bookmark name:", 10, 13, 100, 18)
        txtName = AddControl(Of TextBox)("txtName", "", 110, 10, 240, 20)
        AddControl(Of Label)("lblIcon", "Icon:", 10, 40, 100, 18)
        lvwIcons = AddControl(Of ListView)("lvwIcons", "", 10, 60, 340, 195)
        lvwIcons.View = View.LargeIcon
        lvwIcons.MultiSelect = False
        lvwIcons.HideSelection = False
        lvwIcons.LargeImageList = images
        If images IsNot Nothing Then
            For i As Integer = 0 To images.Images.Count - 1
                lvwIcons.Items.Add("", i)
            Next
        End If
        If lvwIcons.Items.Count > 0 Then lvwIcons.Items(0).Selected = True
        Dim ok As Button = AddOkCancel()
        ok.Enabled = False
        AddHandler ok.Click, AddressOf OnOK
        AddHandler txtName.TextChanged, Sub() ok.Enabled = txtName.Text.Trim <> ""
    End Sub

    Private Sub OnOK(ByVal sender As Object, ByVal e As EventArgs)
        Dim icon As Integer = If(lvwIcons.SelectedIndices.Count > 0, lvwIcons.SelectedIndices(0), 0)
        Save(txtName.Text.Trim, icon)
    End Sub

    ' Stores the bookmark in the first entry with a blank name, or after the last one.
    Public Sub Save(ByVal name As String, ByVal icon As Integer)
        Const type As GenBookMarkMaint.BookmarkTypes = GenBookMarkMaint.BookmarkTypes.GenTopic
        Dim store As AppBasic.InitalXMLConfig = GenBookMarkMaint.Settings(type, mDBID)
        Dim count As String = store.GetValue("ItemCount", "")
        Dim z As Integer = 0
        Do While z <= Val(count) AndAlso store.GetValue(GenBookMarkMaint.NameKey(type, z), "") <> ""
            z += 1
        Loop
        store.SetValue(GenBookMarkMaint.NameKey(type, z), name)
        store.SetValue(GenBookMarkMaint.ImgKey(type, z), CStr(icon))
        store.SetValue("Bookmarks-" & z, mTopicCode)
        If z > Val(count) OrElse count = "" Then store.SetValue("ItemCount", CStr(z))
    End Sub
End Class
