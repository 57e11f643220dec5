' Sets up the main form's four coolbar bands (standard, tree, fonts and search) and handles a set
' of menu commands. BuildToolbars fills bands that already exist in ToolCoolbar from one shared
' image list. It gives each band a caption without its "&" accelerator, copies that caption to the
' matching View menu item, and places combo boxes over disabled spacer buttons in the font and
' search bands. The menu handlers share form state: the editor's TextChanged sets _isDirty, and
' the resize handler reads _isLoadHandled. Export and rapid-entry commands first save or flush
' pending work, then open a modal dialog owned by the form.
#Region " Imports "

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports JRO
Imports IdeasPad.Base
Imports ProbHand.BugFuncs
Imports AppBasic
Imports AppBasic.apphealth
Imports AppBasic.CoolbarFuncs
Imports AppBasic.strman
Imports IdeasPad.NodeFuncs
Imports IdeasPad.Supplementary
Imports IdeasPad.XMLAppHeaith
Imports IdeasPad.IdeasCrypt
Imports IdeasPad.CustomPrintingFuncs
Imports IdeasPad.GeneralFuncs
Imports IdeasPad.RegFuncs
Imports IdeasPad.RTFFuncs
Imports IdeasPad.VBFconversion
Imports IdeasPad.XMLSchemaStuff
Imports IdeasPad.TemplateFuncs
Imports IPIconsPack.ResFuncs
Imports System.Resources
#End Region

#Region " Pad Class "
Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form


#Region " Fields "

#End Region

#Region " Toolbar Setup "

    ''' <summary>
    ''' Bands 0 to 3 are read with Bands.Item and never created here, so ToolCoolbar must already
    ''' hold four bands. Image indexes passed to CreateButton are positions in ilToolButtons256, and
    ''' -1 is used for every separator.
    ''' </summary>
    Public Sub BuildToolbars()
        ToolCoolbar.DontDrawShadow = False
        ' One disabled button object serves as filler in the font and search bands; the loops
        ' below add this same object once per spacer.
        Dim Separator As New ToolBarButton
        Separator.Enabled = False
        Dim iconres As New IPIconsPack.Resource
        ' All four bands get the same image list, so an image index means the same icon in every
        ' band.
        ToolCoolbar.SetImageListForBand(0, iconres.ilToolButtons256)
        ToolCoolbar.SetImageListForBand(1, iconres.ilToolButtons256)
        ToolCoolbar.SetImageListForBand(2, iconres.ilToolButtons256)
        ToolCoolbar.SetImageListForBand(3, iconres.ilToolButtons256)

        ToolCoolbar.Bands.Item(0).Name = "Standard"
        ' The Tag holds the localized menu caption with "&" removed, so a caption such as
        ' "Stan&dard" becomes "Standard". The next lines copy that Tag into the View menu item's
        ' text.
        ToolCoolbar.Bands.Item(0).Tag = LangText.GetString("Pad_mnuViewToolbar1").Replace("&", "")
        ToolCoolbar.Bands(0).Width = IPIconsPack.ResFuncs.GetToolbarWidth(0)
        _menuViewToolbar1.Text = ToolCoolbar.Bands(0).Tag
        ' Each band's starting position comes from its own FontToolbarButton value: Standard for
        ' band 0, Tree for 1, Font for 2 and Search for 3.
        ToolCoolbar.Bands.Item(0).InitialLocation = IPIconsPack.ResFuncs.GetToolbarIntialLocation(FontToolbarButton.Standard)
        ToolCoolbar.Bands.Item(1).InitialLocation = IPIconsPack.ResFuncs.GetToolbarIntialLocation(FontToolbarButton.Tree)
        ToolCoolbar.Bands.Item(2).InitialLocation = IPIconsPack.ResFuncs.GetToolbarIntialLocation(FontToolbarButton.Font)
        ToolCoolbar.Bands.Item(3).InitialLocation = IPIconsPack.ResFuncs.GetToolbarIntialLocation(FontToolbarButton.Search)

        ' Only the tree band is hidden at start; this method leaves the visibility of the other
        ' bands unchanged.
        ToolCoolbar.Bands.Item(1).Visible = False
        ' In each CreateButton call, the first argument is the localized tooltip and the third is
        ' a fixed English label that does not depend on the language. Image indexes do not follow
        ' button order: Spelling uses 12, Insert Graphic 20, Page Colour 26 and Rapid Entry 15.
        ToolCoolbar.Bands.Item(0).Buttons.AddRange( _
                                          New System.Windows.Forms.ToolBarButton() _
                                          {CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipPrintPage"), 0, "Print", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipNewRoot"), 1, "New Root", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipNewSub"), 2, "New Sub Branch", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipCut"), 3, "Cut", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipCopy"), 4, "Copy", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipPaste"), 5, "Paste", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipUndo"), 6, "Undo", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipRedo"), 7, "Redo", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipSpelling"), 12, "Spelling", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipInsertGraphic"), 20, "Insert Graphic", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipPageColor"), 26, "Page Colour", ToolBarButtonStyle.PushButton, Nothing), _
                                           CreateButton(LangText.GetString("Pad_TlbrTipRapidEntry"), 15, "Rapid Entry", ToolBarButtonStyle.PushButton, Nothing)})

        ' This band's width is set before its buttons are added, while bands 2 and 3 get their
        ' widths after their contents.
        ToolCoolbar.Bands.Item(1).Width = IPIconsPack.ResFuncs.GetToolbarWidth(1)
        ToolCoolbar.Bands.Item(1).Name = "Tree"
        ToolCoolbar.Bands.Item(1).Tag = LangText.GetString("Pad_mnuViewToolbar2").Replace("&", "")
        _menuViewToolbar2.Text = ToolCoolbar.Bands(1).Tag
        ' The move-branch tooltips reuse strings that contain accelerators, so "&" is stripped
        ' from each of them.
        ToolCoolbar.Bands.Item(1).Buttons.AddRange( _
                               New System.Windows.Forms.ToolBarButton() _
                                 {CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipBranchProps"), 14, "Branch Properties", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrExtraTipMoveBranchUp").Replace("&", ""), 22, "Move Up", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrExtraTipMoveBranchDown").Replace("&", ""), 23, "Move Down", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrExtraTipMoveBranchTop").Replace("&", ""), 24, "Move Top", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrExtraTipMoveBranchBottom").Replace("&", ""), 25, "Move Bottom", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                  CreateButton(LangText.GetString("Pad_mnuToolsExpandAll"), 27, "Expand", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_mnuToolsCollapseAll"), 28, "Collapse", ToolBarButtonStyle.PushButton, Nothing)})

        ToolCoolbar.Bands.Item(2).Name = "Fonts"
        ToolCoolbar.Bands.Item(2).Tag = LangText.GetString("Pad_mnuViewToolbar3").Replace("&", "")
        _menuViewToolbar3.Text = ToolCoolbar.Bands(2).Tag

        With ToolCoolbar.Bands.Item(2)
            .Buttons.AddRange( _
             New System.Windows.Forms.ToolBarButton() _
               {CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing)})


            ' "0 To n - 1" adds n spacers, and none when n is 0. The spacers reserve the width
            ' that the two font combo boxes, placed below, sit over.
            For tl As Integer = 0 To GetToolbarNumOfFontComboSpacers() - 1

                .Buttons.AddRange( _
                        New System.Windows.Forms.ToolBarButton() _
                        {Separator})
            Next

            ' The Highlight button takes the last image in the list (Images.Count - 1), so its
            ' icon follows the list's length rather than a fixed index. It is a drop-down button
            ' whose menu is _contextMenuHighlight.
            .Buttons.AddRange( _
                               New System.Windows.Forms.ToolBarButton() _
                                 {CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipFontBold"), 16, "Font Bold", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipFontItalics"), 17, "Font Italics", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipFontUnderlined"), 18, "Font Underlined", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipFontColour"), 19, "Font Colour", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipHighlight"), iconres.ilToolButtons256.Images.Count - 1, "Highlight", ToolBarButtonStyle.DropDownButton, _contextMenuHighlight), _
                                  CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipAlignLeft"), 8, "Align Left", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipAlignCentre"), 9, "Align Centre", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipAlignRight"), 10, "Align Right", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipFontStyle"), 11, "Font style", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipBullets"), 21, "Bullets", ToolBarButtonStyle.PushButton, Nothing), _
                                  CreateButton(LangText.GetString("Pad_TlbrTipWordWrap"), 13, "Word Wrap", ToolBarButtonStyle.PushButton, Nothing)})

            ' The combos become child controls of the band and are placed by hand. The size combo
            ' starts 10 pixels after the family combo, so a family width of 150 puts it at Left
            ' 170 (10 + 150 + 10).
            .Controls.Add(FontFamilyComboBox)
            .Controls.Add(FontSizeComboBox)
            FontFamilyComboBox.Top = GetToolbarComboTop()
            FontFamilyComboBox.Left = 10
            FontFamilyComboBox.Width = GetToolbarFontStyleComboWidth()
            ' DropDownList lets the user pick only from the list and not type a free value; the
            ' same applies to the size combo.
            FontFamilyComboBox.DropDownStyle = ComboBoxStyle.DropDownList
            FontSizeComboBox.Top = GetToolbarComboTop()
            FontSizeComboBox.Left = FontFamilyComboBox.Left + FontFamilyComboBox.Width + 10
            FontSizeComboBox.Width = GetToolbarFontSizeComboWidth()
            FontSizeComboBox.DropDownStyle = ComboBoxStyle.DropDownList

        End With

        ' The font band's width is applied after its buttons and combos are added.
        ToolCoolbar.Bands.Item(2).Width = IPIconsPack.ResFuncs.GetToolbarWidth(2)
        ToolCoolbar.Bands.Item(3).Name = "Search"
        ToolCoolbar.Bands.Item(3).Tag = LangText.GetString("Pad_mnuViewToolbar4").Replace("&", "")
        _menuViewToolbar4.Text = ToolCoolbar.Bands(3).Tag
        With ToolCoolbar.Bands.Item(3)
            .Buttons.AddRange( _
                                 New System.Windows.Forms.ToolBarButton() _
                                   {CreateButton("", -1, "", ToolBarButtonStyle.Separator, Nothing)})
            ' These spacers make room for _searchComboBox, in the same way as the font band.
            For tl As Integer = 0 To GetToolbarNumOfSearchComboSpacers() - 1

                .Buttons.AddRange( _
                        New System.Windows.Forms.ToolBarButton() _
                        {Separator})
            Next


            ' The Search button's tooltip reuses the band caption from the Pad_mnuViewToolbar4
            ' string.
            .Buttons.AddRange( _
                                New System.Windows.Forms.ToolBarButton() _
                                  {CreateButton(LangText.GetString("Pad_mnuViewToolbar4").Replace("&", ""), 29, "Search", ToolBarButtonStyle.PushButton, Nothing)})

            ' The search combo starts at Left 10 like the family combo. Its DropDownStyle is not
            ' set here, so it keeps whatever style it already has.
            .Controls.Add(_searchComboBox)
            _searchComboBox.Top = GetToolbarComboTop()
            _searchComboBox.Left = 10
            _searchComboBox.Width = GetToolbarSearchTextComboWidth()
        End With
        ToolCoolbar.Bands.Item(3).Width = IPIconsPack.ResFuncs.GetToolbarWidth(3)
        ' Every band's height is taken from band 0's height plus 3 pixels.
        ToolCoolbar.BandHeight = ToolCoolbar.Bands(0).Height + 3

    End Sub

#End Region

#Region " Miscellaneous Menu Subs "

    ''' <summary>
    ''' Turns off the startup page and stores the selected node's Tag as the startup topic. Because
    ''' the code reads TreeView1.SelectedNode.Tag directly, a node must be selected when this item
    ''' is clicked.
    ''' </summary>
    Private Sub OnSetStartupTopicClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuItemSetAsStartup.Click
        SaveSetting("Show Startup Page", "FALSE", AppBasic.InitalXMLConfig.XmlConfigType.Standard, "", "")
        SaveSetting("Startup Topic", TreeView1.SelectedNode.Tag, AppBasic.InitalXMLConfig.XmlConfigType.Standard, "", "")
        MessageBox.Show(LangText.GetString("Pad_DefaultTopicChanged"), AppCaption.gProgName(""), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shows the browser body's inner HTML in a message box. Any exception, for example when no
    ''' document is loaded or the cast fails, is swallowed and nothing is shown.
    ''' </summary>
    Public Sub ShowHtmlSource()
        Try
            Dim Inmem As mshtml.HTMLDocument = Me.BrowserHost.HtmlDocument
            MessageBox.Show(Inmem.body.innerHTML)
        Catch
        End Try
    End Sub

    Private Sub OnHelpContentsClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpTopics.Click
        ' Opens the help file at the index that HelpLinks returns for the Contents topic.
        Help.ShowHelp(Me, GetThisHelpFilePath(), HelpLinks.GetHelpIndex(HelpLinks.HelpTopic.Contents))
    End Sub

    ''' <summary>
    ''' SaveCurrentRtf runs first so that the export dialog works from the current editor content.
    ''' DoEvents then lets queued window messages finish before the modal dialog opens.
    ''' </summary>
    Private Sub OnExportRtfClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuFileExportRtf.Click
        AddDebugComment("frmPad.mnuFileExportRTF_Click")
        SaveCurrentRtf()
        Application.DoEvents()
        Dim sprtfr As New SelectivePrint
        sprtfr.Filetype = SelectivePrint.ExportTo.RTF
        sprtfr.SPMode = SelectivePrint.PrintMode.Export
        sprtfr.Owner = Me
        sprtfr.ShowDialog()

    End Sub

    ''' <summary>
    ''' This does the same as the RTF export handler except that it sets Filetype to XML.
    ''' </summary>
    Private Sub OnExportXmlClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles FileExportTempRtfData.Click
        AddDebugComment("frmPad.mnuFileExportTempNRtfData_Clickk")
        SaveCurrentRtf()
        Application.DoEvents()

        Dim sprtfr As New SelectivePrint
        sprtfr.Filetype = SelectivePrint.ExportTo.XML
        sprtfr.SPMode = SelectivePrint.PrintMode.Export
        sprtfr.Owner = Me
        sprtfr.ShowDialog()
    End Sub

    Private Sub OnRapidEntryClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuTemplatesRapidEntry.Click
        DoRapidEntry("")
    End Sub

    ''' <summary>
    ''' A new entry goes under the selected node with a depth rank one more than GetNodeDepth
    ''' returns for that node. With no selection, the parent ID is "" and the rank is 1. An empty
    ''' TemplateID falls back to the standard rapid template.
    ''' </summary>
    Public Sub DoRapidEntry(ByVal TemplateID As String)
        AddDebugComment("frmPad.DoRapidEntry - " & TemplateID)
        Dim CurNodeRank As Integer = 1
        Dim CurNodeID As String = ""
        If TreeView1.SelectedNode IsNot Nothing Then
            CurNodeRank = GetNodeDepth(TreeView1.SelectedNode) + 1
            CurNodeID = TreeView1.SelectedNode.Tag
        End If
        If TemplateID = "" Then
            TemplateID = GetStandardRapidTemplate()
        End If
        ' If no standard template is set either, the user is warned and no dialog opens.
        If TemplateID = "" Then
            ' The "[CR2]" placeholder in the localized text is replaced by two line breaks, which
            ' gives a blank line between paragraphs.
            MessageBox.Show(LangText.GetString("Pad_RapidEntySetWarn").Replace("[CR2]", Environment.NewLine & Environment.NewLine), AppCaption.gProgName(""), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Application.DoEvents()
        Dim Upform As New RapidEntry
        With Upform
            .ParentID = CurNodeID
            .DepthRank = CurNodeRank
            .TemplateID = TemplateID
            .Owner = Me
            .ShowDialog()
        End With
        ' The tree is reloaded after the dialog closes whatever the user chose, so entries the
        ' dialog added become visible.
        RefreshTree(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The localized text is a mailto link with "[Program]" filled in, and Process.Start hands it
    ''' to the system's default handler.
    ''' </summary>
    Private Sub OnSubscribeClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpSubscribe.Click
        AddDebugComment("frmPad.mnuHelpSubscribe_Click")
        Dim MailToURL As String = LangText.GetString("Pad_NewsBody").Replace("[Program]", Base.gProgName)
        Try
            System.Diagnostics.Process.Start(MailToURL)
        Catch
            ' If starting the mail handler fails, the address is cut from the text before
            ' "?subject" (the match ignores case because both sides are upper-cased), "mailto:" is
            ' removed, and the address is shown in a message instead.
            Dim EmailAddress As String = LeftGet(MailToURL, InStrGet(MailToURL.ToUpper, "?subject".ToUpper) - 1).Replace("mailto:", "")
            Dim UsMsgBoxCont As String = LangText.GetString("Pad_NewsFallback").Replace("[Email]", EmailAddress).Replace("[CR]", Environment.NewLine)
            MessageBox.Show(UsMsgBoxCont, AppCaption.gProgName(""), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub OnEnterCodeClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuHelpEnterCode.Click
        ' Unlocked is only the value compared against the result of EnterAndValidadeCodes. The
        ' title is reset and the app rebuilt only when that call returns True.
        Dim Unlocked As Boolean = True
        System.Windows.Forms.Application.DoEvents()
        AddDebugComment("frmPad.mnuHelpEnterCode_Click")
        If EnterAndValidadeCodes(Me) = Unlocked Then
            Me.Text = AppCaption.gProgName("")
            RebuildAppAndTitles()
        End If
    End Sub

    Private Sub OnRichTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Editor.TextChanged
        AddDebugComment("frmPad.RichTextBox1_TextChanged")
        ' Every change to the editor text, including changes made from code, marks the pad as
        ' having unsaved changes.
        _isDirty = True
    End Sub
#End Region

#Region " Initial Pad Open Subs "

    Private Sub OnResizeForm(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' The whole form is repainted on every size change, not only during load.
        Invalidate()
        ' This applies only before _isLoadHandled is set. A window maximized at that point is
        ' first restored to Normal. That restore raises SizeChanged again, but the state is
        ' then Normal, so this block does not repeat.
        If Me.WindowState = FormWindowState.Maximized And Me._isLoadHandled = False Then
            Me.WindowState = FormWindowState.Normal

            ' Calling MyBase.OnLoad raises the form's Load event again, so Load handlers run a
            ' second time with the window in Normal state.
            MyBase.OnLoad(New System.EventArgs) 'simul restart to fix initial resize.
        End If
    End Sub
#End Region

#Region " Font Size Change Subs "
    Private Sub OnIncreaseFontClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuTemplateTextSizeLarger.Click
        ' Font scaling is left to the browser host; the decrease handler below does the reverse.
        BrowserHost.IncreaseFontSize()
    End Sub

    Private Sub OnDecreaseFontClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuTemplateTextSizeSmaller.Click
        BrowserHost.DecreaseFontSize()
    End Sub

#End Region
    Private Sub OnRtfInsertGraphicsClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menuRtfInsertGraphics.Click
        ' The menu item calls the insert-graphic routine directly, passing Nothing for both sender
        ' and e.
        InsertGraphic(Nothing, Nothing)
    End Sub


    Private Sub OnRtfBulletsClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles _menuRtfBullets.Click
        ' The menu item calls the bullet toggle directly, passing Nothing for both sender and e.
        ToggleBullets(Nothing, Nothing)
    End Sub
End Class
#End Region
