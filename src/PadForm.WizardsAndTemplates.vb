' Handles the form's menu commands for the import and export wizards, template search, template
' data export, the template menu, toolbar and menu state, and spell-checking form fields in the
' browser. Most dialog handlers first call SaveCurrentRtf so the current content is stored before
' a modal dialog opens. The template menu runs in two stages. RefreshItemTemplateMenu builds items
' from the user preference keys ItemCount, NameN and ImgIdxN each time the menu is selected. A
' click goes to OnTemplateItemClick, which maps the item text back to a template through
' GetSelectedTemplate, adds a branch and appends the template to the browser.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Reflection

Imports AppBasic.strman

Imports IPTemplates.TemplateData

Imports mshtml
Imports RTFStand
Imports ProbHand

Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens the template search dialog modally, passing the current view mode, this form and the
    ''' tree so the dialog can work on them directly.
    ''' </summary>
    Private Sub FindTemplateTopic(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuEditFindTemplateTopic.Click

        BugFuncs.AddDebugComment("frmPad.mnuEditFindTemplateTopic_Click")

        ' OK so now we find a matching one
        ' show a FORM for them to fill in
        ' and we are ready to go !!
        SaveCurrentRtf()
        With New TemplateSearch
            .Owner = Me
            .SetViewMode(_viewMode)
            .frmForm = Me
            .PadTree = TreeView1
            .ShowDialog()
        End With

    End Sub

    ''' <summary>
    ''' Runs the import dialog modally, then reads its Boolean result flags to decide which parts of
    ''' the form to rebuild from the imported data.
    ''' </summary>
    Private Sub ImportWizard(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuFileImportWizard.Click

        BugFuncs.AddDebugComment("frmPad.mnuFileImportWizard_Click")

        SaveCurrentRtf()

        ' Processes pending window messages after the save and before the modal dialog takes over.
        System.Windows.Forms.Application.DoEvents()

        With New Import
            .Owner = Me
            .PadWindow = Me
            .ShowDialog()

            If .Bookmarks = True Then
                RebuildBookmarksMenu()
            End If

            If .Errors = True Then
            End If

            ' _suppressRefresh is True only for the length of the RefreshGeneralSettings call and
            ' is set back to False straight after it.
            If .Settings = True Then
                _suppressRefresh = True
                RefreshGeneralSettings()
                _suppressRefresh = False
            End If
            If .Messages = True Then
            End If
            If .StartupConfigAndTemplates = True Then
                RefreshTemplatesMenu()
            End If
            ' The tree is refreshed here only when settings were not imported as well. When both
            ' flags are set, only the settings branch above runs.
            If .Tree = True AndAlso Not .Settings Then
                RefreshTree(Nothing, Nothing)
            End If
        End With


    End Sub

    ''' <summary>
    ''' Exports template data as tab-delimited output. It shares the TemplateExport dialog with
    ''' ExportTempDataXml, and the two differ only in TemplateEndFormat.
    ''' </summary>
    Private Sub ExportTempData(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuFileExportTempData.Click


        BugFuncs.AddDebugComment("frmPad.mnuFileExportTempData_Click")

        SaveCurrentRtf()

        System.Windows.Forms.Application.DoEvents()

        With New TemplateExport
            .TemplateEndFormat = TemplateDataTypes.TemplateOutput.TabbedDelim
            .Owner = Me
            .ShowDialog()
        End With


    End Sub

    Private Sub ExportTempDataXml(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FileExportTempDataXml.Click


        BugFuncs.AddDebugComment("frmPad.mnuFileExportTempDataXML_Click")

        SaveCurrentRtf()

        System.Windows.Forms.Application.DoEvents()

        With New TemplateExport
            .TemplateEndFormat = TemplateDataTypes.TemplateOutput.XML
            .Owner = Me
            .ShowDialog()
        End With

    End Sub
    ''' <summary>
    ''' Saves the current content, then opens the export dialog modally with this form as its pad
    ''' window.
    ''' </summary>
    Private Sub ExportWizard(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuFileExportWizard.Click

        BugFuncs.AddDebugComment("frmPad.mnuFileExportWizard_Click")

        SaveCurrentRtf()

        System.Windows.Forms.Application.DoEvents()

        With New Export
            .Owner = Me
            .PadWindow = Me
            .ShowDialog()
        End With

    End Sub

    Private Sub ViewSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHtmlView.Click
        Me.BrowserHost.ViewSource()
    End Sub

    ''' <summary>
    ''' Printing the HTML page reuses the general file print handler, with no sender or event
    ''' arguments.
    ''' </summary>
    Private Sub PrintHtmlPage(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHtmlPrint.Click
        OnFilePrintClick(Nothing, Nothing)
    End Sub

    Private Sub ViewTemplateSource(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TemplateViewSource.Click
        Me.BrowserHost.ViewSource()
    End Sub

    ''' <summary>
    ''' Brings toolbar buttons and Edit menu items in line with whichever view is showing, the
    ''' rich-text editor or the browser. Nothing is changed while band 0 is hidden. If neither view
    ''' is visible, only the Branch Properties button is updated.
    ''' </summary>
    Private Sub UpdateToolbarState()

        If Not Me.ToolCoolbar.Bands(0).Visible = True Then
            Exit Sub
        End If

        ' Branch Properties is usable only while a tree node is selected.
        If Not Me.TreeView1.SelectedNode Is Nothing Then
            Me.ToolCoolbar.Bands(1).Buttons(FindToolbarButtonIndex("Branch Properties", FontToolbarButton.Tree)).Enabled = True
        Else
            Me.ToolCoolbar.Bands(1).Buttons(FindToolbarButtonIndex("Branch Properties", FontToolbarButton.Tree)).Enabled = False
        End If

        ' In the editor, Cut and Copy depend on a non-empty selection, Undo and Redo follow the
        ' editor's own history, and Paste, Find/Replace, Font and the formatting band are always
        ' enabled.
        If Me.Editor.Visible = True Then

            Me.ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Cut", FontToolbarButton.Standard)).Enabled = Me.Editor.SelectionLength > 0
            Me.ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Copy", FontToolbarButton.Standard)).Enabled = Me.Editor.SelectionLength > 0
            _menuEditCopy.Enabled = Me.Editor.SelectionLength > 0
            _menuEditCut.Enabled = Me.Editor.SelectionLength > 0

            Me.ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Paste", FontToolbarButton.Standard)).Enabled = True
            _menuEditPaste.Enabled = True

            Me.ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Undo", FontToolbarButton.Standard)).Enabled = Me.Editor.CanUndo
            Me.ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Redo", FontToolbarButton.Standard)).Enabled = Me.Editor.CanRedo

            _menuEditRedo.Enabled = Me.Editor.CanRedo
            _menuEditUndo.Enabled = Me.Editor.CanUndo

            _menuEditFindReplace.Enabled = True
            FormatFont.Enabled = True
            Me.ToolCoolbar.Bands(2).Enabled = True

            UpdateFormattingButtons(False, False)

        ElseIf Me.BrowserHost.Visible = True Then

            ' In the browser, Undo, Redo, Find/Replace, Font and the formatting band are switched
            ' off, and the clipboard commands follow what the browser host reports.
            _menuEditRedo.Enabled = False
            _menuEditUndo.Enabled = False

            Me.ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Undo", FontToolbarButton.Standard)).Enabled = False
            Me.ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Redo", FontToolbarButton.Standard)).Enabled = False

            Me.ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Cut", FontToolbarButton.Standard)).Enabled = Me.BrowserHost.IsCutEnabled
            _menuEditCut.Enabled = Me.BrowserHost.IsCopyEnabled
            Me.ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Copy", FontToolbarButton.Standard)).Enabled = Me.BrowserHost.IsCopyEnabled
            _menuEditCopy.Enabled = Me.BrowserHost.IsCopyEnabled
            Me.ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Paste", FontToolbarButton.Standard)).Enabled = Me.BrowserHost.IsPasteEnabled
            _menuEditPaste.Enabled = Me.BrowserHost.IsPasteEnabled

            _menuEditFindReplace.Enabled = False
            FormatFont.Enabled = False
            Me.ToolCoolbar.Bands(2).Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Spell-checks every non-empty text and textarea field in every form of the browser's HTML
    ''' document. Each value is copied into _fieldLineTextBox, checked there, and written back to
    ''' the field. One checker window stays open for all fields and closes after a confirmation
    ''' message.
    ''' </summary>
    Public Sub RunSpellCheck(ByRef objBrowser As WinOnly.WebOCHostCtrl)
        Dim DictFileName As String
        Dim PassedAWord As Boolean

        ' The main dictionary must be in a Spelling folder beside the running assembly, under the
        ' file name stored in the DictionaryFile setting. If that file is missing, a message is
        ' shown and nothing is checked.
        Dim DictionaryPath As String = Path.GetDirectoryName([Assembly].GetExecutingAssembly.Location) & "\Spelling\"
        DictFileName = AppBasic.apphealth.GetSetting("DictionaryFile")

        If Not File.Exists(DictionaryPath & DictFileName) Then
            System.Windows.Forms.MessageBox.Show(LangText.GetString("Pad_SpellingSetError"), gUcProg, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim spell As New spellchecker

        With spell
            .Owner = Me
            .Caption = gUcProg
            .DictionaryFile = DictionaryPath & DictFileName
            ' The custom dictionary lives in the user's application data folder under gProgName,
            ' and that folder is created first if it does not exist.
            If Not Directory.Exists(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & gProgName & "") Then
                Directory.CreateDirectory(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & gProgName & "")
            End If
            .CustomDictionaryFile = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & gProgName & "\customdictionary.dic"
            ' WaitForMore keeps the checker window open between fields. It is set back to False
            ' only after every field has been handled.
            .WaitForMore = True
            .Show()
        End With

        Dim i, k As Integer
        Dim col As IHTMLElementCollection
        Dim objForm As IHTMLFormElement
        Dim Doc As IHTMLDocument2
        Dim NumOfForms As Integer
        Dim strFormElement As String
        Dim strValue As String
        Dim strType As Object

        ' PassedAWord is set to True at the end of the first pass, so the body runs once.
        Do Until PassedAWord = True
            Doc = DirectCast(objBrowser.HtmlDocument, IHTMLDocument2)

            col = Doc.forms
            NumOfForms = col.length - 1

            For i = 0 To NumOfForms
                objForm = DirectCast(col.item(i, i), IHTMLFormElement)
                For k = 0 To objForm.length - 1
                    strFormElement = AppBasic.strman.Reverse(objForm.elements(k).name)
                    strType = objForm.elements(k).type
                    ' Only text and textarea elements are checked, and empty values are skipped.
                    If strType = "text" Or strType = "textarea" Then
                        strValue = objForm.elements(k).value
                        If Not strValue = "" Then
                            Dim DoneSpell As Boolean = False
                            Dim lngTimeOutCount As Long

                            ' _fieldLineTextBox is the buffer handed to the checker, so its previous
                            ' text is overwritten for each field.
                            Me._fieldLineTextBox.Text = strValue
                            spell.TextBox = Me._fieldLineTextBox
                            spell.DoingCheck = True 'start the check :)
                            lngTimeOutCount = 99999
                            ' This loop ends as soon as DoingCheck reads True, or when the counter
                            ' of 99999 polls runs out. The loop below then pumps messages until
                            ' the checker sets DoingCheck back to False.
                            Do While DoneSpell = False
                                Application.DoEvents()
                                DoneSpell = spell.DoingCheck
                                If lngTimeOutCount <= 0 Then Exit Do
                                lngTimeOutCount -= 1
                            Loop


                            Do
                                Application.DoEvents()
                            Loop While spell.DoingCheck = True

                            'done :)
                            DoneSpell = False
                            ' The checked and possibly corrected text is copied back into the HTML
                            ' field.
                            objForm.elements(k).value = Me._fieldLineTextBox.Text
                        End If
                    End If
                    PassedAWord = True
                Next
            Next
            PassedAWord = True
            Application.DoEvents()
            ' After the last field, the checker is told to stop waiting, the user is told the
            ' check finished, and focus returns to this form.
            spell.WaitForMore = False 'when it comes back around ok close it.
            System.Windows.Forms.MessageBox.Show(LangText.GetString("Pad_BrowserSpellOK"), gUcProg, MessageBoxButtons.OK, MessageBoxIcon.Information)
            spell.Close()
            Me.Focus()
        Loop
    End Sub

    Private Sub UpdateFileMenuState(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuFile.Popup
        ' RTF and text import are offered only while the rich-text editor is visible.
        If Me.Editor.Visible = True Then
            _menuFileImportRtf.Enabled = True
            FileImportTxt.Enabled = True
        Else
            _menuFileImportRtf.Enabled = False
            FileImportTxt.Enabled = False
        End If
    End Sub

    Private Sub OrganiseTemplates(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuTemplatesOrganise.Click

        BugFuncs.AddDebugComment("frmPad.mnuTemplatesOrganise_Click")

        With New GenBookMarkMaint(_iconResource.ilTreeIcons, lstrDBID)

            .Owner = Me
            .Caption = gUcProg
            .BookmarkType = RTFStand.GenBookMarkMaint.BookmarkTypes.Template
            .HelpFile = HelpLinks.HelpFilePath()
            .HelpTopic = HelpLinks.HelpContext(HelpLinks.HelpTopic.MenuEditDeleteTemplate)
            .ShowDialog()

        End With

        RefreshTemplatesMenu()
    End Sub

    Private Sub OnBrowserLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles BrowserHost.Leave
        ' The current content is saved on leaving the browser only while _isHidingBrowser is False.
        If Me._isHidingBrowser = False Then
            BugFuncs.AddDebugComment("frmPad.AxWebBrowser1_Leave")

            SaveCurrentRtf()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the template submenu from user preferences. Each index from 0 to ItemCount,
    ''' inclusive, is read, so an ItemCount of 3 reads Name0 through Name3. Entries with an empty
    ''' name are skipped. If no entry has a name, a single disabled placeholder item is shown
    ''' instead.
    ''' </summary>
    Public Sub RefreshItemTemplateMenu()
        Dim i As Integer

        BugFuncs.AddDebugComment("frmPad.RefreshItemTemplateMenu")


        Dim objConfig As New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.User_UserPreferences, lstrDBID)

        Dim boolfound As Boolean = False
        Dim handler As New System.EventHandler(AddressOf OnTemplateItemClick)
        Dim NewMenuItem() As System.Windows.Forms.MenuItem = Nothing
        Dim menuCnt As Integer = 0
        '
        _menuItemTemplate.MenuItems.Clear()
        ' Val turns a missing or non-numeric count into 0, so at least index 0 is always read.
        For i = 0 To CLng(Val(objConfig.GetValue("ItemCount", "0")))
            Dim TmplDesc As String
            Dim MIKeyCode As String
            Dim tint As Long
            Dim ImgIndex As Integer


            TmplDesc = objConfig.GetValue("Name" & i.ToString, "")
            MIKeyCode = objConfig.GetValue("ImgIdx" & i.ToString, "")


            ' menuCnt counts only named entries, so the access-key numbers stay consecutive even
            ' when config indices have gaps. For example, Name0 "Memo" and Name2 "Letter" give "&1
            ' Memo" and "&2 Letter".
            If Not TmplDesc = "" Then
                boolfound = True
                '
                ReDim Preserve NewMenuItem(menuCnt)
                NewMenuItem(menuCnt) = New System.Windows.Forms.MenuItem()
                '
                AddHandler NewMenuItem(menuCnt).Click, handler
                ' An ImgIdx value that is empty or not numeric falls back to icon number 0.
                Try
                    tint = CLng(MIKeyCode)
                Catch ex As Exception
                    tint = 0
                End Try
                ImgIndex = IPIconsPack.ResFuncs.GetImgIdx(CInt(tint))
                ' The "&n " prefix makes the number an access key. GetSelectedTemplate strips
                ' it up to its space, so "&2 Letter" matches the name "Letter".
                NewMenuItem(menuCnt) = New System.Windows.Forms.MenuItem("&" & (menuCnt + 1).ToString & " " & TmplDesc, handler, Shortcut.None)
                _enhancedMenu.SetImageIndex(NewMenuItem(menuCnt), ImgIndex + 1000)
                menuCnt += 1
                '
            End If
        Next

        If boolfound = True Then
            _menuItemTemplate.MenuItems.AddRange(NewMenuItem)
        Else
            Dim tempMenuItem As New System.Windows.Forms.MenuItem
            tempMenuItem.Text = LangText.GetString("Pad_TemplateItemNone")
            tempMenuItem.Enabled = False
            _menuItemTemplate.MenuItems.Add(tempMenuItem)
            _enhancedMenu.SetImageIndex(tempMenuItem, -1)
        End If
    End Sub

    Private Sub OnRefreshTemplateMenu(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemTemplate.Select
        RefreshItemTemplateMenu()
    End Sub
    ''' <summary>
    ''' Handles a click on a template menu item. It resolves the item text to a template ID and
    ''' file, and only if AddBranch succeeds does it show the browser, append the template to it and
    ''' switch to the pad content view.
    ''' </summary>
    Private Sub OnTemplateItemClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim lstrTemplateFile As String = Nothing
        Dim lstrTemplateID As String = Nothing

        BugFuncs.AddDebugComment("frmPad.TemplatesItemOnClick")

        Dim boolProgramTemplate As Boolean = False

        ' The clicked item is kept in a form field as well as being used here.
        _clickedMenuItem = CType(eventSender, System.Windows.Forms.MenuItem)
        Call GetSelectedTemplate(_clickedMenuItem.Text, lstrTemplateID, lstrTemplateFile, boolProgramTemplate)
        ' ShowBrowser runs before AppendTemplateTopic, so the template is added to the browser
        ' once it is displayed.
        If AddBranch(lstrTemplateID) Then
            ShowBrowser()
            AppShutdown.AppendTemplateTopic(lstrTemplateFile, BrowserHost, boolProgramTemplate)

            _viewMode = PadLayout.PADCONTENT
        End If
    End Sub

    ''' <summary>
    ''' Finds the preferences entry whose Name matches the menu text with its access-key prefix
    ''' removed, and returns its FileName and ID through the ByRef arguments. When nothing matches,
    ''' the arguments keep the values the caller passed in.
    ''' </summary>
    Public Sub GetSelectedTemplate(ByVal SelectedMenuItem As String, ByRef TemplateID As String, ByRef lstrTemplateFile As String, ByRef boolProgramTemplate As Boolean)
        BugFuncs.AddDebugComment("frmPad.GetSelectedTemplateFromMenu")

        Dim objConfig As New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.User_UserPreferences, lstrDBID)

        Dim j As Integer
        ' The loop is inclusive of ItemCount, like RefreshItemTemplateMenu, so both walk the same
        ' indices.
        For j = 0 To CLng(Val(objConfig.GetValue("ItemCount", "0")))
            Dim TmplDesc, TmpKeyDesc As String
            '
            TmplDesc = objConfig.GetValue("Name" & j.ToString, "")
            If Not TmplDesc = "" Then
                ' The characters up to the first space are dropped, for example "&2 Letter" and
                ' "&10 Letter" both become "Letter".
                TmpKeyDesc = RightGet(SelectedMenuItem, SelectedMenuItem.Length - InStrGet(SelectedMenuItem, " "))
                ' A match on an ordinary template does not stop the loop, so a later entry with
                ' the same name overwrites the file and ID found earlier.
                If TmpKeyDesc = TmplDesc Then
                    lstrTemplateFile = objConfig.GetValue("FileName" & j.ToString, "")
                    TemplateID = objConfig.GetValue("ID" & j.ToString, "")
                    ' A "SYSTEM:" marker in the file name is removed and flags the template as a
                    ' program template. Only this case ends the search early. For example,
                    ' "SYSTEM:memo.htm" becomes "memo.htm" with boolProgramTemplate set to True.
                    If InStrGet(lstrTemplateFile, "SYSTEM:") > 0 Then
                        lstrTemplateFile = Replace(lstrTemplateFile, "SYSTEM:", "")
                        boolProgramTemplate = True
                        Exit For
                    End If
                End If
            End If
        Next
    End Sub

End Class
