Imports ADODB, WinOnly.WinOnly, System.IO, AppBasic.strman, _
    System.Globalization, AppBasic.Files, AppBasic.OfficeCreator, Diag = System.Diagnostics, _
    Reg = Microsoft.Win32, RTFStand.RTFProcess, WinOnly.RTBFuncs, AppBasic.apphealth, _
    IPTemplates._main, RTFStand.RTF, IPIconsPack.ResFuncs, WinOnly.WebFuncs, ProbHand.BugFuncs, _
    SHDocVw, ProbHand, AppBasic

Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the passed font style to the text selection, character by character. If the typeface or size is changed then those are applied too.
    ''' </summary>
    ''' <param name="FontStyle">The style you want to apply</param>
    ''' <param name="sNewFontTypeface">The new font typeface</param>
    ''' <param name="fNewFontSize">The new font size as a float</param>
    ''' <remarks></remarks>
    Public Sub ApplyFontStyle(ByVal FontStyle As FontStyle, Optional ByVal sNewFontTypeface As String = Nothing, Optional ByVal fNewFontSize As Single = 0)
        _isApplyingFontStyle = True
        Dim P As Integer
        Dim N As Integer

        'START: Fix for an extra space being applied before the selection
        If Editor.SelectedText <> "" Then
            Dim sFront As String
            Dim sMid As String
            Dim sEnd As String
            Dim sFront1 As String
            Dim sEnd1 As String

            sFront = RightGet(Editor.SelectedRtf.ToString(), 1)
            sMid = LeftGet(RightGet(Editor.SelectedRtf.ToString(), 2), 1)
            sEnd = LeftGet(RightGet(Editor.SelectedRtf.ToString(), 3), 1)
            sFront1 = LeftGet(RightGet(Editor.SelectedRtf.ToString(), 4), 1)
            sEnd1 = LeftGet(RightGet(Editor.SelectedRtf.ToString(), 5), 1)
            ' The tail of the selected RTF is read from the end: sFront is the last character,
            ' sMid the second-last, sEnd the third-last, sFront1 the fourth-last, sEnd1 the
            ' fifth-last, and the inline call reads the sixth-last. The selection is widened only
            ' when the four-character tail matches but the six-character tail does not.
            If (AscGet(sFront) = 0 And AscGet(sMid) = 10 And AscGet(sEnd) = 13 And AscGet(sFront1) = 125 And AscGet(sEnd1) = 10 And AscGet(LeftGet(RightGet(Editor.SelectedRtf.ToString(), 6), 1)) = 13) = False Then
                If AscGet(sFront) = 0 And AscGet(sMid) = 10 And AscGet(sEnd) = 13 And AscGet(sFront1) = 125 Then
                    If InStrGet(Editor.SelectedRtf.ToString, ChrGet(0) & ChrGet(10) & ChrGet(13) & ChrGet(125) & ChrGet(10)) > 0 Then
                        Editor.SelectionLength = Editor.SelectionLength + 1
                    ElseIf Editor.SelectionStart > 0 Then
                        ' Moving the start back one and adding two keeps the old end and goes one
                        ' past it. Start 10 with length 5 becomes start 9 with length 7, ending at
                        ' 16 instead of 15. At start 0 the selection cannot move back, so it is
                        ' left as it is.
                        Editor.SelectionStart = Editor.SelectionStart - 1
                        Editor.SelectionLength = Editor.SelectionLength + 2
                    End If
                End If
            End If
        End If

        Dim iType As Integer 'Use to decide HOW to change the font.
        iType = 0

        If sNewFontTypeface IsNot Nothing Then
            iType = 1
        End If

        ' The size check comes after the typeface check, so when both are given only the size
        ' changes. With neither given, iType stays 0 and only the style is toggled.
        If fNewFontSize > 0 Then
            iType = 2
        End If
        ' A typeface or size change keeps each character's own style, so the style passed along
        ' with it (the selection's current one) is not toggled.
        If iType <> 0 Then FontStyle = FontStyle.Regular

        ' The work is done on a scratch copy in _secondaryEditor and written back in one step at the
        ' end, so Editor changes only once however many characters there are.
        _secondaryEditor.Rtf = Editor.SelectedRtf
        N = _secondaryEditor.Text.Length
        ProgressIndicator.Maximum = N
        ProgressIndicator.Minimum = 0
        ProgressIndicator.Value = 0
        Dim iOldSelLength As Integer = Editor.SelectionLength  'stores next value of selection length to reset after operations 
        Dim iOldSelStart As Integer = Editor.SelectionStart  'stores next value of selection start to reset after operations
        Dim bFontFamilyFailed As Boolean = False
        ' No text is selected, only a caret. The font is set on Editor itself, so it applies to
        ' what is typed next.
        If N = 0 Then
            Dim NewFont As Font
            Select Case iType
                Case 0 'The font size has changed but nothing else
                    NewFont = Editor.SelectionFont
                Case 1 'The typeface has changed too
                    With Editor.SelectionFont
                        Try 'Most probably a font issue doing this
                            NewFont = New Font(sNewFontTypeface, .Size, .Style)
                        Catch
                            ' The typeface is kept as it was.
                            NewFont = Editor.SelectionFont
                            bFontFamilyFailed = True
                        End Try
                    End With
                Case 2 'The size has changed
                    With Editor.SelectionFont
                        NewFont = New Font(.FontFamily.Name, fNewFontSize, .Style)
                    End With
            End Select
            Dim cS As FontStyle = NewFont.Style
            If FontStyle = FontStyle.Bold Then
                If Editor.SelectionFont.Bold = True Then
                    cS = cS And Not FontStyle.Bold
                Else
                    cS = cS Or FontStyle.Bold
                End If
            ElseIf FontStyle = FontStyle.Italic Then
                If Editor.SelectionFont.Italic = True Then
                    cS = cS And Not FontStyle.Italic
                Else
                    cS = cS Or FontStyle.Italic
                End If
            ElseIf FontStyle = FontStyle.Strikeout Then
                If Editor.SelectionFont.Strikeout = True Then
                    cS = cS And Not FontStyle.Strikeout
                Else
                    cS = cS Or FontStyle.Strikeout
                End If
            ElseIf FontStyle = FontStyle.Underline Then
                If Editor.SelectionFont.Underline = True Then
                    cS = cS And Not FontStyle.Underline
                Else
                    cS = cS Or FontStyle.Underline
                End If
            End If
            Editor.SelectionFont = New Font(NewFont.FontFamily, NewFont.Size, cS)
        Else
            Dim prevTime As DateTime = Now
            ' Each character is styled on its own, so it keeps its own typeface and size; a range
            ' that spans several fonts has no single SelectionFont. The style bit is flipped for
            ' each character, so on a half-bold selection the bold half turns plain and the plain
            ' half turns bold.
            For P = 0 To N - 1

                SelectRange(_secondaryEditor, P, 1)
                Dim NewFont As Font
                Select Case iType
                    Case 0 'The font size has changed but nothing else
                        NewFont = _secondaryEditor.SelectionFont
                    Case 1 'The typeface has changed too
                        With _secondaryEditor.SelectionFont
                            Try 'Most probably a font issue doing this
                                NewFont = New Font(sNewFontTypeface, .Size, .Style)
                            Catch
                                Console.WriteLine("Error")
                                ' The character keeps its typeface.
                                NewFont = _secondaryEditor.SelectionFont
                                bFontFamilyFailed = True
                            End Try
                        End With
                    Case 2 'The size has changed
                        With _secondaryEditor.SelectionFont
                            NewFont = New Font(.FontFamily.Name, fNewFontSize, .Style)
                        End With
                End Select
                Dim cS As FontStyle = NewFont.Style
                If FontStyle = FontStyle.Bold Then
                    If _secondaryEditor.SelectionFont.Bold = True Then
                        cS = cS And Not FontStyle.Bold
                    Else
                        cS = cS Or FontStyle.Bold
                    End If
                ElseIf FontStyle = FontStyle.Italic Then
                    If _secondaryEditor.SelectionFont.Italic = True Then
                        cS = cS And Not FontStyle.Italic
                    Else
                        cS = cS Or FontStyle.Italic
                    End If
                ElseIf FontStyle = FontStyle.Strikeout Then
                    If _secondaryEditor.SelectionFont.Strikeout = True Then
                        cS = cS And Not FontStyle.Strikeout
                    Else
                        cS = cS Or FontStyle.Strikeout
                    End If
                ElseIf FontStyle = FontStyle.Underline Then
                    If _secondaryEditor.SelectionFont.Underline = True Then
                        cS = cS And Not FontStyle.Underline
                    Else
                        cS = cS Or FontStyle.Underline
                    End If
                End If
                _secondaryEditor.SelectionFont = New Font(NewFont.FontFamily, NewFont.Size, cS)
                ' The UI is pumped and the progress bar moved at most once every five seconds, so
                ' progress shows in jumps on long selections.
                If DateDiffGet(AppBasic.strman.DateInterval.Second, prevTime, Now) > 5 Then
                    System.Windows.Forms.Application.DoEvents()
                    ProgressIndicator.Value = P
                    prevTime = Now
                End If

            Next
            _secondaryEditor.Select(0, GetTextLen(_secondaryEditor))
            Editor.SelectedRtf = _secondaryEditor.SelectedRtf
            ' This puts the original selection back after the write-back.
            SelectRange(Editor, iOldSelStart, iOldSelLength)
        End If
        Editor.Focus()
        ' Clears the scratch copy so the styled text is not kept between calls.
        _secondaryEditor.Rtf = ""
        ProgressIndicator.Value = 0
        _isApplyingFontStyle = False
        UpdateFormattingButtons(False, bFontFamilyFailed)

    End Sub

    Private Sub OnSpellingClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuToolsSpelling.Click
        AddDebugComment("frmPad.mnuToolsSpelling_Click")
        If Editor.Visible = True Then
            'Opens the spell checker
            Dim sStartDir As String                    'Directory of spelling dictionaries
            Dim sDictionaryFile As String              'Gets which dictionary to use from the settings
            Dim Frm As RTFStand.spellchecker

            sStartDir = Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location) & "\Spelling\" 'The directory of the spell check def file
            sDictionaryFile = AppBasic.apphealth.GetSetting("DictionaryFile", "", AppBasic.InitalXMLConfig.XmlConfigType.AppConfig, "", "") ' Gets which dictionary to use from the settings


            'CHECK TO SEE IF THE FILE ACTUALLY EXISTS
            If Not File.Exists(sStartDir & sDictionaryFile) Then
                MessageBox.Show(LangText.GetString("Pad_SpellingSetError"), AppCaption.GetCaption("IdeasPad"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If

            ' The dictionary is checked before the text length, so a missing dictionary is
            ' reported even when the editor is empty.
            If GetTextLen(Editor) = 0 Then Exit Sub

            Frm = New RTFStand.spellchecker

            With Frm
                .Owner = Me
                .TextBox = Editor                              'Sets the property textbox to the RTF Box
                .Caption = AppCaption.GetCaption("IdeasPad")            'Sets the modal forms Caption to that of the program
                .DictionaryFile = sStartDir & sDictionaryFile   'Passes over the location of the dictionary file to the form
                ' The per-user folder is created first, so the checker has a place to write the
                ' custom dictionary.
                If Not Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & Base.gProgName & "") Then
                    Directory.CreateDirectory(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & Base.gProgName)
                End If
                .CustomDictionaryFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & Base.gProgName & "\" & "customdictionary.dic"
                .WaitForMore = False
                ' The checker is shown modeless and then told to start. DoingCheck is set only
                ' after Show.
                .Show()
                .DoingCheck = True
            End With
        Else
            ' In the browser view the spell check runs on the page, which is why ShowBrowser and
            ' ShowRtf both keep the Spelling button enabled.
            RunSpellCheck(BrowserHost)
        End If

    End Sub

    ''' <summary>
    ''' The tag match ignores case. If no button has the tag, 0 is returned, so the caller acts on
    ''' the first button of the band.
    ''' </summary>
    Private Function FindToolbarButtonIndex(ByVal sID As String, ByVal tbBand As FontToolbarButton) As Integer
        FindToolbarButtonIndex = 0

        Dim I As Integer

        For I = 0 To ToolCoolbar.Bands(tbBand).Buttons.Count - 1
            If ToolCoolbar.Bands(tbBand).Buttons(I).Tag IsNot Nothing Then
                If CType(ToolCoolbar.Bands(tbBand).Buttons(I).Tag, String).ToUpper = sID.ToUpper Then
                    FindToolbarButtonIndex = I
                    Exit For
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Refresh the Menu on the Templates
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshTemplatesMenu()

        AddDebugComment("frmPad.RefreshTemplatesMenu")

        Dim InitXML As New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.LocalUserConfig, Base.lstrDBID, "")

        Dim boolItemsFound As Boolean = False
        Dim ClickEventHandlerT As EventHandler = AddressOf Me.OnTemplateMenuItemClick 'Set the handler

        'Clear all the items
        _menuTemplates.MenuItems.Clear()

        Dim allMenuItems() As MenuItem
        Dim indexAllMenus As Integer

        _menuTemplates.MenuItems.AddRange(New MenuItem() {_menuTemplatesSelect, _menuTemplatesOrganise, _menuTemplatesRapidEntry, _menuTemplateToRtf, _menuTemplateTextSize, _menuTemplatesSeparator})
        With InitXML
            Dim lngItemCount As Long = CLng(Val(.GetValue("ItemCount", "")))
            Dim lngNameKey As Integer
            ' The loop runs ItemCount + 1 times, reading keys Name0 to NameN. Keys with a blank
            ' name are skipped. A non-numeric ItemCount gives 0, so only Name0 is read.
            For lngNameKey = 0 To lngItemCount
                Dim strItemName As String = .GetValue("Name" & lngNameKey, "")
                Dim strImageListIndex As String = .GetValue("ImgIdx" & lngNameKey, "")
                If strItemName <> "" Then
                    boolItemsFound = True
                    ReDim Preserve allMenuItems(indexAllMenus)
                    allMenuItems(indexAllMenus) = New MenuItem()
                    AddHandler allMenuItems(indexAllMenus).Click, ClickEventHandlerT 'Apply the event handler to the item
                    Dim lngImageListIndex As Long
                    Try
                        lngImageListIndex = CLng(strImageListIndex)
                    Catch
                        ' An ImgIdx that is missing or not a number falls back to image 0 and does
                        ' not stop the menu from being built.
                        lngImageListIndex = 0
                    End Try
                    Dim intImageListIndex As Integer = GetImgIdx(CInt(lngImageListIndex))
                    ' Items are numbered by position among the names found, not by key, so "&1",
                    ' "&2" and so on have no gaps even when keys are missing. The ampersand makes
                    ' the number an access key.
                    allMenuItems(indexAllMenus) = New MenuItem("&" & indexAllMenus + 1 & " " & strItemName, ClickEventHandlerT, Shortcut.None)
                    _enhancedMenu.SetImageIndex(allMenuItems(indexAllMenus), intImageListIndex + 1000)
                    indexAllMenus = indexAllMenus + 1
                End If
            Next
        End With


        Dim MnuTemplateSep As MenuItem 'Separator bar

        'Add the menu items to the list
        If boolItemsFound = True Then _menuTemplates.MenuItems.AddRange(allMenuItems)

        'Make the Separator
        MnuTemplateSep = New MenuItem
        MnuTemplateSep.Text = "-"

        'Make the View Source item
        TemplateViewSource = New MenuItem
        TemplateViewSource.Text = LangText.GetString("Pad_mnuTemplateViewSource") 'Creates the Menu Template Options
        _enhancedMenu.SetImageIndex(TemplateViewSource, -1)


        'Add them into the main menu
        If boolItemsFound = True Then
            _enhancedMenu.SetImageIndex(MnuTemplateSep, -1)
            _menuTemplates.MenuItems.Add(MnuTemplateSep)
        End If
        _menuTemplates.MenuItems.Add(TemplateViewSource)


    End Sub

    Private Sub OnTemplateMenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        _clickedMenuItem = CType(sender, MenuItem)
        ' The menu text, including its "&N " prefix, is passed as the template name.
        ApplyTemplate(_clickedMenuItem.Text, "", "", False)
    End Sub

    Public Sub ApplyTemplate(ByVal sTemplateName As String, Optional ByVal sTemplateID As String = "", Optional ByVal sTemplateFile As String = "", Optional ByVal bProgramTemplate As Boolean = False)
        Dim ret As DialogResult = New DialogResult
        Dim TO_Dialog As New RTFStand.TemplateOption
        Dim bTopicSaved As Boolean
        With TO_Dialog
            .Caption = AppCaption.GetCaption("IdeasPad")
            .HelpFile = HelpLinks.GetIPHelpFileName()
            .HelpTopic = HelpLinks.GetIPHelpTopic(HelpLinks.HelpTopic.Create_Template)
            .Owner = Me
            ret = .ShowDialog
        End With
        If ret <> DialogResult.OK Then Exit Sub


        'Makes sure a template ID is given, if one wasn't passed in
        If sTemplateID = "" Then
            GetSelectedTemplate(sTemplateName, sTemplateID, sTemplateFile, bProgramTemplate)
        End If

        Dim bShowTemplate As Boolean = True

        ' _pendingFieldData holds HTML text that LoadPendingHtml writes into the next page that
        ' finishes loading. It is emptied here so text left from an earlier call cannot be written
        ' into this template's page.
        _pendingFieldData = ""

        AddDebugComment("frmPad.ProcessTemplateSelection" & TO_Dialog.Choice)
        Select Case TO_Dialog.Choice
            Case "ROOT"
                If Not AddNewRootBranch(sTemplateID) Then bShowTemplate = False
            Case "SUB"
                If Not AddBranch(sTemplateID) Then bShowTemplate = False
            Case "OVERWRITE", "MERGE"
                If _selectedTopicCode <> "" Then
                    Dim conn As New ADODB.ConnectionClass
                    Dim rs As New ADODB.RecordsetClass

                    conn = New ADODB.ConnectionClass
                    conn.Open(Base.gstrConnectionString, "", "", -1)
                    '** TEMPLATE OVERWRITE/MERGE ON SPECIFIC TOPIC ***
                    If TO_Dialog.Choice = "MERGE" Then
                        ' Current edits are saved before the template ID changes, so a merge keeps
                        ' them. Overwrite does not save and replaces Detail with fixed starting
                        ' content.
                        SaveCurrentRtf()
                        _lockingFlag = HelpLinks.GetLockingText(HelpLinks.GetTopicCodeText(_selectedTopicCode))
                        ExecuteParameterized(conn, "Update TopicDetail set TemplateID=?, LockingFlag=?, ByteLen = -1, Options = 'Default' where TopicCode = ?;", _
                                             sTemplateID, _lockingFlag, HelpLinks.GetTopicCodeText(_selectedTopicCode))
                        conn.Close()
                        ' ReadTemplateDetail runs after the connection is closed and can set
                        ' _pendingFieldData. That value is written into the page when the browser
                        ' finishes loading.
                        _lockingFlag = HelpLinks.ReadTemplateDetail(HelpLinks.GetTopicCodeText(_selectedTopicCode), Editor, BrowserHost, Me, sTemplateFile, bTopicSaved, _pendingFieldData, -1)
                        _isDirty = False
                    Else
                        _lockingFlag = HelpLinks.GetLockingText(HelpLinks.GetTopicCodeText(_selectedTopicCode))
                        ExecuteParameterized(conn, "Update TopicDetail set TemplateID=?, Detail = '<emaNtcatnoC></emaNtcatnoC>', LockingFlag =?, ByteLen = -1, Options = 'Default' where TopicCode = ?;", _
                                             sTemplateID, _lockingFlag, HelpLinks.GetTopicCodeText(_selectedTopicCode))
                        conn.Close()
                    End If
                Else
                    'no topic is selected
                    bShowTemplate = False
                End If
            Case "RAPID"
                DoRapidEntry(sTemplateID)
                bShowTemplate = False
            Case Else
                bShowTemplate = False
        End Select
        ' Only ROOT, SUB, OVERWRITE and MERGE that succeed switch to the browser. RAPID, a
        ' cancelled choice, or no selected topic leave the current view as it is.
        If bShowTemplate = True Then
            ShowBrowser()
            AppShutdown.ShowHTMLinBrowser(sTemplateFile, BrowserHost, bProgramTemplate)
            _viewMode = PadLayout.Normal
        End If
    End Sub

    Private Shared Sub ExecuteParameterized(ByVal conn As ADODB.Connection, ByVal sql As String, ByVal ParamArray values() As String)
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandText = sql
        For Each value As String In values
            Dim sText As String = If(value, "")
            ' Values bind to the ? marks in order, so the arguments must follow the SQL. Nothing
            ' becomes an empty string. ADO does not accept a zero size for a variable-length
            ' parameter, so an empty value gets size 1.
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, sText.Length), sText))
        Next
        cmd.Execute()
    End Sub

    Private Sub OnTemplatesSelectClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuTemplatesSelect.Click
        AddDebugComment("frmPad.mnuTemplatesSelect_Click")
        Dim F As New TemplateSelection
        F.Owner = Me
        F.ShowDialog()
        System.Windows.Forms.Application.DoEvents()
        With F
            If .DialogResult = DialogResult.OK Then
                ' The menu is rebuilt before the template is applied, so a template made in the
                ' dialog shows up in the menu at once.
                TemplateFuncs.AddToTemplateLists(.TempName, .TempTitle, .TemplateID)
                RefreshTemplatesMenu()
                Dim bSystem As Boolean = False
                Dim sName As String = .TempTitle
                ' A "SYSTEM:" prefix is removed from the title shown and makes bSystem True.
                If InStrGet(F.TempTitle, "SYSTEM:") > 0 Then
                    sName = Replace(sName, "SYSTEM:", "")
                    bSystem = True
                End If
                ApplyTemplate(.TempName, .TemplateID, sName, bSystem)
            End If
        End With
    End Sub

    Private Sub ShowContactTestPage()
        Me.SuspendLayout()

        Dim sCaption As String
        Dim aResources() As IPTemplates._main.resources = Nothing
        Dim oTemplates As New IPTemplates._main
        oTemplates.HTMLForms(aResources)
        BrowserHost.Visible = True
        StatusBarControl.SendToBack()

        AppShutdown.ShowHTMLinBrowser("contact.html", BrowserHost, True)

        sCaption = "<emaNtcatnoC>Test</emaNtcatnoC><1sserddAtcatnoC>Test</1sserddAtcatnoC>" & _
        "<2sserddAtcatnoC>Test</2sserddAtcatnoC><3sserddAtcatnoC>Test</3sserddAtcatnoC>" & _
        "<4sserddAtcatnoC>Test</4sserddAtcatnoC><5sserddAtcatnoC>Test</5sserddAtcatnoC>" & _
        "<edoCtsoPtcatnoC>Test</edoCtsoPtcatnoC><enohpeleTyaDtcatnoC>Test</enohpeleTyaDtcatnoC>" & _
        "<enohpeleTevEtcatnoC>Test</enohpeleTevEtcatnoC><raeYyadhtriBtcatnoC>Test</raeYyadhtriBtcatnoC>" & _
        "<htnoMyadhtriBtcatnoC>January</htnoMyadhtriBtcatnoC><yaDyadhtriBtcatnoC>01</yaDyadhtriBtcatnoC>" & _
        "<setoNtcatnoC>Test</setoNtcatnoC>"

        ' The page must finish loading before its fields are filled with the sample values.
        WinOnly.WinOnly.WaitForBrowser(BrowserHost)
        HelpLinks.ReplaceHTML(sCaption, BrowserHost)

        Editor.BringToFront()
        Me.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Fills the loaded page with the pending HTML text
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub LoadPendingHtml(ByVal sender As Object, ByVal e As Object) Handles BrowserHost.DocumentComplete
        ' The pending text is used once; it is emptied after use so later page loads, such as
        ' refreshes, do not apply it again. _lastFieldData keeps a copy.
        If _pendingFieldData <> "" Then
            HelpLinks.ReplaceHTML(_pendingFieldData, BrowserHost)
            _lastFieldData = _pendingFieldData
            _pendingFieldData = ""  'Safe to set this to nothing as it performs a control
        End If
    End Sub

    Private Sub OnTemplateToRtfClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuTemplateToRtf.Click
        AddDebugComment("frmPad.mnuTemplateToRTF_Click")
        Dim R As DialogResult
        R = MessageBox.Show(LangText.GetString("Pad_TempToRTFWarn").Replace("[CR2]", System.Environment.NewLine & System.Environment.NewLine), AppCaption.GetCaption("IdeasPad"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) 'Are you sure you want to convert this template to a free floating RTF document: This cannot be undone.
        ' Anything but Yes leaves the topic unchanged. When confirmed, the template ID and detail
        ' are cleared in the database and the editor is emptied, so the HTML content is not kept.
        If R <> DialogResult.Yes Then Exit Sub

        Dim conn As New ADODB.ConnectionClass
        Dim rs As New ADODB.RecordsetClass

        conn = New ADODB.ConnectionClass
        conn.Open(Base.gstrConnectionString, "", "", -1)

        ' A node must be selected in the tree; the topic code comes from its Tag.
        _lockingFlag = HelpLinks.GetLockingText(HelpLinks.GetTopicCodeText(CStr(TreeView1.SelectedNode.Tag)))

        ExecuteParameterized(conn, "Update TopicDetail set TemplateID=' ', Detail = ' ', LockingFlag=?, ByteLen = -1, Options='Default' where TopicCode = ?;", _
                             _lockingFlag, HelpLinks.GetTopicCodeText(CStr(TreeView1.SelectedNode.Tag)))
        conn.Close()

        Editor.Rtf = ""
        ShowRtf()
    End Sub


#Region " Shows/Hides the script browser and rtf box "

    Private Sub UpdateTemplatesMenuEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuTemplates.Popup
        If Editor.Visible = True Then
            _menuTemplateToRtf.Enabled = False
            TemplateViewSource.Enabled = False
            _menuTemplateTextSize.Enabled = False
            _menuTemplateTextSizeLarger.Enabled = False
            _menuTemplateTextSizeSmaller.Enabled = False
        Else
            _menuTemplateToRtf.Enabled = True
            ' In the browser view, converting to RTF is offered only for a topic's page (not the
            ' startup page or help) and when the first topic record has a value. _topicRecords must
            ' hold at least one element when the menu opens.
            If _topicRecords(0).Value = "" OrElse _viewMode <> PadLayout.PAD Then _menuTemplateToRtf.Enabled = False
            TemplateViewSource.Enabled = True
            _menuTemplateTextSize.Enabled = True
            _menuTemplateTextSizeLarger.Enabled = True
            _menuTemplateTextSizeSmaller.Enabled = True
        End If
    End Sub

    Friend Sub ShowBrowser()
        AddDebugComment("frmPad.ShowBrowser")
        Me.SuspendLayout()
        ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Spelling", FontToolbarButton.Standard)).Enabled = True
        SetToolbarEnabled(False)
        ' The flag is raised only while the editor's visibility changes.
        _isHidingEditor = True
        Editor.Visible = False
        _isHidingEditor = False
        BrowserHost.BringToFront()
        BrowserHost.Visible = True
        BrowserHost.Location = BrowserHost.Location
        StatusBarControl.SendToBack()
        Me.ResumeLayout()

    End Sub

    Friend Sub ShowRtf()
        AddDebugComment("frmPad.ShowRTF")
        Me.SuspendLayout()
        ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Spelling", FontToolbarButton.Standard)).Enabled = True
        SetToolbarEnabled(True)
        ' The flag is raised only while the browser's visibility changes.
        _isHidingBrowser = True
        BrowserHost.Visible = False
        _isHidingBrowser = False
        Editor.BringToFront()
        Editor.Visible = True
        StatusBarControl.SendToBack()
        Me.ResumeLayout()
    End Sub

    Public Sub SetToolbarEnabled(ByVal bEnabled As Boolean)
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Style", FontToolbarButton.Font)).Enabled = bEnabled
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Align Right", FontToolbarButton.Font)).Enabled = bEnabled
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Align Centre", FontToolbarButton.Font)).Enabled = bEnabled
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Align Left", FontToolbarButton.Font)).Enabled = bEnabled
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Bold", FontToolbarButton.Font)).Enabled = bEnabled
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Italics", FontToolbarButton.Font)).Enabled = bEnabled
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Underlined", FontToolbarButton.Font)).Enabled = bEnabled
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Colour", FontToolbarButton.Font)).Enabled = bEnabled
        ToolCoolbar.Bands(0).Buttons(FindToolbarButtonIndex("Insert Graphic", FontToolbarButton.Standard)).Enabled = bEnabled
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Bullets", FontToolbarButton.Font)).Enabled = bEnabled
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Highlight", FontToolbarButton.Font)).Enabled = bEnabled
        ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Word Wrap", FontToolbarButton.Font)).Enabled = bEnabled
        FontFamilyComboBox.Enabled = bEnabled
        FontSizeComboBox.Enabled = bEnabled
        UpdateFormattingButtons(bEnabled, False)
    End Sub

#End Region

End Class
