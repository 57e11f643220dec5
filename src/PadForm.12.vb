Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports AppBasic
Imports AppBasic.apphealth
Imports AppBasic.strman
Imports AppBasic.UpdateFuncs
Imports AppBasic.files2
Imports MCLCore.stringextra
Imports WinOnly
Imports ProbHand.BugFuncs
Imports RTFStand.RTFConvert
Imports MCLCore.EmailFuncs
Imports MCLCore.strxml
Imports IPIconsPack.PictureResource
Imports IPIconsPack.imageres
Imports System.IO
Imports System.Web
Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

    '===================================================================================================
    Private Sub SetMenusText()
        '---------------------------------------------------------------------------------------------------
        AddDebugComment("frmPad.SetMenusText")

        'Text box context menu
        ClickMenuItem12.Text = LangText.GetString("Pad_mnuRTFUndo")
        ' Image indices point into the ToolbarMenu image list. Items that share an index share an
        ' icon, such as 6 for both Undo items.
        ToolbarMenu.SetImageIndex(ClickMenuItem12, 6)
        ' A caption of "-" makes the item a separator line.
        PlainMenuItem05.Text = "-"
        ClickMenuItem13.Text = LangText.GetString("Pad_mnuRTFCut")
        ToolbarMenu.SetImageIndex(ClickMenuItem13, 3)
        ClickMenuItem14.Text = LangText.GetString("Pad_mnuRTFCopy")
        ToolbarMenu.SetImageIndex(ClickMenuItem14, 4)
        ClickMenuItem15.Text = LangText.GetString("Pad_mnuRTFPaste")
        ToolbarMenu.SetImageIndex(ClickMenuItem15, 5)
        ClickMenuItem17.Text = LangText.GetString("Pad_mnuRTFDelete")
        PlainMenuItem06.Text = "-"
        ClickMenuItem28.Text = LangText.GetString("Pad_mnuRTFFont")
        ToolbarMenu.SetImageIndex(ClickMenuItem28, 11)
        ItalicMenuItem.Text = LangText.GetString("Pad_mnuRTFBullets")
        ToolbarMenu.SetImageIndex(ItalicMenuItem, 21)
        FindMenuItem.Text = LangText.GetString("Pad_mnuRTFImportRTF")
        BoldMenuItem.Text = LangText.GetString("Pad_mnuRTFInsertGrpahics")
        ToolbarMenu.SetImageIndex(BoldMenuItem, 20)
        ClickMenuItem16.Text = LangText.GetString("Pad_mnuRTFSelectAll")

        'tree view contect
        AddItemMenu.Text = LangText.GetString("Pad_mnuItemAdd")
        HelpMenu.Text = LangText.GetString("Pad_mnuItemTemplate")
        ClickMenuItem01.Text = LangText.GetString("Pad_mnuItemRename")
        ClickMenuItem11.Text = LangText.GetString("Pad_mnuItemDelete")
        ClickMenuItem37.Text = LangText.GetString("Pad_mnuItemDeleteBranches")
        AlignLeftMenuItem.Text = LangText.GetString("Pad_mnuItemMoveToRoot")
        GoToLineMenuItem.Text = LangText.GetString("Pad_TlbrExtraTipMoveBranchUp")
        ToolbarMenu.SetImageIndex(GoToLineMenuItem, 22)
        ReplaceMenuItem.Text = LangText.GetString("Pad_TlbrExtraTipMoveBranchDown")
        ToolbarMenu.SetImageIndex(ReplaceMenuItem, 23)
        InsertDateMenuItem.Text = LangText.GetString("Pad_TlbrExtraTipMoveBranchTop")
        ToolbarMenu.SetImageIndex(InsertDateMenuItem, 24)
        DocumentStatsMenuItem.Text = LangText.GetString("Pad_TlbrExtraTipMoveBranchBottom")
        ToolbarMenu.SetImageIndex(DocumentStatsMenuItem, 25)
        PlainMenuItem14.Text = "-"
        PrintMenuItem.Text = LangText.GetString("Pad_mnuItemAddBookmark")
        ExportMenuItem.Text = LangText.GetString("Pad_mnuItemSetAsStartup")
        ViewSeparatorMenuItem.Text = "-"
        ClickMenuItem33.Text = LangText.GetString("Pad_mnuItemProperties")
        ToolbarMenu.SetImageIndex(ClickMenuItem33, 14)

        'Main menus
        'file menue
        PopupMenuItem01.Text = LangText.GetString("Pad_mnuFile")
        ClickMenuItem19.Text = LangText.GetString("Pad_mnuFileNewRoot")
        ToolbarMenu.SetImageIndex(ClickMenuItem19, 1)
        ClickMenuItem27.Text = LangText.GetString("Pad_mnuFileNewBranch")
        ToolbarMenu.SetImageIndex(ClickMenuItem27, 2)
        PlainMenuItem07.Text = "-"
        CutSeparator.Text = LangText.GetString("Pad_mnuFileImport")
        SaveMenuItem.Text = StandTextResources.GetString("StandText_RTFCaption")
        FileImportTxt.Text = StandTextResources.GetString("StandText_TXTCaption")
        PasteMenuItem.Text = LangText.GetString("Pad_mnuFileImportWizard")
        CopySeparator.Text = LangText.GetString("Pad_mnuFileExport")
        DeleteMenuItem.Text = LangText.GetString("Pad_mnuFileExportTempData")
        ' Ampersands are stripped first, then "*.txt" becomes "*.x&ml", so "m" is the access key.
        ' "Export &Temp Data (*.txt)" becomes "Export Temp Data (*.x&ml)". If a translation lacks
        ' "*.txt", only the ampersands are removed.
        FileExportTempDataXml.Text = LangText.GetString("Pad_mnuFileExportTempData").Replace("&", "").Replace("*.txt", "*.x&ml")
        ' The leading space in " (*.txt)" must match the resource text exactly, or the RTF label
        ' is not added.
        FileExportTempRtfData.Text = LangText.GetString("Pad_mnuFileExportTempData").Replace("&", "").Replace(" (*.txt)", " / RTF (*.x&ml)")
        PreferencesMenuItem.Text = StandTextResources.GetString("StandText_RTFCaption")
        FileExportTxt.Text = StandTextResources.GetString("StandText_TXTCaption")
        SelectAllMenuItem.Text = LangText.GetString("Pad_mnuFileExportWizard")
        EditSeparatorMenuItem.Text = "-"
        ClickMenuItem38.Text = LangText.GetString("Pad_mnuFilePageSetup")
        ClickMenuItem29.Text = LangText.GetString("Pad_mnuFilePrint")
        ToolbarMenu.SetImageIndex(ClickMenuItem29, 0)
        ClickMenuItem02.Text = LangText.GetString("Pad_mnuFileSelectivePrint")
        PlainMenuItem01.Text = "-"
        ClickMenuItem03.Text = LangText.GetString("Pad_mnuFileExit")

        'Edit
        SelectMenuItem01.Text = LangText.GetString("Pad_mnuEdit")
        ClickMenuItem10.Text = LangText.GetString("Pad_mnuEditUndo")
        ToolbarMenu.SetImageIndex(ClickMenuItem10, 6)
        ClickMenuItem09.Text = LangText.GetString("Pad_mnuEditRedo")
        ToolbarMenu.SetImageIndex(ClickMenuItem09, 7)
        PlainMenuItem04.Text = "-"
        ClickMenuItem04.Text = LangText.GetString("Pad_mnuEditCut")
        ToolbarMenu.SetImageIndex(ClickMenuItem04, 3)
        ClickMenuItem05.Text = LangText.GetString("Pad_mnuEditCopy")
        ToolbarMenu.SetImageIndex(ClickMenuItem05, 4)
        ClickMenuItem06.Text = LangText.GetString("Pad_mnuEditPaste")
        ToolbarMenu.SetImageIndex(ClickMenuItem06, 5)
        PlainMenuItem03.Text = "-"
        ClickMenuItem08.Text = LangText.GetString("Pad_mnuEditSelectAll")
        PlainMenuItem17.Text = "-"
        ClickMenuItem42.Text = LangText.GetString("Pad_mnuEditFindReplace")
        FontMenuItem.Text = LangText.GetString("Pad_mnuEditFindTopic")
        RedoMenuItem.Text = LangText.GetString("Pad_mnuEditFindTemplateTopic")
        ' The control names do not follow the captions. The resource key alone decides what each
        ' item shows.
        StrikethroughMenuItem.Text = LangText.GetString("Pad_mnuRTFDelete")

        'View Menu
        TemplatesMenu.Text = LangText.GetString("Pad_mnuView")
        TemplatesSeparator.Text = LangText.GetString("Pad_mnuViewToolbars")
        InsertImageMenuItem.Text = LangText.GetString("Pad_mnuViewToolbar1")
        InsertTableMenuItem.Text = LangText.GetString("Pad_mnuViewToolbar2")
        InsertLinkMenuItem.Text = LangText.GetString("Pad_mnuViewToolbar3")
        InsertHorizontalRuleMenuItem.Text = LangText.GetString("Pad_mnuViewToolbar4")
        SpellCheckMenuItem.Text = LangText.GetString("mnuViewToolbarReset")
        CloseMenuItem.Text = LangText.GetString("Pad_mnuViewWordWrap")
        ToolbarMenu.SetImageIndex(CloseMenuItem, 13)
        ViewAlwaysOnTop.Text = LangText.GetString("Pad_mnuViewAlwaysOnTop")

        'Insert Menu
        ReopenMenu.Text = LangText.GetString("Pad_mnuInsert")
        InsertDateTime.Text = LangText.GetString("Pad_mnuInsertDateTime")
        InsertSymbol.Text = LangText.GetString("Pad_mnuInsertSymbol")
        InsertBullets.Text = LangText.GetString("Pad_mnuInsertBullets")
        ToolbarMenu.SetImageIndex(InsertBullets, 21)
        InsertGraphics.Text = LangText.GetString("Pad_mnuInsertGraphics")
        ToolbarMenu.SetImageIndex(InsertGraphics, 20)
        InsertLinkToFile.Text = LangText.GetString("Pad_mnuInsertLinkToFile")
        InsertHyperlink.Text = LangText.GetString("Pad_mnuInsertHyperlink")
        InsertQuickLink.Text = LangText.GetString("Pad_mnuInsertQuickLink")

        'Format
        LayoutMenu.Text = LangText.GetString("Pad_mnuFormat")
        FormatFont.Text = LangText.GetString("Pad_mnuFormatFont")
        FormatBackground.Text = LangText.GetString("Pad_mnuFormatBackground")
        ToolbarMenu.SetImageIndex(FormatBackground, 26)
        FormatChangeCase.Text = LangText.GetString("Pad_mnuFormatChangeCase")
        FormatChangeCaseUpper.Text = LangText.GetString("Pad_mnuFormatChangeCaseUpper")
        FormatChangeCaseLower.Text = LangText.GetString("Pad_mnuFormatChangeCaseLower")
        FormatChangeCaseProper.Text = LangText.GetString("Pad_mnuFormatChangeCaseProper")
        FormatChangeCaseToggle.Text = LangText.GetString("Pad_mnuFormatChangeCaseToggle")

        'Bookmarks Menu
        PlainMenuItem18.Text = LangText.GetString("Pad_mnuBookmarks")

        'Templates
        FileMenu.Text = LangText.GetString("Pad_mnuTemplates")
        AboutMenuItem.Text = LangText.GetString("Pad_mnuTemplatesSelect")
        FontSizeMenuItem.Text = LangText.GetString("Pad_mnuTemplatesOrganise")
        ReadOnlyMenuItem.Text = LangText.GetString("Pad_mnuTemplatesRapidEntry")
        ToolbarMenu.SetImageIndex(ReadOnlyMenuItem, 15)
        UndoMenuItem.Text = LangText.GetString("Pad_mnuTemplateToRTF")
        ToggleSeparator.Text = LangText.GetString("Pad_mnuTemplateTextSize")
        ZoomInMenuItem.Text = LangText.GetString("Pad_mnuTemplateTextSizeLarger")
        ZoomOutMenuItem.Text = LangText.GetString("Pad_mnuTemplateTextSizeSmaller")
        ToolsSeparator.Text = "-"

        'Tools menu
        PlainMenuItem11.Text = LangText.GetString("Pad_mnuTools")
        WordWrapMenuItem.Text = LangText.GetString("Pad_mnuToolsSpelling")
        ToolbarMenu.SetImageIndex(WordWrapMenuItem, 12)
        RecentFilesSeparator.Text = "-"
        ClickMenuItem34.Text = LangText.GetString("Pad_mnuToolsRefresh")
        ClickMenuItem40.Text = LangText.GetString("Pad_mnuToolsExpandAll")
        ToolbarMenu.SetImageIndex(ClickMenuItem40, 27)
        ClickMenuItem41.Text = LangText.GetString("Pad_mnuToolsCollapseAll")
        ToolbarMenu.SetImageIndex(ClickMenuItem41, 28)
        PlainMenuItem15.Text = "-"
        ClickMenuItem26.Text = LangText.GetString("Pad_mnuToolsOptions")

        'Help menu
        PlainMenuItem02.Text = LangText.GetString("Pad_mnuHelp")
        ImportMenuItem.Text = LangText.GetString("Pad_mnuHelpTopics")
        ClickMenuItem20.Text = LangText.GetString("Pad_mnuHelpGettingStarted")
        PlainMenuItem08.Text = "-"
        ClickMenuItem21.Text = LangText.GetString("Pad_mnuHelpStartup")
        ClickMenuItem24.Text = LangText.GetString("Pad_mnuHelpCFU")
        ClickMenuItem23.Text = LangText.GetString("Pad_mnuHelpSupport")
        PlainMenuItem10.Text = "-"
        ' "[Program]" in the resource text is replaced with the program name. The same applies to
        ' the install-pack caption.
        ClickMenuItem18.Text = LangText.GetString("Pad_mnuHelpBuy").Replace("[Program]", Base.gProgName)
        ClickMenuItem25.Text = LangText.GetString("Pad_mnuHelpTipDay")
        LineNumbersMenuItem.Text = LangText.GetString("Pad_mnuHelpSubscribe")
        StatusBarMenuItem.Text = LangText.GetString("Pad_mnuHelpEnterCode")
        PlainMenuItem09.Text = "-"
        ClickMenuItem22.Text = LangText.GetString("Pad_mnuHelpLicense")
        ClickMenuItem07.Text = LangText.GetString("Pad_mnuHelpAbout")

        'Bookmarks
        ClickMenuItem43.Text = LangText.GetString("Pad_mnuBookmarksAdd")
        NewPageMenuItem.Text = LangText.GetString("Pad_mnuBookmarksRemove")
        FileSeparatorMenuItem.Text = "-"

        'New item
        ClickMenuItem30.Text = LangText.GetString("Pad_ctmNDCopyHere")
        ClickMenuItem31.Text = LangText.GetString("Pad_ctmNDMoveHere")
        ClickMenuItem32.Text = LangText.GetString("Pad_ctmNDLinkHere")
        PlainMenuItem16.Text = "-"
        ClickMenuItem35.Text = LangText.GetString("Pad_ctmNDCopyBranchHere")
        ClickMenuItem39.Text = LangText.GetString("Pad_ctmNDMoveBranchHere")
        ClickMenuItem36.Text = LangText.GetString("Pad_ctmNDLinkBranchHere")
        PlainMenuItem12.Text = "-"
        PlainMenuItem13.Text = LangText.GetString("Pad_ctmNDCancel")

        'Context menus
        TimeDateMenuItem.Text = LangText.GetString("Pad_ContextMenuHTMLView")
        ZoomMenuItem.Text = LangText.GetString("Pad_ContextMenuHTMLPrint")

        UnderlineMenuItem.Text = LangText.GetString("Pad_mnuHelpInstallPack").Replace("[Program]", Base.gProgName)

    End Sub

    Private Sub InstallPackClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles UnderlineMenuItem.Click

        Dim LangText As System.Resources.ResourceManager

        AddDebugComment("frmPad.mnuHelpInstallPack_Click")
        System.Windows.Forms.Application.DoEvents()
        ' If another instance is running, the install stops without a message.
        If hasMultipleInstances(Base.gProgName) = True Then
            Exit Sub
        End If
        System.Windows.Forms.Application.DoEvents()

        Dim lpFileName As String
        Dim datMyDate As Date
        Dim objOFD As New System.Windows.Forms.OpenFileDialog
        With objOFD
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Fenbeno Consultancy Ltd AddOn (*.mcla;*.zip)|*.mcla;*.zip"
            If .ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            lpFileName = .FileName
        End With
        Busy(Me, True)
        datMyDate = Date.Now()
        ' The temp folder sits beside the entry executable and is named down to the second. Two
        ' installs started within the same second share one folder.
        gstrCFUTempDir = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly.Location.ToString) & "\Temp-" & datMyDate.ToString("dddd-dd-MMM-yyyy-HH-mm-ss")
        ' This local LangText hides the form field, so both install messages come from the
        ' AppBasic resources, not the Pad captions.
        LangText = New System.Resources.ResourceManager("AppBasic.AppBasic", System.Reflection.Assembly.Load("AppBasic"))
        Try
            System.IO.Directory.CreateDirectory(gstrCFUTempDir & "\unzip")
            ' Any failure from here on, such as a bad zip or a missing addon.dat, ends in the same
            ' "incompatible" message.
            Unzip(lpFileName, gstrCFUTempDir & "\unzip\")
            Dim lcXMLConfig As New InitalXMLConfig(InitalXMLConfig.XmlConfigType.Open, "", gstrCFUTempDir & "\unzip\addon.dat")
            With lcXMLConfig
                ' An add-on whose addon.dat lacks AppVersion, or names an incompatible one, has
                ' its whole temp folder removed. The blank exception sends it to the shared
                ' handler below.
                If Not (IsCompatible(.GetValue("AppVersion", ""))) Then
                    System.IO.Directory.Delete(gstrCFUTempDir, True)
                    Throw New System.Exception(" ")
                End If
            End With
            ' Only addon.dat is removed afterwards. The unpacked files stay in the temp folder and
            ' the program must restart.
            gbooNeedToRestartProgAfterCFU = True
            Try
                System.IO.File.Delete(gstrCFUTempDir & "\unzip\addon.dat")
            Catch
            End Try
            ' The busy cursor is cleared before the message box so it does not show a wait cursor.
            Busy(Me, False)
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.MessageBox.Show(LangText.GetString("CFU_ProgRestart"), ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Me.Close()
            Try
                Me.Close()
            Catch
            End Try
        Catch excEx As Exception
            Busy(Me, False)
            System.Windows.Forms.MessageBox.Show(LangText.GetString("CFU_DownloadIncompatible"), ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            Try
                ' A broken pack leaves the temp folder behind, so the whole folder is removed. After
                ' an incompatible pack, the folder is already gone, so this delete fails and the
                ' failure is ignored.
                System.IO.Directory.Delete(gstrCFUTempDir, True)
            Catch
            End Try
        End Try
    End Sub

    Public Function GetShortName(ByVal FileName As String) As String
        Dim lc As InitalXMLConfig
        Dim tmpVl As String
        Dim strC As Integer = 3
        Dim intC As Integer

        ' Trial builds check keys 0 to 3 (four entries), and other builds check 0 to 19 (twenty
        ' entries).
        If InStrGet(ProductVersion.ToUpper(), "TRIAL") = False Then strC = 19

        lc = New InitalXMLConfig(InitalXMLConfig.XmlConfigType.Open, "", "")
        With lc
            For intC = 0 To strC
                tmpVl = .GetValue("FileName" & intC, "")
                ' The first exact match wins. With no match the function returns Nothing, and a
                ' match with no ShortName returns "".
                If tmpVl = FileName Then
                    GetShortName = .GetValue("ShortName" & intC, "")
                    Exit Function
                End If
            Next
        End With
    End Function

    '===================================================================================================
    Private Sub OnEditorDragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        '---------------------------------------------------------------------------------------------------
        RTBFuncs.SetWordWrap(Editor, _documentWordWrap)

        AddDebugComment("frmPad.RichTextBox1_DragEnter")
        ' While _isDragging is set, the drop effect is left unchanged.
        If _isDragging = True Then Exit Sub
        If e.Data.GetDataPresent(DataFormats.Text) Or e.Data.GetDataPresent(DataFormats.Rtf) Then
            ' Only Copy is offered even for a move inside the editor, because the drop handler
            ' removes the source text itself.
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    '===================================================================================================
    Private Sub OnEditorDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        '---------------------------------------------------------------------------------------------------
        AddDebugComment("frmPad.RichTextBox1_DragDrop")
        Busy(Me, True)
        Dim lngInsertionPoint As Integer = Editor.SelectionStart
        If Not _isDragging = True Then
            ' A non-empty _draggedRtf means the drag began in this editor from OnEditorMouseDown.
            ' The text is then moved by pasting it here and clearing the source, instead of being
            ' inserted as outside data.
            If _draggedRtf <> "" Then
                ' Dropping inside the range that was dragged cancels the move. All drag state is
                ' reset so the next right-button drag records a fresh source.
                If _dragStartPosition >= Editor.SelectionStart And _dragStartPosition <= Editor.SelectionStart + Editor.SelectionLength Then
                    _dragStartPosition = 0
                    Editor.SelectionLength = 0
                    _draggedRtf = ""
                    _dragSourceStart = 0
                    _dragSourceLength = 0
                    Busy(Me, False)
                    Exit Sub
                End If
                Editor.SelectedRtf = _draggedRtf

                ' The selection left by the paste is kept so the caret can go back there once the
                ' source text has been cleared.
                _savedSelectionStart = Editor.SelectionStart
                _savedSelectionLength = Editor.SelectionLength
                ' A drop before the source shifts the source right by the inserted length, which
                ' is the source length. For example, source 10..14 (length 5) dropped at 3 now
                ' sits at 15, so 10 + 5 = 15. A drop after the source leaves its start unchanged.
                If lngInsertionPoint <= _dragSourceStart Then
                    Editor.SelectionStart = _dragSourceStart + _dragSourceLength
                Else
                    Editor.SelectionStart = _dragSourceStart
                End If
                Editor.SelectionLength = _dragSourceLength

                Editor.SelectedText = ""
                Editor.SelectionStart = _savedSelectionStart
                Editor.SelectionLength = _savedSelectionLength
                _draggedRtf = ""
                _dragSourceStart = 0
                _dragSourceLength = 0
            Else
                ' Outside data is inserted only when nothing is selected. Otherwise the drop
                ' inserts nothing.
                If Editor.SelectionLength = 0 Then
                    Dim objBMP As System.Drawing.Bitmap
                    Dim pstrDragDataType As String = GetDataObjectKind(e.Data)
                    Select Case pstrDragDataType
                        Case "BITMAP"
                            objBMP = e.Data.GetData(System.Windows.Forms.DataFormats.Bitmap)
                            Editor.InsertImage(objBMP, ProgressIndicator)
                        Case "HTML"
                            ' HTML data is inserted as its plain-text form, so markup is not kept.
                            Editor.SelectedText = e.Data.GetData(DataFormats.Text, True)
                        Case "RTF"
                            Editor.SelectedRtf = e.Data.GetData(DataFormats.Rtf).ToString
                        ' An empty result from GetDataObjectKind also ends up here, as plain text.
                        Case Else
                            'Not sure what the data is, so add first option as text only:
                            Editor.SelectedText = e.Data.GetData(DataFormats.Text, True)
                    End Select
                    Editor.Focus()
                End If
            End If
        End If
        Busy(Me, False)
    End Sub

    '===================================================================================================
    Private Function GetDataObjectKind(ByVal e As System.Windows.Forms.IDataObject) As String
        '---------------------------------------------------------------------------------------------------

        Dim intFmtIndex As Integer
        ' False leaves out formats the data could only be converted to, so only the native formats
        ' are checked.
        Dim fmtPossibleTypes As String() = e.GetFormats(False)
        Dim strType As String

        ' The first listed format that names any of the three kinds wins. The order comes from the
        ' data object, not from a priority among BITMAP, HTML and RTF. With no match the result is
        ' Nothing.
        For intFmtIndex = 0 To fmtPossibleTypes.Length - 1
            If InStrGet(fmtPossibleTypes(intFmtIndex).ToUpper, "BITMAP") <> False Then
                strType = "BITMAP"
                Exit For
            ElseIf InStrGet(fmtPossibleTypes(intFmtIndex).ToUpper, "HTML") <> False Then
                strType = "HTML"
                Exit For
            ElseIf InStrGet(fmtPossibleTypes(intFmtIndex).ToUpper, "RICH TEXT") <> False Then
                strType = "RTF"
                Exit For
            End If
        Next
        GetDataObjectKind = strType
    End Function

    '===================================================================================================
    Private Sub OnEditorMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Editor.MouseDown
        '---------------------------------------------------------------------------------------------------
        Dim intPos As Integer

        AddDebugComment("frmPad.RichTextBox1_MouseDown - Clicks=" & e.Clicks)
        ' A double click only sets the flag, and the single click that follows only clears it.
        ' Neither can start a drag or refresh the toolbar.
        If e.Clicks = 2 Then
            _isDoubleClick = True
            Exit Sub
        ElseIf e.Clicks = 1 And _isDoubleClick = True Then
            _isDoubleClick = False
            Exit Sub
        End If

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' With no selection, turning off AutoWordSelection lets a later right-button selection
            ' stop on single characters.
            If Editor.SelectionLength = 0 Then
                Editor.AutoWordSelection = False
            End If
        End If
        If Not _isDragging Then
            ' Only a right-button press inside a selection starts a drag. Left-button presses
            ' leave dragging to the control itself.
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                If Editor.SelectionLength <> 0 Then
                    intPos = RTBFuncs.GetTextPositionFromPoint(Editor, New Point(e.X, e.Y))
                    ' The press must fall strictly after SelectionStart and no further than its
                    ' end. A press exactly on the first selected character does not start a drag.
                    If Editor.SelectionStart < intPos AndAlso intPos <= Editor.SelectionStart + Editor.SelectionLength Then
                        Dim Data As System.Windows.Forms.DataObject
                        _draggedRtf = Editor.SelectedRtf
                        ' The source range is recorded only while _dragSourceLength is 0. Every
                        ' drop or cancel resets it to 0, so a repeat press keeps the first
                        ' recorded range.
                        If _dragSourceLength = 0 Then
                            _dragStartPosition = intPos
                            _dragSourceStart = Editor.SelectionStart
                            _dragSourceLength = Editor.SelectionLength
                        End If
                        Data = New System.Windows.Forms.DataObject(DataFormats.Rtf, _draggedRtf)
                        Editor.DoDragDrop(Data, DragDropEffects.Move Or DragDropEffects.Copy)
                    End If
                End If
            End If
        End If
        UpdateToolbarState()
    End Sub

    Private Sub OnRefreshRequested(ByVal sender As Object, ByVal e As System.EventArgs) Handles StrikethroughMenuItem.Click
        ' The menu item passes Nothing for both arguments, so ClearSelection must not use them.
        ClearSelection(Nothing, Nothing)
    End Sub

    Function IsFileOutOfDate(ByVal FileName As String, ByVal ApproxFileSize As Long) As Boolean

        'Test if file is different size to ApproxFileSize 
        'note file size always add two to the actual value!
        Dim strFileContents As StreamReader
        Dim booFileError As Boolean = False

        ' A missing file also counts as out of date.
        If System.IO.File.Exists(FileName) <> True Then
            booFileError = True
        Else
            ' An error opening the file is not caught here and reaches the caller.
            strFileContents = New StreamReader(FileName)
            ' For example, with ApproxFileSize 100 the file must be exactly 102 bytes, or it
            ' counts as out of date.
            If strFileContents.BaseStream.Length <> (ApproxFileSize + 2) Then booFileError = True
            strFileContents.Close()
        End If

        IsFileOutOfDate = booFileError
    End Function

    Private Sub ApplyWordWrap(ByVal sender As Object, ByVal e As System.EventArgs) Handles Editor.Enter
        ' The document word-wrap setting is applied again each time the editor gets focus.
        Editor.WordWrap = _documentWordWrap
    End Sub

    Public Sub SetBusyCursor(ByVal UseForm As System.Windows.Forms.Form, ByVal TurnOUtOrAon As Boolean)
        Dim cc As Cursor
        If TurnOUtOrAon = True Then
            cc = Cursors.WaitCursor
        Else
            cc = Cursors.Default
        End If
        UseForm.Cursor = cc
        Try
            ' The browser host gets the cursor only while it is visible. Any error from it is
            ' ignored so the form cursor is still set.
            If BrowserHost.Visible = True Then BrowserHost.Cursor = cc
        Catch
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        If keyData = Keys.Delete AndAlso Editor.Visible = True AndAlso Editor.Focused Then
            ' With no selection, the one character after the caret is selected and cleared. With a
            ' selection, clearing SelectedRtf removes the formatted text as a whole.
            If Editor.SelectionLength = 0 Then
                Editor.SelectionLength = 1
                Editor.SelectedText = ""
            Else
                Editor.SelectedRtf = ""
            End If
            ' Handled here, so the box does not delete a second time.
            Return True
        End If
        'Let the base form process the key (which will trigger 
        'the form's defined accelerators and all other key events)
        ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Function GetClipboardKind() As String
        '---------------------------------------------------------------------------------------------------

        Dim intFmtIndex As Integer
        Dim fmtPossibleTypes As String() = System.Windows.Forms.Clipboard.GetDataObject.GetFormats(False)

        ' Uses the same first-match rule as GetDataObjectKind. When no clipboard format matches,
        ' the function returns Nothing.
        For intFmtIndex = 0 To fmtPossibleTypes.Length - 1
            If InStrGet(fmtPossibleTypes(intFmtIndex).ToUpper, "BITMAP") <> False Then
                GetClipboardKind = "BITMAP"
                Exit For
            ElseIf InStrGet(fmtPossibleTypes(intFmtIndex).ToUpper, "HTML") <> False Then
                GetClipboardKind = "HTML"
                Exit For
            ElseIf InStrGet(fmtPossibleTypes(intFmtIndex).ToUpper, "RICH TEXT") <> False Then
                GetClipboardKind = "RTF"
                Exit For
            End If
        Next
    End Function

End Class
