' Handles the pad form's topic-tree reordering and its formatting toolbar. Moving a branch to the
' root, swapping a topic with a neighbour, or sending it to the top or bottom of its siblings each
' opens its own ADODB connection and writes Level, ParentTopicCode or SeqNum in the Topics table.
' Each then rebuilds the tree with HelpLinks.PopulateTree and finds the topic again by its code.
' The reorder commands first pass through ConfirmSortOrderChange, which can switch the global sort
' order from ALPHA to SEQNUM. The font combo boxes, the highlight menu and UpdateFormattingButtons
' keep the toolbar in step with Editor's selection, and a right-click on one status panel opens a
' problem report.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Resources

Imports ADODB
Imports RTFStand.GeneralRTFUI
Imports WinOnly.WinOnly
Imports WinOnly.RTBFuncs
Imports AppBasic
Imports AppBasic.apphealth
Imports ProbHand.BugFuncs
Imports IdeasPad.Base
Imports UIStyle
Imports ProbHand

Partial Friend Class PadForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes the selected topic a root and then relevels every descendant. The prompt shows the
    ''' menu caption without its &amp; accelerator, followed by the node text. Any answer but Yes
    ''' returns before the cursor or the connection is touched.
    ''' </summary>
    Private Sub OnMoveToRootClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemMoveToRoot.Click
        Dim intResultOfDlg As System.Windows.Forms.DialogResult = MessageBox.Show(LangText.GetString("Pad_mnuItemMoveToRoot").Replace("&", "") & ": '" & TreeView1.SelectedNode.Text & "'", "", MessageBoxButtons.YesNo)
        If intResultOfDlg <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
        AddDebugComment("frmPad.mnuItemMoveToRoot_Click")
        Dim cnSelect As Connection
        Dim SQLString As String
        cnSelect = New Connection
        SetBusyCursor(Me, True)
        cnSelect = New Connection
        cnSelect.Open(gstrConnectionString)

        Dim CNodes As Integer
        Dim iLevel As Long
        Dim intRowsSinceRepaint As Integer = 0
        iLevel = 1
        ' The selected topic gets an empty parent code and Level 1. For example, a topic at Level
        ' 3 becomes Level 1, so each of its descendants must have its Level written again below.
        SQLString = "UPDATE Topics SET ParentTopicCode = ''" & _
            ", [Level] = " & CStr(iLevel) & " " & _
            "WHERE TopicCode='" & Replace(CStr(TreeView1.SelectedNode.Tag), "'", "''") & "';"
        ' The code is kept in _selectedTopicCode so the node can be found again after PopulateTree
        ' rebuilds the tree.
        _selectedTopicCode = TreeView1.SelectedNode.Tag
        AddDebugComment("frmPad.mnuItemMoveToRoot_Click - " & CStr(iLevel) & " " & HelpLinks.GetTopicLevel(TreeView1.SelectedNode) & " " & _selectedTopicCode)
        cnSelect.Execute(SQLString)
        Dim intLastIndex As Integer
        intLastIndex = -1
        ' GetNodeCount(True) counts descendants at every depth, not just direct children. A leaf
        ' gives 0 and takes the short path, which only reloads the tree and reselects the topic.
        CNodes = TreeView1.SelectedNode.GetNodeCount(True)
        If CNodes = 0 Then
            cnSelect.Close()
            HelpLinks.PopulateTree(TreeView1, _topicRecords, False, gstrSortOrder)
            HelpLinks.SelectTopicNode(_selectedTopicCode, TreeView1, _viewMode)
            ' Any error while writing the status text, such as no node being selected after the
            ' reload, is swallowed so the busy cursor is still cleared.
            Try
                StatusBarControl.Panels(0).Text = LangText.GetString("Pad_Viewing") & " - " & TreeView1.SelectedNode.FullPath
            Catch
            End Try
            SetBusyCursor(Me, False)
            Exit Sub
        End If
        AddDebugComment("frmPad.mnuItemMoveToRoot_Click - cNodes=" & CNodes)
        ' The progress bar takes one step per descendant, so with 7 descendants it runs from 0 to
        ' 7.
        ProgressIndicator.Maximum = CNodes
        ProgressIndicator.Minimum = 0
        ProgressIndicator.Value = 0
        ' Dim x(CNodes) gives CNodes + 1 slots, numbered 0 through CNodes, which is one more than
        ' the number of descendants counted.
        Dim descendantNodes(CNodes) As TreeNode
        ' The walk starts at Nodes(0), the first child, and fills descendantNodes. The ReDim below
        ' depends on intLastIndex having been moved on from -1; if it were left at -1, the array
        ' would become empty and the loop would not run.
        HelpLinks.CollectSubtreeNodes(TreeView1.SelectedNode.Nodes(0), descendantNodes, intLastIndex, False)
        ' This trims the array to the last index left in intLastIndex, which starts at -1.
        ReDim Preserve descendantNodes(intLastIndex)
        Dim objThisNode As TreeNode
        For Each objThisNode In descendantNodes
            ' Each descendant's Level is recomputed from its node by HelpLinks.GetTopicLevel and
            ' written back, one UPDATE per row.
            iLevel = HelpLinks.GetTopicLevel(objThisNode)
            SQLString = "Update Topics set [Level] = " & CStr(iLevel) & " WHERE TopicCode='" & Replace(CStr(objThisNode.Tag), "'", "''") & "';"
            AddDebugComment("frmPad.mnuItemMoveToRoot_Click - " & iLevel & " " & _selectedTopicCode)
            cnSelect.Execute(SQLString)
            ProgressIndicator.Increment(1)
            intRowsSinceRepaint = (intRowsSinceRepaint + 1)
            ' The counter must exceed 10, so DoEvents runs after every 11 rows. This lets the
            ' progress bar repaint and the form respond, and then the counter restarts at 0.
            If intRowsSinceRepaint > 10 Then
                System.Windows.Forms.Application.DoEvents()
                intRowsSinceRepaint = 0
            End If
        Next
        ' The connection is closed before the reload, since PopulateTree is given _topicRecords
        ' rather than this connection.
        cnSelect.Close()
        AddDebugComment("frmPad.mnuItemMoveToRoot_Click - B4 populate")
        ProgressIndicator.Value = 0
        HelpLinks.PopulateTree(TreeView1, _topicRecords, False, gstrSortOrder)
        AddDebugComment("frmPad.mnuItemMoveToRoot_Click - AF populate")
        HelpLinks.SelectTopicNode(_selectedTopicCode, TreeView1, _viewMode)
        Try
            StatusBarControl.Panels(0).Text = LangText.GetString("Pad_Viewing") & " - " & TreeView1.SelectedNode.FullPath
        Catch
        End Try
        SetBusyCursor(Me, False)
        AddDebugComment("frmPad.mnuItemMoveToRoot_Click - Done")
    End Sub

    ''' <summary>
    ''' Records which panel was clicked and clears _panelClickHandled. The MouseUp handler reads
    ''' both values.
    ''' </summary>
    Private Sub OnStatusPanelClick(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles StatusBarControl.PanelClick
        ' ** INVESTIGATING STATUS BAR CLICK **
        _clickedStatusPanel = eventArgs.StatusBarPanel
        _panelClickHandled = False
    End Sub

    ''' <summary>
    ''' A right mouse-up acts only while _panelClickHandled is False, so each recorded panel click
    ''' can open the prompt at most once.
    ''' </summary>
    Private Sub OnStatusBarMouseUp(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles StatusBarControl.MouseUp
        ' *** Add a mechanism for bug testing
        If (eventArgs.Button = System.Windows.Forms.MouseButtons.Right) And (_panelClickHandled = False) Then
            Dim objIPBox As AppBasic.InputBox
            Dim objboxret As String
            Dim Bug_Reporting As BugReport
            ' Select Case True runs the first case that matches. The ProgressIndicator and
            ' _systemStatusPanel cases are empty, so only _rightMostStatusPanel opens the prompt.
            Select Case True
                Case _clickedStatusPanel Is ProgressIndicator
                Case _clickedStatusPanel Is _systemStatusPanel
                Case _clickedStatusPanel Is _rightMostStatusPanel
                    ' Pad details are written to the debug log, and DoEvents runs, before the
                    ' input box is displayed.
                    objIPBox = New AppBasic.InputBox
                    HelpLinks.AddPadDetailsToDebugLog()
                    Application.DoEvents()
                    Bug_Reporting = New BugReport
                    With Bug_Reporting
                        ' The BugReport form's Text serves as both the prompt and the title. Only
                        ' the exact reply "Report Problem" opens the report dialog.
                        objboxret = objIPBox.Display(.Text, .Text, "")
                        If objboxret = "Report Problem" Then
                            .Caption = LangText.GetString("Pad_mnuItemSubmitBugReport").Replace("&", "")
                            ' The report receives the system start time and an icon read from an
                            ' embedded resource stream of this assembly.
                            .SysStartTime = gdatSystemStart
                            .FormIcon = New System.Drawing.Icon(System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("IdeasPad.mcl32.ico"))
                            .ShowDialog()
                        End If
                    End With
            End Select
        End If
        ' This is set on every mouse-up, whatever the button, so a later mouse-up with no new
        ' PanelClick does nothing.
        _panelClickHandled = True
    End Sub

    ''' <summary>
    ''' Opening the highlight context menu shows the colour dialog, preset to the current highlight
    ''' colour. On OK, the colour is stored, the toolbar swatch is redrawn and the selection's back
    ''' colour is set.
    ''' </summary>
    Private Sub OnHighlightPopup(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _contextMenuHighlight.Popup
        AddDebugComment("frmPad.ctmHighlight_Popup")
        Dim intReturnCode As System.Windows.Forms.DialogResult
        With ColorPickerDialog
            .Color = _highlightColor
            '- Show it and if OK was chosen then apply the highlight colour
            intReturnCode = .ShowDialog()

            If intReturnCode = System.Windows.Forms.DialogResult.OK Then
                _highlightColor = .Color
                UpdateHighlightButton()
                ' LockWindowUpdate freezes drawing of the form while the colour is applied, and
                ' IntPtr.Zero unlocks it. Errors from SelectionBackColor are swallowed so the
                ' unlock always runs.
                LockWindowUpdate(Me.Handle)
                Try
                    SelectionBackColor(_secondaryEditor, _highlightColor, CHARFORMATRANGE.SCF_SELECTION, Editor)
                Catch
                End Try
                LockWindowUpdate(System.IntPtr.Zero)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Draws a 24-pixel swatch of _highlightColor into a new IPIconsPack image list and points
    ''' button 15 of band 2 at it. Drawing of the form is locked for the whole update.
    ''' </summary>
    Public Function UpdateHighlightButton()
        AddDebugComment("frmPad.UpdateHighLightButton")
        LockWindowUpdate(Me.Handle)
        Try
            Dim objIcons As IPIconsPack.Resource
            objIcons = New IPIconsPack.Resource
            ToolCoolbar.Bands(2).ImageList = objIcons.ilToolButtons256
            objIcons.ilToolButtons256.Images.Add(CreateGraphic(_highlightColor, 24))

            ' Count - 1 is the index of the image just added; for example, a list holding 40
            ' images gives index 39.
            ToolCoolbar.Bands(2).Buttons(15).ImageIndex = objIcons.ilToolButtons256.Images.Count - 1
        Catch
            ' Does not have a font toolbar
        End Try
        ' UpdateToolbarState runs even when the band or button is missing, and the unlock follows
        ' it.
        UpdateToolbarState()
        LockWindowUpdate(System.IntPtr.Zero)
    End Function

    ''' <summary>
    ''' Does nothing while a dialog with the Find/Replace caption is open. Otherwise it keeps the
    ''' selection's current style, or uses Regular when SelectionFont is Nothing, and passes the
    ''' chosen family with a size of 0.
    ''' </summary>
    Private Sub OnFontNameChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FontFamilyComboBox.SelectedIndexChanged
        If HelpLinks.IsDialogOpen(Me, LangText.GetString("Pad_mnuEditFindReplace").Replace("&", "")) = True Then Exit Sub
        AddDebugComment("frmPad.cboFontName_SelectedIndexChanged")
        Try
            Dim strFontName As String
            strFontName = FontFamilyComboBox.SelectedItem
            If Not ((Editor.SelectionFont) Is Nothing) Then
                Dim objFont As Font
                objFont = Editor.SelectionFont
                ApplyFontStyle(objFont.Style, strFontName, 0)
            Else
                ApplyFontStyle(FontStyle.Regular, strFontName, 0)
            End If
        Catch ex As Exception
            AddDebugComment("frmPad.cboFontName_SelectedIndexChanged - Error " & ex.ToString)
        End Try
        ' Focus goes back to the editor whether or not the font change succeeded.
        Editor.Focus()
    End Sub

    ''' <summary>
    ''' Applies the chosen size while keeping the selection's family and style. Under Option Strict
    ''' Off, the selected item is converted to Integer, and a failed conversion is logged by the
    ''' Catch.
    ''' </summary>
    Private Sub OnFontSizeChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FontSizeComboBox.SelectedIndexChanged
        If HelpLinks.IsDialogOpen(Me, LangText.GetString("Pad_mnuEditFindReplace").Replace("&", "")) = True Then Exit Sub
        AddDebugComment("frmPad.cboFontSize_SelectedIndexChanged")
        Try

            Dim intFontSize As Integer
            intFontSize = FontSizeComboBox.SelectedItem
            If Not ((Editor.SelectionFont) Is Nothing) Then
                Dim objFont As Font
                objFont = Editor.SelectionFont
                ApplyFontStyle(objFont.Style, objFont.FontFamily.Name.ToString(), intFontSize)
            Else
                ' With no selection font, Nothing is passed as the family name.
                ApplyFontStyle(FontStyle.Regular, Nothing, intFontSize)
            End If
        Catch ex As Exception
            AddDebugComment("frmPad.cboFontSize_SelectedIndexChanged - Error " & ex.ToString)
        End Try
        Editor.Focus()
        UpdateToolbarState()
    End Sub

    ''' <summary>
    ''' Leaving either combo box with the mouse hands focus back to the editor.
    ''' </summary>
    Private Sub OnFontNameMouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FontFamilyComboBox.MouseLeave
        Editor.Focus()
    End Sub
    Private Sub OnFontSizeMouseLeave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FontSizeComboBox.MouseLeave
        Editor.Focus()
    End Sub

    ''' <summary>
    ''' Moving up passes blnDescending True, so the topic swaps with the sibling whose SeqNum is the
    ''' next lower one.
    ''' </summary>
    Private Sub OnMoveBranchUpClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemMoveBranchUp.Click
        If ConfirmSortOrderChange() = False Then Exit Sub
        ChangeTopicSeqNum(TreeView1.SelectedNode.Tag, gintMoveBranchIncr, True)
    End Sub

    Private Sub OnMoveBranchDownClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemMoveBranchDown.Click
        If ConfirmSortOrderChange() = False Then Exit Sub
        ChangeTopicSeqNum(TreeView1.SelectedNode.Tag, gintMoveBranchIncr, False)
    End Sub

    ''' <summary>
    ''' Swaps SeqNum between the topic and its nearest sibling in the chosen direction, then
    ''' rebuilds the tree and reselects the topic.
    ''' </summary>
    Private Sub ChangeTopicSeqNum(ByVal strTopicCode As String, ByVal intIncrement As Integer, ByVal blnDescending As Boolean)

        Dim cnSelect As Connection
        Dim rsTopicCheck As Recordset
        ' Variables used in the subroutine
        Const Sel_SeqNum_Title As String = "SELECT TopicCode, Trim(ParentTopicCode & '') AS Expr1, SeqNum, Title FROM Topics WHERE(((Trim(ParentTopicCode & ''))=Trim((SELECT  ParentTopicCode  FROM Topics WHERE TopicCode='"
        Const Order_BySeqNum As String = "';) & ''))) ORDER BY SeqNum"
        Const Order_BySeqNumInv As String = " DESC;"

        AddDebugComment("frmPad.ChangeTopicSeqNum " & intIncrement & " " & blnDescending)

        cnSelect = New Connection
        cnSelect = New Connection
        cnSelect.Open(gstrConnectionString)

        Dim CurrentSeqNum As String
        Dim NextTopicCode As String
        Dim NextSeqNum As String
        Dim strSQL As String

        ' The topic code, with its quotes doubled, is placed inside the subquery. DESC is added
        ' for a move up, so the loop walks from high SeqNum to low.
        strSQL = Sel_SeqNum_Title & Replace(strTopicCode, "'", "''") & Order_BySeqNum
        If blnDescending Then
            strSQL = strSQL & Order_BySeqNumInv
        Else
            strSQL = strSQL & ";"
        End If
        rsTopicCheck = New Recordset
        CurrentSeqNum = ""
        NextTopicCode = ""
        NextSeqNum = ""
        rsTopicCheck.Open(strSQL, cnSelect, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

        With rsTopicCheck
            ' Rows read before the topic itself are skipped because CurrentSeqNum stays empty
            ' until the topic is found. After that, the first row strictly beyond its SeqNum is
            ' taken, and equal values are passed over. For example, moving 20 up among 10, 20 and
            ' 30 visits 30, then 20, then picks 10.
            Do While Not .EOF
                If strTopicCode = .Fields("TopicCode").Value Then
                    ' Matched the desired topic move node, take note of key attributes
                    CurrentSeqNum = .Fields("SeqNum").Value
                End If
                If CurrentSeqNum <> "" Then
                    If blnDescending Then
                        ' Descending order, find the next lower one
                        If CInt(.Fields("SeqNum").Value) < CInt(CurrentSeqNum) Then
                            NextTopicCode = .Fields("TopicCode").Value
                            NextSeqNum = .Fields("SeqNum").Value
                            Exit Do
                        End If
                    Else
                        ' Ascending order, find the next higher one
                        If CInt(.Fields("SeqNum").Value) > CInt(CurrentSeqNum) Then
                            NextTopicCode = .Fields("TopicCode").Value
                            NextSeqNum = .Fields("SeqNum").Value
                            Exit Do
                        End If
                    End If
                End If
                .MoveNext()
            Loop
        End With
        rsTopicCheck.Close()
        ' If the topic is already first or last in that direction, nothing is written, but the
        ' tree is still rebuilt. Otherwise the values are exchanged: with 20 and 10, the topic
        ' gets 10 and its neighbour gets 20.
        If (NextSeqNum <> "") And (NextTopicCode <> "") Then
            ' Swapping topics around so we switch not increment
            cnSelect.Execute("update Topics set Seqnum=" & NextSeqNum & " where TopicCode='" & Replace(strTopicCode, "'", "''") & "';")
            cnSelect.Execute("update Topics set Seqnum=" & CurrentSeqNum & " where TopicCode='" & Replace(NextTopicCode, "'", "''") & "';")
        End If

        cnSelect.Close()

        ' The busy cursor is set only after the database work, covering just the tree rebuild.
        SetBusyCursor(Me, True)
        _suppressRefresh = True
        ' The topic is flagged as changing so that it can be refreshed again
        HelpLinks.PopulateTree(TreeView1, _topicRecords, False, gstrSortOrder)
        _suppressRefresh = False
        SetBusyCursor(Me, False)

        ' Re-select the topic in the redisplayed tree
        HelpLinks.SelectTopicNode(strTopicCode, TreeView1, _viewMode)

    End Sub

    ''' <summary>
    ''' Both handlers confirm the sort order first and differ only in the blnToTop flag.
    ''' </summary>
    Private Sub OnMoveTopicToTopClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemMoveBranchTop.Click
        If ConfirmSortOrderChange() = False Then Exit Sub
        SetTopicSeqAtEnd(TreeView1.SelectedNode.Tag, True)
    End Sub

    Private Sub OnMoveTopicToBottomClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menuItemMoveBranchBottom.Click
        If ConfirmSortOrderChange() = False Then Exit Sub
        SetTopicSeqAtEnd(TreeView1.SelectedNode.Tag, False)
    End Sub

    ''' <summary>
    ''' Places the topic before or after all its siblings by giving it their Min SeqNum minus 10, or
    ''' their Max plus 10. For example, with siblings at 10 through 50, moving to the top gives 0
    ''' and moving to the bottom gives 60. The topic's own value is part of the Min or Max.
    ''' </summary>
    Private Sub SetTopicSeqAtEnd(ByVal strTopicCode As String, ByVal blnToTop As Boolean)

        AddDebugComment("frmPad.UpdateSeqTopOrBottom " & blnToTop)

        Dim cnSelect As Connection
        cnSelect = New Connection
        cnSelect = New Connection
        cnSelect.Open(gstrConnectionString)

        Dim intNewSeqNum As Integer
        Dim rsTopicCheck As Recordset
        Dim strSQL As String
        Dim strMinMax As String = "Min"
        If Not blnToTop Then
            strMinMax = "Max"
        End If

        strSQL = "SELECT " & strMinMax & "(SeqNum) AS MinMaxOfSeqNum FROM Topics WHERE (((Trim([ParentTopicCode] & ''))=Trim((SELECT  ParentTopicCode  FROM Topics WHERE TopicCode='" & Replace(strTopicCode, "'", "''") & "';) & '')))"
        rsTopicCheck = New Recordset
        rsTopicCheck.Open(strSQL, cnSelect, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)

        With rsTopicCheck
            ' If no row comes back, intNewSeqNum keeps its default of 0, and that value is
            ' written.
            If Not .EOF Then
                intNewSeqNum = CInt(.Fields("MinMaxOfSeqNum").Value)
                If blnToTop Then
                    intNewSeqNum = intNewSeqNum - 10
                Else
                    intNewSeqNum = intNewSeqNum + 10
                End If
            End If
        End With
        rsTopicCheck.Close()

        cnSelect.Execute("update Topics set Seqnum=" & CStr(intNewSeqNum) & " where TopicCode='" & Replace(strTopicCode, "'", "''") & "';")
        cnSelect.Close()

        SetBusyCursor(Me, True)
        _suppressRefresh = True
        HelpLinks.PopulateTree(TreeView1, _topicRecords, False, gstrSortOrder)
        _suppressRefresh = False
        SetBusyCursor(Me, False)

        HelpLinks.SelectTopicNode(strTopicCode, TreeView1, _viewMode)
    End Sub

    ''' <summary>
    ''' Returns True unless the tree is sorted ALPHA and the user answers No. A Yes saves SEQNUM
    ''' both to the settings and to gstrSortOrder before the move runs.
    ''' </summary>
    Private Function ConfirmSortOrderChange() As Boolean
        ' Check current sort order
        ' IF ALPHA LET USER CHOOSE WHAT HE WANTS
        ' Choosing ok resets sort order to seq so that his work can be moved
        ConfirmSortOrderChange = True
        If gstrSortOrder = "ALPHA" Then
            Dim objResult As System.Windows.Forms.DialogResult
            ' In the localized text, [Program] becomes the program name, [CR2] becomes a blank
            ' line and [CR] becomes a single line break.
            objResult = MessageBox.Show(LangText.GetString("Pad_SortAlphaToSeqMsg").Replace("[Program]", Base.gProgName) _
            .Replace("[CR2]", Environment.NewLine & Environment.NewLine) _
            .Replace("[CR]", Environment.NewLine), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If objResult = System.Windows.Forms.DialogResult.Yes Then
                SaveSetting("Tree Sort Order", "SEQNUM")
                gstrSortOrder = "SEQNUM"
            Else
                ConfirmSortOrderChange = False
            End If
        End If
    End Function

    ''' <summary>
    ''' Looks in a Spelling folder beside the executing assembly. Only when that folder holds
    ''' exactly one file, of any type, is the file's name saved as DictionaryFile. No files or
    ''' several files leave the setting alone, and so does a missing folder.
    ''' </summary>
    Public Sub SetDefaultDictionary()
        Const consTrue As Boolean = True
        Dim strRegistryDictionaryFilename As String
        AddDebugComment("frmPad.SetDefDictionaryWhenBlank")
        Dim strInstallPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location) & "\Spelling\"
        If Directory.Exists(strInstallPath) = consTrue Then
            Dim dictionaryFiles As String()
            dictionaryFiles = System.IO.Directory.GetFiles(strInstallPath)
            If dictionaryFiles.Length = 1 Then
                ' At this point there is only one dictionary, so make it the default
                strRegistryDictionaryFilename = Path.GetFileName(dictionaryFiles(0))
                SaveSetting("DictionaryFile", strRegistryDictionaryFilename)
            End If
        End If
    End Sub

    Public Sub ReservedHook()
    End Sub

    Private Function IsFontStyleSupported(ByVal ReqFont As FontFamily, ByVal CheckStyle As System.Drawing.FontStyle) As Boolean
        IsFontStyleSupported = True
        If ((CheckStyle And FontStyle.Regular) = FontStyle.Regular) AndAlso Not (ReqFont.IsStyleAvailable(FontStyle.Regular)) Then
            IsFontStyleSupported = False
        End If
        If ((CheckStyle And FontStyle.Bold) = FontStyle.Bold) AndAlso Not (ReqFont.IsStyleAvailable(FontStyle.Bold)) Then
            IsFontStyleSupported = False
        End If
        If ((CheckStyle And FontStyle.Italic) = FontStyle.Italic) AndAlso Not (ReqFont.IsStyleAvailable(FontStyle.Italic)) Then
            IsFontStyleSupported = False
        End If
        If ((CheckStyle And FontStyle.Underline) = FontStyle.Underline) AndAlso Not (ReqFont.IsStyleAvailable(FontStyle.Underline)) Then
            IsFontStyleSupported = False
        End If
        If ((CheckStyle And FontStyle.Strikeout) = FontStyle.Strikeout) AndAlso Not (ReqFont.IsStyleAvailable(FontStyle.Strikeout)) Then
            IsFontStyleSupported = False
        End If
    End Function

    ''' <summary>
    ''' Does nothing when SelectionFont is Nothing. Otherwise it refreshes the enabled and pushed
    ''' state of the Bold, Italic and Underline buttons and, unless noFontSize is True, the two font
    ''' combo boxes.
    ''' </summary>
    Public Sub UpdateFormattingButtons(Optional ByVal clearPushed As Boolean = False, Optional ByVal noFontSize As Boolean = False)

        If Editor.SelectionFont IsNot Nothing Then
            Dim boolBold As Boolean = False
            Dim boolItalic As Boolean = False
            Dim boolcanfontBold As Boolean
            Dim boolcanfontItalic As Boolean
            Dim boolcanfontUnderline As Boolean
            Dim boolUnderLine As Boolean = False

            ' With clearPushed True, every button is shown unpushed, but the enabled states are still
            ' refreshed.
            If clearPushed = False Then
                boolBold = Editor.SelectionFont.Bold
                boolItalic = Editor.SelectionFont.Italic
                boolUnderLine = Editor.SelectionFont.Underline
            End If

            boolcanfontBold = IsFontStyleSupported(Editor.SelectionFont.FontFamily, FontStyle.Bold)
            boolcanfontItalic = IsFontStyleSupported(Editor.SelectionFont.FontFamily, FontStyle.Italic)
            boolcanfontUnderline = IsFontStyleSupported(Editor.SelectionFont.FontFamily, FontStyle.Underline)

            ' Buttons are found through FindToolbarButtonIndex by their key. A family that lacks a
            ' style disables the button for that style.
            ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Bold", FontToolbarButton.Font)).Enabled = boolcanfontBold
            ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Italics", FontToolbarButton.Font)).Enabled = boolcanfontItalic
            ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Underlined", FontToolbarButton.Font)).Enabled = boolcanfontUnderline

            ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Bold", FontToolbarButton.Font)).Pushed = boolBold
            ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Italics", FontToolbarButton.Font)).Pushed = boolItalic
            ToolCoolbar.Bands(2).Buttons(FindToolbarButtonIndex("Font Underlined", FontToolbarButton.Font)).Pushed = boolUnderLine

            If noFontSize = False Then
                Dim strFontName As String
                ' Make sure font size is checked and adjusted
                Dim fntSize As Single = CInt(Editor.SelectionFont.Size)
                strFontName = Editor.SelectionFont.FontFamily.Name
                FontFamilyComboBox.Text = strFontName
                FontSizeComboBox.Text = CStr(fntSize)
            End If
        End If
    End Sub

    Public Sub SetBackcolors()
    End Sub

    ''' <summary>
    ''' Background painting is handed to a new Painting object on each call, and every call is
    ''' logged.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal pevent As System.Windows.Forms.PaintEventArgs)
        AddDebugComment("frmPad.OnPaintBackground")
        Dim objPainting As Painting
        objPainting = New Painting
        objPainting.PaintBackground(pevent, Me)
    End Sub
End Class
