''' <summary>
''' Import wizard: reads a file written by the Export wizard and adds the parts the user ticks to
''' this pad. Imported topics get new codes of this pad and go in at the root; bookmarks, startup
''' topic and templates that name them follow. The flags tell the pad afterwards what changed.
''' </summary>
Friend Class Import
    Inherits System.Windows.Forms.Form

    ''' <summary>The pad window the wizard works for (owner of its messages).</summary>
    Friend PadWindow As PadForm
    ''' <summary>
    ''' Each part flag is set only after that part's read returns without an exception, so a part
    ''' that failed partway stays False.
    ''' </summary>
    Friend Tree As Boolean = False
    Friend Bookmarks As Boolean = False
    Friend Settings As Boolean = False
    Friend StartupConfigAndTemplates As Boolean = False
    ''' <summary>True when the import ended with notes for the user (things skipped).</summary>
    Friend Messages As Boolean = False
    ''' <summary>
    ''' True when an exception stopped ImportClick; parts finished before it keep their own flags.
    ''' </summary>
    Friend Errors As Boolean = False

    Private ReadOnly _fileBox As New TextBox
    Private ReadOnly _tree As New CheckBox
    Private ReadOnly _bookmarks As New CheckBox
    Private ReadOnly _settings As New CheckBox
    Private ReadOnly _startup As New CheckBox
    Private ReadOnly _importButton As New Button
    ''' <summary>
    ''' Holds the loaded export; it is Nothing until a file passes the root-name check in
    ''' BrowseClick, and it is set back to Nothing when a load fails.
    ''' </summary>
    Private _document As XmlDocument

    ''' <summary>
    ''' The part boxes and the Import button start disabled; BrowseClick enables them once a file
    ''' loads.
    ''' </summary>
    Friend Sub New()
        Me.Text = "Import Wizard"
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(400, 220)
        Dim lblFile As New Label With {.Text = "From file:", .Location = New Point(10, 14), .AutoSize = True}
        _fileBox.SetBounds(75, 10, 230, 20)
        _fileBox.ReadOnly = True
        Dim cmdBrowse As New Button With {.Text = "Browse..."}
        cmdBrowse.SetBounds(315, 8, 75, 24)
        AddHandler cmdBrowse.Click, AddressOf BrowseClick
        Dim lblParts As New Label With {.Text = "Import these parts:", .Location = New Point(10, 46), .AutoSize = True}
        PlaceCheck(_tree, "Tree and topics", 68)
        PlaceCheck(_bookmarks, "Bookmarks", 92)
        PlaceCheck(_settings, "Settings", 116)
        PlaceCheck(_startup, "Startup configuration and templates", 140)
        _importButton.Text = "Import"
        _importButton.Enabled = False
        _importButton.SetBounds(230, 186, 75, 24)
        AddHandler _importButton.Click, AddressOf ImportClick
        Dim cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
        cmdCancel.SetBounds(315, 186, 75, 24)
        Me.AcceptButton = _importButton
        Me.CancelButton = cmdCancel
        Me.Controls.AddRange(New Control() {lblFile, _fileBox, cmdBrowse, lblParts, _tree, _bookmarks, _settings, _startup, _importButton, cmdCancel})
    End Sub

    ''' <summary>
    ''' Each box starts disabled and unticked; OfferPart later sets both from the file.
    ''' </summary>
    Private Sub PlaceCheck(ByVal box As CheckBox, ByVal caption As String, ByVal top As Integer)
        box.Text = caption
        box.Enabled = False
        box.SetBounds(20, top, 360, 22)
    End Sub

    ''' <summary>Opens the file and offers (ticked) just the parts it holds.</summary>
    Private Sub BrowseClick(ByVal sender As Object, ByVal e As EventArgs)
        Using dlg As New OpenFileDialog
            dlg.Filter = "Ideaspad export (*.xml)|*.xml"
            ' A cancelled dialog returns here and leaves any earlier document and box states as
            ' they were.
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            _document = New XmlDocument
            Try
                _document.Load(dlg.FileName)
                ' Throwing on a wrong root name sends it through the same catch as an unreadable
                ' file, so both cases show one message and clear the document.
                If _document.DocumentElement.Name <> PadExchange.RootName Then Throw New XmlException("This is not an Ideaspad export file.")
            Catch ex As Exception
                _document = Nothing
                MessageBox.Show(Me, ex.Message, Base.gProgName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            _fileBox.Text = dlg.FileName
        End Using
        ' DocumentElement(name) looks only at direct children of the root, so a part element
        ' nested deeper is not offered.
        OfferPart(_tree, "Tree")
        OfferPart(_bookmarks, "Bookmarks")
        OfferPart(_settings, "Settings")
        OfferPart(_startup, "StartupConfigAndTemplates")
        _importButton.Enabled = True
    End Sub

    Private Sub OfferPart(ByVal box As CheckBox, ByVal elementName As String)
        box.Enabled = _document.DocumentElement(elementName) IsNot Nothing
        box.Checked = box.Enabled
    End Sub

    Private Sub ImportClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim root As XmlElement = _document.DocumentElement
        ' Maps each topic code in the file to its new code in this pad; only ImportTree fills it,
        ' and the later parts are handed it, so the tree must run first.
        Dim codeMap As New Dictionary(Of String, String)
        Dim notes As New System.Text.StringBuilder
        Try
            If _tree.Checked Then
                Dim added As Integer = ImportTree(root("Tree"), codeMap)
                Tree = True
                notes.AppendLine(added & " topics added.")
                ' GetElementsByTagName counts Topic elements at any depth under Tree, the same set
                ' ImportTree works through, so a shortfall means topics were left unplaced.
                If added < root("Tree").GetElementsByTagName("Topic").Count Then
                    notes.AppendLine("Topics whose parent could not be placed were skipped.")
                    Messages = True
                End If
            End If
            If _bookmarks.Checked Then
                Dim added As Integer = PadExchange.ReadList(root("Bookmarks"), "Bookmark", AppBasic.InitalXMLConfig.XmlConfigType.LocalUserGroup, PadExchange.BookmarkKeys, "Bookmarks-", codeMap)
                Bookmarks = True
                notes.AppendLine(added & " bookmarks added.")
            End If
            If _settings.Checked Then
                PadExchange.ReadSettings(root("Settings"), codeMap)
                Settings = True
                notes.AppendLine("Settings imported.")
            End If
            ' The startup element is read twice: first as settings, then for its MenuTemplate and
            ' ItemTemplate lists, which go to two different config types and are summed into one
            ' count.
            If _startup.Checked Then
                PadExchange.ReadSettings(root("StartupConfigAndTemplates"), codeMap)
                Dim added As Integer = PadExchange.ReadList(root("StartupConfigAndTemplates"), "MenuTemplate", AppBasic.InitalXMLConfig.XmlConfigType.LocalUserConfig, PadExchange.TemplateKeys, "", codeMap)
                added += PadExchange.ReadList(root("StartupConfigAndTemplates"), "ItemTemplate", AppBasic.InitalXMLConfig.XmlConfigType.User_UserPreferences, PadExchange.TemplateKeys, "", codeMap)
                StartupConfigAndTemplates = True
                notes.AppendLine("Startup configuration imported, " & added & " templates added.")
            End If
        Catch ex As Exception
            ' Any exception ends the whole import; whatever was already written is not undone
            ' here.
            Errors = True
            notes.AppendLine("The import stopped: " & ex.Message)
        End Try
        MessageBox.Show(Me, notes.ToString, Base.gProgName, MessageBoxButtons.OK, If(Errors, MessageBoxIcon.Error, MessageBoxIcon.Information))
        ' OK is returned even after an error, so the caller reads the flags whenever Import was
        ' pressed.
        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Adds the topics parents first, each with a new code of this pad and its own copy of the
    ''' content (unlocked); a topic whose parent is not in the file goes in at the root. The
    ''' old-to-new codes go into codeMap.
    ''' </summary>
    Private Shared Function ImportTree(ByVal tree As XmlElement, ByVal codeMap As Dictionary(Of String, String)) As Integer
        ' Holds every Topic element still to be placed; it shrinks as topics go in.
        Dim pending As New List(Of XmlElement)
        For Each t As XmlElement In tree.GetElementsByTagName("Topic")
            pending.Add(t)
        Next
        ' A parent code not found among these sends the child to the root.
        Dim fileCodes As New HashSet(Of String)(pending.Select(Function(t) t.GetAttribute("Code")))
        ' Keeps the new level of each placed topic by its file code, so a child gets its parent's
        ' level plus one.
        Dim levels As New Dictionary(Of String, Integer)
        ' New numbers continue from the pad's last topic number, one per placed topic.
        Dim lngTopicNum As Long = HelpLinks.GetLastTopicNumber()
        ' One new prefix for the whole import; the topic numbers keep the codes apart.
        Dim lstrPadCode As String = CStr(HelpLinks.GetNextTopicPrefix())
        Dim added As Integer = 0
        ' The connection is closed in Finally, even when an insert throws.
        Dim lcnDB As ADODB.Connection = DialogPadData.OpenPad()
        Try
            Dim placed As Boolean = True
            ' Each pass places the topics whose parent is placed already or absent from the file.
            ' The loop ends when all are placed or a pass places none, which leaves topics whose
            ' parent chain never reaches a placed topic. Example: listed as B (parent C), C
            ' (parent A), A (no parent): pass 1 places A, pass 2 places C at level 2 (B, coming
            ' first, is still skipped), and pass 3 places B at level 3.
            Do While placed AndAlso pending.Count > 0
                placed = False
                ' Iterating a copy lets pending.Remove run inside the loop.
                For Each t As XmlElement In pending.ToArray()
                    Dim lstrParent As String = t.GetAttribute("Parent")
                    Dim lstrNewParent As String = ""
                    Dim lintLevel As Integer = 1
                    If lstrParent <> "" AndAlso fileCodes.Contains(lstrParent) Then
                        ' The parent is in the file but not placed yet, so this topic waits for a
                        ' later pass.
                        If Not codeMap.ContainsKey(lstrParent) Then Continue For
                        lstrNewParent = codeMap(lstrParent)
                        lintLevel = levels(lstrParent) + 1
                    End If
                    lngTopicNum += 1
                    Dim lstrCode As String = lstrPadCode & "T" & AppBasic.strman.FormatNumberGet(lngTopicNum, "0000000")
                    ' Only "0" or "false" in any case gives 0; everything else, including a
                    ' missing attribute, is stored as -1.
                    Dim lstrInUse As String = If(t.GetAttribute("InUse") = "0" OrElse t.GetAttribute("InUse").ToUpper = "FALSE", "0", "-1")
                    ' Val turns a missing or non-numeric SeqNum or ImgIdx into 0.
                    HelpLinks.ExecuteWithValues(lcnDB, "INSERT INTO Topics ( [Level], Title, TopicCode, ParentTopicCode, SeqNum, InUse, ImgIdx ) Values(?, ?, ?, ?, ?, ?, ?);", _
                        CStr(lintLevel), t.GetAttribute("Title"), lstrCode, lstrNewParent, CStr(CLng(Val(t.GetAttribute("SeqNum")))), lstrInUse, CStr(CInt(Val(t.GetAttribute("ImgIdx")))))
                    ' This is the first direct child named Detail; a topic without one gets no
                    ' TopicDetail row, and an empty Options attribute is stored as "Default".
                    Dim detail As XmlElement = t("Detail")
                    If detail IsNot Nothing Then
                        HelpLinks.ExecuteWithValues(lcnDB, "INSERT INTO TopicDetail ( TopicCode, Detail, TemplateID, LockingFlag, ByteLen, Options ) Values(?, ?, ?, ?, -1, ?);", _
                            HelpLinks.GetLinkCode(lstrCode), detail.InnerText, detail.GetAttribute("TemplateID"), HelpLinks.Unlock(""), If(detail.GetAttribute("Options") = "", "Default", detail.GetAttribute("Options")))
                    End If
                    ' Mapping right after the insert lets children later in the same pass be
                    ' placed at once.
                    codeMap(t.GetAttribute("Code")) = lstrCode
                    levels(t.GetAttribute("Code")) = lintLevel
                    pending.Remove(t)
                    placed = True
                    added += 1
                Next
            Loop
        Finally
            lcnDB.Close()
        End Try
        ' ImportClick compares this count with the file's Topic count to report skipped topics.
        Return added
    End Function

End Class
