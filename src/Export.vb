''' <summary>
''' Export wizard: writes one XML file with the parts of the pad the user ticks (the tree with its
''' topics, bookmarks, settings, startup configuration and templates), for the Import wizard.
''' </summary>
Friend Class Export
    Inherits System.Windows.Forms.Form

    ''' <summary>The pad window the wizard works for (owner of its messages).</summary>
    Friend PadWindow As PadForm

    ''' <summary>
    ''' Each part box starts ticked (PlaceCheck), and ExportClick reads them only when the Export
    ''' button is pressed, so by default the whole pad is written.
    ''' </summary>
    Private ReadOnly _tree As New CheckBox
    Private ReadOnly _bookmarks As New CheckBox
    Private ReadOnly _settings As New CheckBox
    Private ReadOnly _startup As New CheckBox
    ''' <summary>
    ''' Holds the target path. It is always trimmed before use, and an empty one makes ExportClick
    ''' open the save dialog first.
    ''' </summary>
    Private ReadOnly _fileBox As New TextBox

    ''' <summary>
    ''' The layout is built in code. The four part boxes sit 24 pixels apart (tops 32, 56, 80 and
    ''' 104), above the file row.
    ''' </summary>
    Friend Sub New()
        Me.Text = "Export Wizard"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(400, 220)
        Dim lblParts As New Label With {.Text = "Export these parts of the pad:", .Location = New Point(10, 10), .AutoSize = True}
        PlaceCheck(_tree, "Tree and topics", 32)
        PlaceCheck(_bookmarks, "Bookmarks", 56)
        PlaceCheck(_settings, "Settings", 80)
        PlaceCheck(_startup, "Startup configuration and templates", 104)
        Dim lblFile As New Label With {.Text = "To file:", .Location = New Point(10, 142), .AutoSize = True}
        _fileBox.SetBounds(70, 138, 235, 20)
        Dim cmdBrowse As New Button With {.Text = "Browse..."}
        cmdBrowse.SetBounds(315, 136, 75, 24)
        AddHandler cmdBrowse.Click, AddressOf BrowseClick
        Dim cmdExport As New Button With {.Text = "Export"}
        cmdExport.SetBounds(230, 186, 75, 24)
        AddHandler cmdExport.Click, AddressOf ExportClick
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        cmdCancel.SetBounds(315, 186, 75, 24)
        ' Enter runs the export. Escape or Cancel closes the dialog through the Cancel button's
        ' DialogResult, with no handler.
        Me.AcceptButton = cmdExport
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {lblParts, _tree, _bookmarks, _settings, _startup, lblFile, _fileBox, cmdBrowse, cmdExport, cmdCancel})
    End Sub

    Private Sub PlaceCheck(ByVal box As CheckBox, ByVal caption As String, ByVal top As Integer)
        box.Text = caption
        box.Checked = True
        box.SetBounds(20, top, 360, 22)
    End Sub

    ''' <summary>
    ''' Starts the save dialog at the path already typed. A cancelled dialog leaves the box
    ''' unchanged.
    ''' </summary>
    Private Sub BrowseClick(ByVal sender As Object, ByVal e As EventArgs)
        Using dlg As New SaveFileDialog
            dlg.Filter = "Ideaspad export (*.xml)|*.xml"
            dlg.FileName = _fileBox.Text
            If dlg.ShowDialog(Me) = DialogResult.OK Then _fileBox.Text = dlg.FileName
        End Using
    End Sub

    Private Sub ExportClick(ByVal sender As Object, ByVal e As EventArgs)
        ' When no path is given, the save dialog is offered first. If it is cancelled, the second
        ' test ends the click without writing a file.
        If _fileBox.Text.Trim = "" Then BrowseClick(sender, e)
        If _fileBox.Text.Trim = "" Then Exit Sub
        Try
            Dim settings As New XmlWriterSettings With {.Indent = True}
            ' Ending the Using block closes the writer, which finishes the file before the success
            ' message is shown. The sections always come in the order Tree, Bookmarks, Settings,
            ' StartupConfigAndTemplates, each only when ticked.
            Using w As XmlWriter = XmlWriter.Create(_fileBox.Text.Trim, settings)
                w.WriteStartElement(PadExchange.RootName)
                If _tree.Checked Then WriteTree(w)
                If _bookmarks.Checked Then
                    w.WriteStartElement("Bookmarks")
                    ' Bookmarks come from the per-pad LocalUserGroup store. Each one becomes a
                    ' Bookmark element with attributes BookmarkName, BookmarkImgIdx and Bookmarks,
                    ' which are the keys without their trailing hyphen.
                    PadExchange.WriteList(w, "Bookmark", AppBasic.InitalXMLConfig.XmlConfigType.LocalUserGroup, PadExchange.BookmarkKeys)
                    w.WriteEndElement()
                End If
                If _settings.Checked Then
                    w.WriteStartElement("Settings")
                    PadExchange.WriteSettings(w, PadExchange.GeneralKeys)
                    w.WriteEndElement()
                End If
                If _startup.Checked Then
                    w.WriteStartElement("StartupConfigAndTemplates")
                    PadExchange.WriteSettings(w, PadExchange.StartupKeys)
                    ' The same four template keys are written from two stores: menu templates from
                    ' LocalUserConfig and item templates from User_UserPreferences. Only the
                    ' element name tells them apart in the file.
                    PadExchange.WriteList(w, "MenuTemplate", AppBasic.InitalXMLConfig.XmlConfigType.LocalUserConfig, PadExchange.TemplateKeys)
                    PadExchange.WriteList(w, "ItemTemplate", AppBasic.InitalXMLConfig.XmlConfigType.User_UserPreferences, PadExchange.TemplateKeys)
                    w.WriteEndElement()
                End If
                w.WriteEndElement()
            End Using
            MessageBox.Show(Me, "The pad was exported to " & _fileBox.Text.Trim & ".", Base.gProgName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Setting DialogResult closes a modal dialog, and only a successful export gets here.
            ' After an error the message is shown and the wizard stays open.
            Me.DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message, Base.gProgName, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>Every Topics row with its TopicDetail row (if any) as one Topic element.</summary>
    Private Shared Sub WriteTree(ByVal w As XmlWriter)
        ' Details are keyed by the raw TopicCode, not trimmed and compared case-sensitively. When
        ' a code appears twice, the last row read wins.
        Dim details As New Dictionary(Of String, String())
        For Each row As String() In DialogPadData.ReadRows("SELECT TopicCode, Detail, TemplateID, Options FROM TopicDetail;", "TopicCode", "Detail", "TemplateID", "Options")
            details(row(0)) = row
        Next
        w.WriteStartElement("Tree")
        ' Sorting by Level, then SeqNum, puts every topic after all topics of lower levels.
        For Each row As String() In DialogPadData.ReadRows("SELECT TopicCode, ParentTopicCode, [Level], Title, SeqNum, InUse, ImgIdx FROM Topics ORDER BY [Level], SeqNum;", _
                                                          "TopicCode", "ParentTopicCode", "Level", "Title", "SeqNum", "InUse", "ImgIdx")
            w.WriteStartElement("Topic")
            w.WriteAttributeString("Code", row(0))
            ' Only Parent is trimmed. Code is written exactly as stored, so it still matches the
            ' details keys.
            w.WriteAttributeString("Parent", row(1).Trim)
            w.WriteAttributeString("Level", row(2))
            w.WriteAttributeString("Title", row(3))
            w.WriteAttributeString("SeqNum", row(4))
            w.WriteAttributeString("InUse", row(5))
            w.WriteAttributeString("ImgIdx", row(6))
            Dim detail As String() = Nothing
            ' The link code comes first: "3T0000042" looks up "T0000042". Every link to the same
            ' content therefore writes its own copy of that Detail. The raw code is the fallback
            ' for content stored under a full code. A topic with neither gets no Detail child.
            If details.TryGetValue(HelpLinks.GetLinkCode(row(0)), detail) OrElse details.TryGetValue(row(0), detail) Then
                w.WriteStartElement("Detail")
                w.WriteAttributeString("TemplateID", detail(2))
                w.WriteAttributeString("Options", detail(3))
                ' WriteString escapes the text, so RTF braces and template field tags come through
                ' as plain character data.
                w.WriteString(detail(1))
                w.WriteEndElement()
            End If
            w.WriteEndElement()
        Next
        w.WriteEndElement()
    End Sub

End Class

''' <summary>The parts of the export file that the Export and Import wizards share.</summary>
Friend Module PadExchange

    ''' <summary>
    ''' The name of the export file's root element.
    ''' </summary>
    Friend Const RootName As String = "IdeasPadExport"

    ''' <summary>The general settings the pad reads (OnFormLoad, ApplyFonts, options).</summary>
    Friend ReadOnly GeneralKeys As String() = {"Tree Sort Order", "Move Branch IncrDecr", "Tree Width", "RTF Highlight Colour", _
        "Document Word Wrap", "Browser Font Size", "AlwaysOnTop", "DictionaryFile", "Show Tips at Startup", _
        "Document Font Name", "Document Font Size", "Document Font Colour", "Document Font Bold", "Document Font Underlined", "Document Font Italic", "Document Font Strikeout", _
        "Tree Font Name", "Tree Font Size", "Tree Font Colour", "Tree Font Bold", "Tree Font Underlined", "Tree Font Italic", "Tree Font Strikeout"}

    ''' <summary>
    ''' "Startup Topic" holds a topic code, which ReadSettings maps through codeMap on import.
    ''' </summary>
    Friend ReadOnly StartupKeys As String() = {"Show Startup Page", "Startup Topic"}

    ''' <summary>Keys of entry z of a numbered list, without the number.</summary>
    Friend ReadOnly BookmarkKeys As String() = {"BookmarkName-", "BookmarkImgIdx-", "Bookmarks-"}
    ''' <summary>
    ''' These keys have no hyphen, so entry 2 is read from "Name2", "ImgIdx2" and so on, and the
    ''' attribute names equal the keys.
    ''' </summary>
    Friend ReadOnly TemplateKeys As String() = {"Name", "ImgIdx", "FileName", "ID"}

    Friend Sub WriteSettings(ByVal w As XmlWriter, ByVal keys As String())
        ' AppConfig is opened with an empty pad ID, so these settings are program-wide rather than
        ' per pad.
        Dim config As New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.AppConfig, "")
        For Each key As String In keys
            Dim value As String = config.GetValue(key, "")
            ' A blank value is not written. Because ReadSettings saves only the Setting elements
            ' present, such a setting is left untouched by an import.
            If value = "" Then Continue For
            w.WriteStartElement("Setting")
            w.WriteAttributeString("Key", key)
            w.WriteAttributeString("Value", value)
            w.WriteEndElement()
        Next
    End Sub

    ''' <summary>
    ''' Writes the named entries 0..ItemCount of a per-pad list as elements whose attributes are the
    ''' keys without their number (the first key is the entry's name; blank names are removed ones).
    ''' </summary>
    Friend Sub WriteList(ByVal w As XmlWriter, ByVal elementName As String, ByVal configType As AppBasic.InitalXMLConfig.XmlConfigType, ByVal keys As String())
        Dim config As New AppBasic.InitalXMLConfig(configType, Base.lstrDBID)
        ' ItemCount is the last index, not a count: "2" means entries 0, 1 and 2. A missing value
        ' reads as 0, so entry 0 is still checked.
        Dim count As Integer = CInt(Val(config.GetValue("ItemCount", "0")))
        For z As Integer = 0 To count
            ' An entry with a blank name is a removed one and is skipped. The file keeps no entry
            ' numbers, so the surviving entries are simply written in index order.
            If config.GetValue(keys(0) & z, "") = "" Then Continue For
            w.WriteStartElement(elementName)
            For Each key As String In keys
                w.WriteAttributeString(key.TrimEnd("-"c), config.GetValue(key & z, ""))
            Next
            w.WriteEndElement()
        Next
    End Sub

    ''' <summary>
    ''' Adds the entries of a list after the pad's own, skipping a name that is already there.
    ''' Values of codeKey are topic codes and go through codeMap. Returns how many were added.
    ''' </summary>
    Friend Function ReadList(ByVal parent As XmlElement, ByVal elementName As String, ByVal configType As AppBasic.InitalXMLConfig.XmlConfigType, ByVal keys As String(), ByVal codeKey As String, ByVal codeMap As Dictionary(Of String, String)) As Integer
        Dim config As New AppBasic.InitalXMLConfig(configType, Base.lstrDBID)
        ' No ItemCount (or a blank one) counts as 0 and means the list has no entries yet.
        Dim itemCount As String = config.GetValue("ItemCount", "")
        ' Val gives 0 for a missing or non-numeric ItemCount. The names of entries 0 through count
        ' are collected, blanks included.
        Dim count As Integer = CInt(Val(itemCount))
        Dim names As New List(Of String)
        For z As Integer = 0 To count
            names.Add(config.GetValue(keys(0) & z, ""))
        Next
        ' New entries go after the last index. With ItemCount "2" they become 3, 4 and so on. With
        ' no ItemCount at all they start at 0.
        Dim nextEntry As Integer = If(itemCount = "", 0, count + 1)
        Dim added As Integer = 0
        For Each entry As XmlElement In parent.GetElementsByTagName(elementName)
            ' An entry is skipped when its name matches, exactly and case-sensitively, a name the
            ' pad held before this call.
            If names.Contains(entry.GetAttribute(keys(0).TrimEnd("-"c))) Then Continue For
            For Each key As String In keys
                Dim value As String = entry.GetAttribute(key.TrimEnd("-"c))
                ' The code key is remapped when the map knows the imported code. An unknown code
                ' is stored as it stands.
                If key = codeKey AndAlso codeMap.ContainsKey(value) Then value = codeMap(value)
                config.SetValue(key & nextEntry, value)
            Next
            ' ItemCount is rewritten after each entry, so it always names the last index filled,
            ' even if a later entry fails.
            config.SetValue("ItemCount", CStr(nextEntry))
            nextEntry += 1
            added += 1
        Next
        Return added
    End Function

    Friend Sub ReadSettings(ByVal parent As XmlElement, ByVal codeMap As Dictionary(Of String, String))
        ' GetElementsByTagName finds Setting elements at any depth under parent. Each one is saved
        ' in document order, so a later duplicate key overwrites an earlier one.
        For Each setting As XmlElement In parent.GetElementsByTagName("Setting")
            Dim value As String = setting.GetAttribute("Value")
            If setting.GetAttribute("Key") = "Startup Topic" AndAlso codeMap.ContainsKey(value) Then value = codeMap(value)
            AppBasic.apphealth.SaveSetting(setting.GetAttribute("Key"), value)
        Next
    End Sub

End Module
