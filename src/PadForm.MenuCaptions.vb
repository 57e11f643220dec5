' Gives the pad form its localised menu captions and icons, installs add-on packs, and handles
' dragging, dropping and deleting in the rich text editor. Captions come from LangText resource
' keys, except the RTF and TXT entries, which come from StandTextResources, and a few captions
' built from others by string replacement. A right-button press inside the editor's selection
' stores the selected RTF and its source range in shared fields. The drop handler reads those
' fields to move the text, then clears them. Drops that did not start in the editor are classed by
' data format and inserted as an image, text or RTF.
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
        _menuRtfUndo.Text = LangText.GetString("Pad_mnuRTFUndo")
        ' Image indices point into the _enhancedMenu image list. Items that share an index share an
        ' icon, such as 6 for both Undo items.
        _enhancedMenu.SetImageIndex(_menuRtfUndo, 6)
        ' Items given the text "-" are the separator lines between groups, so they get no resource
        ' lookup.
        _menuRtfSeparator.Text = "-"
        _menuRtfCut.Text = LangText.GetString("Pad_mnuRTFCut")
        _enhancedMenu.SetImageIndex(_menuRtfCut, 3)
        _menuRtfCopy.Text = LangText.GetString("Pad_mnuRTFCopy")
        _enhancedMenu.SetImageIndex(_menuRtfCopy, 4)
        _menuRtfPaste.Text = LangText.GetString("Pad_mnuRTFPaste")
        _enhancedMenu.SetImageIndex(_menuRtfPaste, 5)
        _menuRtfDelete.Text = LangText.GetString("Pad_mnuRTFDelete")
        _menuRtfSeparatorTwo.Text = "-"
        _menuRtfFont.Text = LangText.GetString("Pad_mnuRTFFont")
        _enhancedMenu.SetImageIndex(_menuRtfFont, 11)
        _menuRtfBullets.Text = LangText.GetString("Pad_mnuRTFBullets")
        _enhancedMenu.SetImageIndex(_menuRtfBullets, 21)
        _menuRtfImportRtf.Text = LangText.GetString("Pad_mnuRTFImportRTF")
        _menuRtfInsertGraphics.Text = LangText.GetString("Pad_mnuRTFInsertGrpahics")
        _enhancedMenu.SetImageIndex(_menuRtfInsertGraphics, 20)
        _menuRtfSelectAll.Text = LangText.GetString("Pad_mnuRTFSelectAll")

        'tree view contect
        AddItemMenu.Text = LangText.GetString("Pad_mnuItemAdd")
        _menuItemTemplate.Text = LangText.GetString("Pad_mnuItemTemplate")
        _menuItemRename.Text = LangText.GetString("Pad_mnuItemRename")
        _menuItemDelete.Text = LangText.GetString("Pad_mnuItemDelete")
        _menuItemDeleteBranches.Text = LangText.GetString("Pad_mnuItemDeleteBranches")
        _menuItemMoveToRoot.Text = LangText.GetString("Pad_mnuItemMoveToRoot")
        ' The four branch-move items reuse the toolbar tip strings as their captions, so changing
        ' a tip changes these items too. Their icons sit at indices 22 to 25.
        _menuItemMoveBranchUp.Text = LangText.GetString("Pad_TlbrExtraTipMoveBranchUp")
        _enhancedMenu.SetImageIndex(_menuItemMoveBranchUp, 22)
        _menuItemMoveBranchDown.Text = LangText.GetString("Pad_TlbrExtraTipMoveBranchDown")
        _enhancedMenu.SetImageIndex(_menuItemMoveBranchDown, 23)
        _menuItemMoveBranchTop.Text = LangText.GetString("Pad_TlbrExtraTipMoveBranchTop")
        _enhancedMenu.SetImageIndex(_menuItemMoveBranchTop, 24)
        _menuItemMoveBranchBottom.Text = LangText.GetString("Pad_TlbrExtraTipMoveBranchBottom")
        _enhancedMenu.SetImageIndex(_menuItemMoveBranchBottom, 25)
        _menuItemSeparator.Text = "-"
        _menuItemAddBookmark.Text = LangText.GetString("Pad_mnuItemAddBookmark")
        _menuItemSetAsStartup.Text = LangText.GetString("Pad_mnuItemSetAsStartup")
        _menuItemSeparatorThree.Text = "-"
        _menuItemProperties.Text = LangText.GetString("Pad_mnuItemProperties")
        _enhancedMenu.SetImageIndex(_menuItemProperties, 14)

        'Main menus
        'file menue
        _menuFile.Text = LangText.GetString("Pad_mnuFile")
        _menuFileNewRoot.Text = LangText.GetString("Pad_mnuFileNewRoot")
        _enhancedMenu.SetImageIndex(_menuFileNewRoot, 1)
        _menuFileNewBranch.Text = LangText.GetString("Pad_mnuFileNewBranch")
        _enhancedMenu.SetImageIndex(_menuFileNewBranch, 2)
        _menuFileSeparatorTwo.Text = "-"
        _menuFileImport.Text = LangText.GetString("Pad_mnuFileImport")
        ' The Import submenu takes its RTF and TXT captions from StandTextResources rather than
        ' the Pad strings, and the Export submenu below reuses the same two keys.
        _menuFileImportRtf.Text = StandTextResources.GetString("StandText_RTFCaption")
        FileImportTxt.Text = StandTextResources.GetString("StandText_TXTCaption")
        _menuFileImportWizard.Text = LangText.GetString("Pad_mnuFileImportWizard")
        _menuFileExport.Text = LangText.GetString("Pad_mnuFileExport")
        _menuFileExportTempData.Text = LangText.GetString("Pad_mnuFileExportTempData")
        ' Built from the plain export caption. Every "&" is stripped first so the result keeps
        ' only one accelerator, then "*.txt" becomes "*.x&ml", which puts the accelerator on the
        ' m. A caption such as "Export &Data (*.txt)" gives "Export Data (*.x&ml)".
        FileExportTempDataXml.Text = LangText.GetString("Pad_mnuFileExportTempData").Replace("&", "").Replace("*.txt", "*.x&ml")
        ' Uses the same base caption, but replaces the whole " (*.txt)" suffix, leading space
        ' included, so "Export &Data (*.txt)" becomes "Export Data / RTF (*.x&ml)". If a
        ' translation lacks that exact suffix, only the "&" removal takes effect.
        FileExportTempRtfData.Text = LangText.GetString("Pad_mnuFileExportTempData").Replace("&", "").Replace(" (*.txt)", " / RTF (*.x&ml)")
        _menuFileExportRtf.Text = StandTextResources.GetString("StandText_RTFCaption")
        FileExportTxt.Text = StandTextResources.GetString("StandText_TXTCaption")
        _menuFileExportWizard.Text = LangText.GetString("Pad_mnuFileExportWizard")
        _menuFileSeparatorThree.Text = "-"
        _menuFilePageSetup.Text = LangText.GetString("Pad_mnuFilePageSetup")
        _menuFilePrint.Text = LangText.GetString("Pad_mnuFilePrint")
        _enhancedMenu.SetImageIndex(_menuFilePrint, 0)
        _menuFileSelectivePrint.Text = LangText.GetString("Pad_mnuFileSelectivePrint")
        _menuFileSeparator.Text = "-"
        _menuFileExit.Text = LangText.GetString("Pad_mnuFileExit")

        'Edit
        _menuEdit.Text = LangText.GetString("Pad_mnuEdit")
        _menuEditUndo.Text = LangText.GetString("Pad_mnuEditUndo")
        ' Edit Undo uses index 6, like the editor's Undo item, and Cut, Copy and Paste below reuse
        ' indices 3, 4 and 5 from the editor menu.
        _enhancedMenu.SetImageIndex(_menuEditUndo, 6)
        _menuEditRedo.Text = LangText.GetString("Pad_mnuEditRedo")
        _enhancedMenu.SetImageIndex(_menuEditRedo, 7)
        _menuEditSeparatorTwo.Text = "-"
        _menuEditCut.Text = LangText.GetString("Pad_mnuEditCut")
        _enhancedMenu.SetImageIndex(_menuEditCut, 3)
        _menuEditCopy.Text = LangText.GetString("Pad_mnuEditCopy")
        _enhancedMenu.SetImageIndex(_menuEditCopy, 4)
        _menuEditPaste.Text = LangText.GetString("Pad_mnuEditPaste")
        _enhancedMenu.SetImageIndex(_menuEditPaste, 5)
        _menuEditSeparator.Text = "-"
        _menuEditSelectAll.Text = LangText.GetString("Pad_mnuEditSelectAll")
        _menuEditSeparatorThree.Text = "-"
        _menuEditFindReplace.Text = LangText.GetString("Pad_mnuEditFindReplace")
        _menuEditFindTopic.Text = LangText.GetString("Pad_mnuEditFindTopic")
        _menuEditFindTemplateTopic.Text = LangText.GetString("Pad_mnuEditFindTemplateTopic")
        ' Edit > Delete shows the editor menu's Delete caption.
        _menuEditDelete.Text = LangText.GetString("Pad_mnuRTFDelete")

        'View Menu
        _menuView.Text = LangText.GetString("Pad_mnuView")
        _menuViewToolbars.Text = LangText.GetString("Pad_mnuViewToolbars")
        _menuViewToolbar1.Text = LangText.GetString("Pad_mnuViewToolbar1")
        _menuViewToolbar2.Text = LangText.GetString("Pad_mnuViewToolbar2")
        _menuViewToolbar3.Text = LangText.GetString("Pad_mnuViewToolbar3")
        _menuViewToolbar4.Text = LangText.GetString("Pad_mnuViewToolbar4")
        _menuViewToolbarReset.Text = LangText.GetString("mnuViewToolbarReset")
        _menuViewWordWrap.Text = LangText.GetString("Pad_mnuViewWordWrap")
        _enhancedMenu.SetImageIndex(_menuViewWordWrap, 13)
        ViewAlwaysOnTop.Text = LangText.GetString("Pad_mnuViewAlwaysOnTop")

        'Insert Menu
        _menuInsert.Text = LangText.GetString("Pad_mnuInsert")
        InsertDateTime.Text = LangText.GetString("Pad_mnuInsertDateTime")
        InsertSymbol.Text = LangText.GetString("Pad_mnuInsertSymbol")
        InsertBullets.Text = LangText.GetString("Pad_mnuInsertBullets")
        ' Bullets and graphics share icons 21 and 20 with the matching items in the editor's
        ' context menu.
        _enhancedMenu.SetImageIndex(InsertBullets, 21)
        InsertGraphics.Text = LangText.GetString("Pad_mnuInsertGraphics")
        _enhancedMenu.SetImageIndex(InsertGraphics, 20)
        InsertLinkToFile.Text = LangText.GetString("Pad_mnuInsertLinkToFile")
        InsertHyperlink.Text = LangText.GetString("Pad_mnuInsertHyperlink")
        InsertQuickLink.Text = LangText.GetString("Pad_mnuInsertQuickLink")

        'Format
        _menuFormat.Text = LangText.GetString("Pad_mnuFormat")
        FormatFont.Text = LangText.GetString("Pad_mnuFormatFont")
        FormatBackground.Text = LangText.GetString("Pad_mnuFormatBackground")
        _enhancedMenu.SetImageIndex(FormatBackground, 26)
        FormatChangeCase.Text = LangText.GetString("Pad_mnuFormatChangeCase")
        FormatChangeCaseUpper.Text = LangText.GetString("Pad_mnuFormatChangeCaseUpper")
        FormatChangeCaseLower.Text = LangText.GetString("Pad_mnuFormatChangeCaseLower")
        FormatChangeCaseProper.Text = LangText.GetString("Pad_mnuFormatChangeCaseProper")
        FormatChangeCaseToggle.Text = LangText.GetString("Pad_mnuFormatChangeCaseToggle")

        'Bookmarks Menu
        _menuBookmarks.Text = LangText.GetString("Pad_mnuBookmarks")

        'Templates
        _menuTemplates.Text = LangText.GetString("Pad_mnuTemplates")
        _menuTemplatesSelect.Text = LangText.GetString("Pad_mnuTemplatesSelect")
        _menuTemplatesOrganise.Text = LangText.GetString("Pad_mnuTemplatesOrganise")
        _menuTemplatesRapidEntry.Text = LangText.GetString("Pad_mnuTemplatesRapidEntry")
        _enhancedMenu.SetImageIndex(_menuTemplatesRapidEntry, 15)
        _menuTemplateToRtf.Text = LangText.GetString("Pad_mnuTemplateToRTF")
        _menuTemplateTextSize.Text = LangText.GetString("Pad_mnuTemplateTextSize")
        _menuTemplateTextSizeLarger.Text = LangText.GetString("Pad_mnuTemplateTextSizeLarger")
        _menuTemplateTextSizeSmaller.Text = LangText.GetString("Pad_mnuTemplateTextSizeSmaller")
        _menuTemplatesSeparator.Text = "-"

        'Tools menu
        _menuTools.Text = LangText.GetString("Pad_mnuTools")
        _menuToolsSpelling.Text = LangText.GetString("Pad_mnuToolsSpelling")
        _enhancedMenu.SetImageIndex(_menuToolsSpelling, 12)
        _menuToolsSeparatorTwo.Text = "-"
        _menuToolsRefresh.Text = LangText.GetString("Pad_mnuToolsRefresh")
        _menuToolsExpandAll.Text = LangText.GetString("Pad_mnuToolsExpandAll")
        _enhancedMenu.SetImageIndex(_menuToolsExpandAll, 27)
        _menuToolsCollapseAll.Text = LangText.GetString("Pad_mnuToolsCollapseAll")
        _enhancedMenu.SetImageIndex(_menuToolsCollapseAll, 28)
        _menuToolsSeparator.Text = "-"
        _menuToolsOptions.Text = LangText.GetString("Pad_mnuToolsOptions")

        'Help menu
        _menuHelp.Text = LangText.GetString("Pad_mnuHelp")
        _menuHelpTopics.Text = LangText.GetString("Pad_mnuHelpTopics")
        _menuHelpGettingStarted.Text = LangText.GetString("Pad_mnuHelpGettingStarted")
        _menuHelpSeparatorTwo.Text = "-"
        _menuHelpStartup.Text = LangText.GetString("Pad_mnuHelpStartup")
        _menuHelpCheckForUpdates.Text = LangText.GetString("Pad_mnuHelpCFU")
        _menuHelpSupport.Text = LangText.GetString("Pad_mnuHelpSupport")
        _menuHelpSeparator.Text = "-"
        ' "[Program]" in the translated text is replaced with Base.gProgName, so one resource
        ' string serves any program name. Text without the placeholder is shown unchanged.
        _menuHelpBuy.Text = LangText.GetString("Pad_mnuHelpBuy").Replace("[Program]", Base.gProgName)
        _menuHelpTipOfDay.Text = LangText.GetString("Pad_mnuHelpTipDay")
        _menuHelpSubscribe.Text = LangText.GetString("Pad_mnuHelpSubscribe")
        _menuHelpEnterCode.Text = LangText.GetString("Pad_mnuHelpEnterCode")
        _menuHelpSeparatorThree.Text = "-"
        _menuHelpLicense.Text = LangText.GetString("Pad_mnuHelpLicense")
        _menuHelpAbout.Text = LangText.GetString("Pad_mnuHelpAbout")

        'Bookmarks
        _menuBookmarksAdd.Text = LangText.GetString("Pad_mnuBookmarksAdd")
        _menuBookmarksRemove.Text = LangText.GetString("Pad_mnuBookmarksRemove")
        _menuBookmarksSeparator.Text = "-"

        'New item
        _menuNodeCopyHere.Text = LangText.GetString("Pad_ctmNDCopyHere")
        _menuNodeMoveHere.Text = LangText.GetString("Pad_ctmNDMoveHere")
        _menuNodeLinkHere.Text = LangText.GetString("Pad_ctmNDLinkHere")
        _menuNodeSeparatorTwo.Text = "-"
        _menuCopyBranchHere.Text = LangText.GetString("Pad_ctmNDCopyBranchHere")
        _menuMoveBranchHere.Text = LangText.GetString("Pad_ctmNDMoveBranchHere")
        _menuLinkBranchHere.Text = LangText.GetString("Pad_ctmNDLinkBranchHere")
        _menuNodeSeparator.Text = "-"
        _menuNodeCancel.Text = LangText.GetString("Pad_ctmNDCancel")

        'Context menus
        _menuHtmlView.Text = LangText.GetString("Pad_ContextMenuHTMLView")
        _menuHtmlPrint.Text = LangText.GetString("Pad_ContextMenuHTMLPrint")

        ' Same placeholder substitution as the Buy caption. This item's Click is handled by
        ' InstallPackClick.
        _menuHelpInstallPack.Text = LangText.GetString("Pad_mnuHelpInstallPack").Replace("[Program]", Base.gProgName)

    End Sub

    ''' <summary>
    ''' Installs an add-on pack that the user picks. The pack is unzipped into a new timestamped
    ''' folder beside the running executable, and the AppVersion value in its addon.dat is passed to
    ''' IsCompatible. On success the restart flag is set and the form closes. Any exception from
    ''' unzipping, reading or checking lands in the single Catch, which shows the
    ''' incompatible-download message.
    ''' </summary>
    Private Sub InstallPackClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuHelpInstallPack.Click

        AddDebugComment("frmPad.mnuHelpInstallPack_Click")
        System.Windows.Forms.Application.DoEvents()
        ' Returns without any message when hasMultipleInstances reports true for Base.gProgName.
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
            ' Only .mcla and .zip files are offered. Cancel or closing the dialog returns before
            ' the busy cursor is set, so nothing needs undoing.
            .Filter = "Fenbeno Consultancy Ltd AddOn (*.mcla;*.zip)|*.mcla;*.zip"
            If .ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            lpFileName = .FileName
        End With
        Busy(Me, True)
        datMyDate = Date.Now()
        ' The folder name appends the day name, day, month abbreviation, year and
        ' hour-minute-second to "Temp-", so two installs started in the same second would share
        ' one folder. The path is kept in the shared gstrCFUTempDir field, which the Catch also
        ' uses for cleanup.
        gstrCFUTempDir = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly.Location.ToString) & "\Temp-" & datMyDate.ToString("dddd-dd-MMM-yyyy-HH-mm-ss")
        ' Both install messages come from the AppBasic resources, not the Pad captions.
        Try
            System.IO.Directory.CreateDirectory(gstrCFUTempDir & "\unzip")
            Unzip(lpFileName, gstrCFUTempDir & "\unzip\")
            Dim lcXMLConfig As New InitalXMLConfig(InitalXMLConfig.XmlConfigType.Open, "", gstrCFUTempDir & "\unzip\addon.dat")
            With lcXMLConfig
                If Not (IsCompatible(.GetValue("AppVersion", ""))) Then
                    System.IO.Directory.Delete(gstrCFUTempDir, True)
                    ' The exception only routes the incompatible case into the same Catch as other
                    ' failures; the folder has already been removed by this point.
                    Throw New System.Exception(" ")
                End If
            End With
            ' The unzipped files stay in the temp folder and only addon.dat is deleted. A failure
            ' to delete it is ignored, so the install still counts as done.
            gbooNeedToRestartProgAfterCFU = True
            Try
                System.IO.File.Delete(gstrCFUTempDir & "\unzip\addon.dat")
            Catch
            End Try
            ' The busy cursor is cleared before the modal message, so no wait cursor shows over
            ' it.
            Busy(Me, False)
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.MessageBox.Show(StandTextResources.GetString("CFU_ProgRestart"), ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Me.Close()
            Try
                Me.Close()
            Catch
            End Try
        Catch excEx As Exception
            Busy(Me, False)
            System.Windows.Forms.MessageBox.Show(StandTextResources.GetString("CFU_DownloadIncompatible"), ProductName, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Warning)
            Try
                ' A broken pack leaves the temp folder behind, so the whole folder is removed. After
                ' an incompatible pack, the folder is already gone, so this delete fails and the
                ' failure is ignored.
                System.IO.Directory.Delete(gstrCFUTempDir, True)
            Catch
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Looks up the short name stored for FileName in numbered pairs, FileName0/ShortName0 onward,
    ''' read through InitalXMLConfig. When InStrGet finds "TRIAL" in the upper-cased ProductVersion,
    ''' slots 0 to 3 are searched (four entries); otherwise slots 0 to 19 (twenty). The first
    ''' matching slot wins. With no match the function returns Nothing, and a matched slot with no
    ''' short name gives "".
    ''' </summary>
    Public Function GetShortName(ByVal FileName As String) As String
        Dim lc As InitalXMLConfig
        Dim tmpVl As String
        Dim intLastKey As Integer = 3
        Dim intC As Integer

        If InStrGet(ProductVersion.ToUpper(), "TRIAL") = False Then intLastKey = 19

        lc = New InitalXMLConfig(InitalXMLConfig.XmlConfigType.Open, "", "")
        With lc
            For intC = 0 To intLastKey
                tmpVl = .GetValue("FileName" & intC, "")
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

        ' Word wrap has already been reapplied above, even on the early return. The drop effect is
        ' Copy when the data offers plain text or RTF and None otherwise, so data with neither
        ' format is refused before any drop happens.
        AddDebugComment("frmPad.RichTextBox1_DragEnter")
        ' While _isApplyingFontStyle is set, the drop effect is left unchanged.
        If _isApplyingFontStyle = True Then Exit Sub
        If e.Data.GetDataPresent(DataFormats.Text) Or e.Data.GetDataPresent(DataFormats.Rtf) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    '===================================================================================================
    Private Sub OnEditorDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        '---------------------------------------------------------------------------------------------------
        AddDebugComment("frmPad.RichTextBox1_DragDrop")
        ' Drops that come from a right-button drag inside the editor arrive with _draggedRtf set
        ' by OnEditorMouseDown, and that text is moved. Any other drop is inserted only when
        ' nothing is selected. Busy is cleared on every exit.
        Busy(Me, True)
        ' Caret position before the insert. It tells whether the drop lands before or after the
        ' source text.
        Dim lngInsertionPoint As Integer = Editor.SelectionStart
        If Not _isApplyingFontStyle = True Then
            If _draggedRtf <> "" Then
                ' If the position where the drag began lies within the current selection, ends
                ' included, the drop counts as onto itself. The drag fields are reset and nothing
                ' moves.
                If _dragStartPosition >= Editor.SelectionStart And _dragStartPosition <= Editor.SelectionStart + Editor.SelectionLength Then
                    _dragStartPosition = 0
                    Editor.SelectionLength = 0
                    _draggedRtf = ""
                    _dragSourceStart = 0
                    _dragSourceLength = 0
                    Busy(Me, False)
                    Exit Sub
                End If
                ' Inserts the dragged RTF at the drop point, which pushes later text to the right.
                Editor.SelectedRtf = _draggedRtf

                _savedSelectionStart = Editor.SelectionStart
                _savedSelectionLength = Editor.SelectionLength
                ' Finds where the source text now sits. Dropping at or before the source shifts it
                ' right by the inserted length, which the code takes as _dragSourceLength. For
                ' example, a source at 10 with length 5 dropped at 3 is deleted from 15 to 20,
                ' while dropping after it leaves the source at 10.
                If lngInsertionPoint <= _dragSourceStart Then
                    Editor.SelectionStart = _dragSourceStart + _dragSourceLength
                Else
                    Editor.SelectionStart = _dragSourceStart
                End If
                Editor.SelectionLength = _dragSourceLength

                Editor.SelectedText = ""
                ' Restores the selection captured just after the insertion.
                Editor.SelectionStart = _savedSelectionStart
                Editor.SelectionLength = _savedSelectionLength
                ' Clearing these fields ends the drag. OnEditorMouseDown records a new source
                ' range only while _dragSourceLength is 0.
                _draggedRtf = ""
                _dragSourceStart = 0
                _dragSourceLength = 0
            Else
                ' For an external drop, nothing is inserted while a selection is present.
                If Editor.SelectionLength = 0 Then
                    Dim objBMP As System.Drawing.Bitmap
                    ' GetDataObjectKind returns Nothing when no format matches, which falls to
                    ' Case Else and inserts plain text.
                    Dim pstrDragDataType As String = GetDataObjectKind(e.Data)
                    Select Case pstrDragDataType
                        Case "BITMAP"
                            objBMP = e.Data.GetData(System.Windows.Forms.DataFormats.Bitmap)
                            ' This branch runs only when the data also offers text or RTF, since
                            ' OnEditorDragEnter refuses any other data. ProgressIndicator is
                            ' passed along with the bitmap.
                            Editor.InsertImage(objBMP, ProgressIndicator)
                        Case "HTML"
                            ' HTML data is inserted in its converted text form, not as markup.
                            Editor.SelectedText = e.Data.GetData(DataFormats.Text, True)
                        Case "RTF"
                            Editor.SelectedRtf = e.Data.GetData(DataFormats.Rtf).ToString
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
        ' GetFormats(False) lists only the formats stored natively, leaving out formats the data
        ' object could convert to.
        Dim fmtPossibleTypes As String() = e.GetFormats(False)
        Dim strType As String

        ' The first format name, in the data object's own order, that contains BITMAP, HTML or
        ' RICH TEXT in upper case decides the result. For formats "HTML Format", "Rich Text
        ' Format", "Text", the result is "HTML" because that format comes first. With no match,
        ' strType stays Nothing.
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
        ' A double click sets _isDoubleClick and is ignored. The next single click only clears the
        ' flag, so the press after a double click neither starts a drag nor updates the toolbar.
        If e.Clicks = 2 Then
            _isDoubleClick = True
            Exit Sub
        ElseIf e.Clicks = 1 And _isDoubleClick = True Then
            _isDoubleClick = False
            Exit Sub
        End If

        ' A right click with no selection turns off AutoWordSelection.
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If Editor.SelectionLength = 0 Then
                Editor.AutoWordSelection = False
            End If
        End If
        If Not _isApplyingFontStyle Then
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                If Editor.SelectionLength <> 0 Then
                    intPos = RTBFuncs.GetTextPositionFromPoint(Editor, New Point(e.X, e.Y))
                    ' The press must fall after the selection start and at or before its end. A
                    ' right press outside the selection leaves it alone, and no drag starts.
                    If Editor.SelectionStart < intPos AndAlso intPos <= Editor.SelectionStart + Editor.SelectionLength Then
                        Dim Data As System.Windows.Forms.DataObject
                        ' _draggedRtf is refreshed on each press, but the start position and
                        ' source range are kept from an earlier drag that was not cleared.
                        _draggedRtf = Editor.SelectedRtf
                        If _dragSourceLength = 0 Then
                            _dragStartPosition = intPos
                            _dragSourceStart = Editor.SelectionStart
                            _dragSourceLength = Editor.SelectionLength
                        End If
                        Data = New System.Windows.Forms.DataObject(DataFormats.Rtf, _draggedRtf)
                        ' DoDragDrop returns only when the drag ends, so any drop has finished
                        ' before UpdateToolbarState runs below.
                        Editor.DoDragDrop(Data, DragDropEffects.Move Or DragDropEffects.Copy)
                    End If
                End If
            End If
        End If
        UpdateToolbarState()
    End Sub

    Private Sub OnEditDeleteClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuEditDelete.Click
        ' The menu item passes Nothing for both arguments, so DeleteSelection must not use them.
        DeleteSelection(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Treats the file as out of date when it is missing or its byte length differs from
    ''' ApproxFileSize + 2. With ApproxFileSize 100, a 102-byte file is current, and a file of 100
    ''' or 101 bytes is out of date.
    ''' </summary>
    Function IsFileOutOfDate(ByVal FileName As String, ByVal ApproxFileSize As Long) As Boolean

        'Test if file is different size to ApproxFileSize 
        'note file size always add two to the actual value!
        Dim srFile As StreamReader
        Dim booOutOfDate As Boolean = False

        If System.IO.File.Exists(FileName) <> True Then
            booOutOfDate = True
        Else
            ' Only the length of the underlying stream is read; no text is decoded.
            srFile = New StreamReader(FileName)
            If srFile.BaseStream.Length <> (ApproxFileSize + 2) Then booOutOfDate = True
            srFile.Close()
        End If

        IsFileOutOfDate = booOutOfDate
    End Function

    ''' <summary>
    ''' Reapplies the document's word wrap each time the editor gains focus.
    ''' </summary>
    Private Sub ApplyWordWrap(ByVal sender As Object, ByVal e As System.EventArgs) Handles Editor.Enter
        Editor.WordWrap = _documentWordWrap
    End Sub

    ''' <summary>
    ''' Sets the wait or default cursor on UseForm, and on BrowserHost too when it is visible. Any
    ''' error from BrowserHost is swallowed, so the form's cursor is set regardless.
    ''' </summary>
    Public Sub SetBusyCursor(ByVal UseForm As System.Windows.Forms.Form, ByVal isBusy As Boolean)
        Dim cc As Cursor
        If isBusy = True Then
            cc = Cursors.WaitCursor
        Else
            cc = Cursors.Default
        End If
        UseForm.Cursor = cc
        Try
            If BrowserHost.Visible = True Then BrowserHost.Cursor = cc
        Catch
        End Try
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        ' Intercepts Delete only while the editor is visible and focused. Every other key, and
        ' Delete pressed elsewhere, goes to the base handler.
        If keyData = Keys.Delete AndAlso Editor.Visible = True AndAlso Editor.Focused Then
            ' With no selection, the one character after the caret is selected and replaced with
            ' empty text, which gives a forward delete. A selection is removed by setting its RTF
            ' to empty.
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

    ''' <summary>
    ''' Applies the same rule as GetDataObjectKind to the clipboard's native formats. The first
    ''' format naming BITMAP, HTML or RICH TEXT wins, and with no match the function returns
    ''' Nothing.
    ''' </summary>
    Private Function GetClipboardKind() As String
        '---------------------------------------------------------------------------------------------------

        Dim intFmtIndex As Integer
        Dim fmtPossibleTypes As String() = System.Windows.Forms.Clipboard.GetDataObject.GetFormats(False)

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
