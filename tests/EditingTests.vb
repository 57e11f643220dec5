Imports Xunit

''' <summary>Editing a topic's text: Edit, Format, Insert and View menus, the font tool bar band and links.</summary>
Public Class EditingTests
    ''' <summary>A window on a new pad with topics One and Two, One open and the editor focused.</summary>
    Private Shared Function OpenTopic(ByVal strText As String) As PadForm
        ' Starting from an empty pad makes One and Two the only roots, so Nodes(0) and Nodes(1)
        ' below always mean One and Two.
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        For Each lstrTitle As String In {"One", "Two"}
            AddRoot(lfrm, lstrTitle)
        Next
        ' Selecting One loads it into the editor, and the editor is focused before the text is
        ' set, so the text counts as an edit of the open topic.
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
        lfrm.Editor.Focus()
        lfrm.Editor.Text = strText
        ' Clearing the undo list makes the given text the starting point, so an Undo in a test can
        ' only take back steps that test made.
        lfrm.Editor.ClearUndo()
        Return lfrm
    End Function

    ''' <summary>Picks red among the colour dialog's base colours and accepts.</summary>
    Private Shared Sub PickRed(ByVal frm As Form)
        ' The swatch is found through its private colour field and compared by ARGB, because Color
        ' equality also compares how a colour was named, not only its value.
        Dim lctl As Control = TestPad.AllControls(frm).First(Function(c) c.GetType.Name = "SmallColorControl" AndAlso CType(c.GetType.GetField("internalcolor", Hidden).GetValue(c), Color).ToArgb = Color.Red.ToArgb)
        ' A click raised on the swatch picks it as the mouse would; OK then accepts the dialog
        ' with red.
        Raise(lctl, "OnClick", EventArgs.Empty)
        TestPad.Clicked("OK")(frm)
    End Sub

    ''' <summary>
    ''' Selecting a single character makes SelectionFont report that character alone; the selection
    ''' is left on it, which callers then read from.
    ''' </summary>
    Private Shared Function CharFont(ByVal rtb As WinOnly.ExRichTextBox, ByVal intAt As Integer) As Font
        rtb.Select(intAt, 1)
        Return rtb.SelectionFont
    End Function

    <Fact>
    Public Sub EditMenuCutsPastesUndoesRedoesAndDeletes()
        Dim lfrm As PadForm = OpenTopic("hello big world")
        Dim led As WinOnly.ExRichTextBox = lfrm.Editor
        ' Characters 6 to 9 are "big ", so cutting them leaves "hello world" and puts "big " on
        ' the clipboard.
        led.Select(6, 4)
        lfrm._menuEditCut.PerformClick()
        Assert.Equal("hello world", led.Text)
        ' Pasting at position 0 puts "big " before "hello", giving "big hello world".
        led.Select(0, 0)
        lfrm._menuEditPaste.PerformClick()
        Assert.Equal("big hello world", led.Text)
        ' Selecting the Edit menu is what updates the Undo and Redo items, so it comes before
        ' their Enabled states are read.
        lfrm._menuEdit.PerformSelect()
        Assert.True(lfrm._menuEditUndo.Enabled)
        Assert.False(lfrm._menuEditRedo.Enabled)
        lfrm._menuEditUndo.PerformClick()
        Assert.Equal("hello world", led.Text)
        Assert.True(lfrm._menuEditRedo.Enabled)
        lfrm._menuEditRedo.PerformClick()
        Assert.Equal("big hello world", led.Text)
        led.Select(0, 0)
        ' A drop raised with text data at the caret inserts it as a paste does, so "dropped "
        ' lands at position 0.
        Raise(led, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.Text, "dropped "), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal("dropped big hello world", led.Text)
        ' Select All followed by Delete must leave the box empty, not just clear the selection.
        lfrm._menuEditSelectAll.PerformClick()
        lfrm._menuEditDelete.PerformClick()
        Assert.Equal("", led.Text)
        TestPad.CloseWindow(lfrm)
    End Sub

    ''' <summary>
    ''' Ctrl+Z pressed in the editor as the main window has it: its shortcuts first, then the box
    ''' (Mono's reads Ctrl from its own record of the keys held down).
    ''' </summary>
    Private Shared Sub PressCtrlZ(ByVal frm As PadForm)
        ' Mono's X11 driver keeps the keys held down in a table on its keyboard object, reached by
        ' reflection because both the driver type and its fields are not public.
        Dim lasm As Reflection.Assembly = GetType(Form).Assembly
        Dim lobjKeyboard As Object = lasm.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing)
        Dim lbytHeld() As Byte = CType(lobjKeyboard.GetType.GetField("key_state_table", Hidden).GetValue(lobjKeyboard), Byte())
        ' Setting the high bit of the Control entry marks Ctrl as held, so the Z below is read as
        ' Ctrl+Z.
        lbytHeld(Keys.ControlKey) = &H80
        ' &H100 is the key-down message, with Z as its key code and no extra flags.
        Dim lmsg As Message = Message.Create(frm.Editor.Handle, &H100, New IntPtr(Keys.Z), IntPtr.Zero)
        ' PreProcessMessage gives the form's shortcuts the first chance; only when none takes the
        ' key does the box's own WndProc get the message.
        If Not frm.Editor.PreProcessMessage(lmsg) Then GetType(RichTextBox).GetMethod("WndProc", Hidden).Invoke(frm.Editor, {lmsg})
        ' The Control entry is cleared afterwards so the held Ctrl does not carry into later key
        ' handling.
        lbytHeld(Keys.ControlKey) = 0
    End Sub

    <Fact>
    Public Sub UndoAfterOpeningAnotherTopicTakesBackOnlyThisTopicsEdit()
        Dim lfrm As PadForm = OpenTopic("alpha text")
        Dim led As WinOnly.ExRichTextBox = lfrm.Editor
        ' Opening Two and typing there puts an edit from another topic into the box's own undo
        ' history.
        TestPad.ClickTopic(lfrm, lfrm.TreeView1.Nodes(1))
        led.Focus()
        led.SelectedText = "beta words"
        TestPad.ClickTopic(lfrm, lfrm.TreeView1.Nodes(0))
        led.Focus()
        led.Select(led.TextLength, 0)
        ' Back on One, appending "X" at the end gives "alpha textX", which the menu's Undo must
        ' turn back into "alpha text".
        led.SelectedText = "X"
        lfrm._menuEdit.PerformSelect()
        lfrm._menuEditUndo.PerformClick()
        Assert.Equal("alpha text", led.Text)
        ' Undo is greyed now, so Ctrl+Z reaches the box.
        PressCtrlZ(lfrm)
        ' Ctrl+Z reaching the box must leave One's text as it is, so nothing typed in Two can be
        ' undone into One.
        Assert.Equal("alpha text", led.Text)
        ' Leaving One and coming back reloads it from the pad, showing the stored text is
        ' unchanged as well.
        TestPad.ClickTopic(lfrm, lfrm.TreeView1.Nodes(1))
        TestPad.ClickTopic(lfrm, lfrm.TreeView1.Nodes(0))
        Assert.Equal("alpha text", led.Text)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub FontBandFormatsTheSelectionAndTheTopicKeepsIt()
        ' The vbLf line break puts the second line at index 16, which the alignment step below
        ' relies on.
        Dim lfrm As PadForm = OpenTopic("hello big world" & vbLf & "second line")
        Dim led As WinOnly.ExRichTextBox = lfrm.Editor
        For Each lstrTag As String In {"Font Bold", "Font Italics", "Font Underlined", "Font Colour", "Highlight"}
            ' The same three characters "big" are reselected before each button, so every format
            ' lands on exactly them.
            led.Select(6, 3)
            ' The colour button opens the colour dialog, so its answer is queued before the click.
            If lstrTag = "Font Colour" Then TestPad.Answer(AddressOf PickRed)
            ClickButton(lfrm, 2, lstrTag)
        Next
        ' The Bold button stays pushed while the selection is bold.
        Assert.True(Button(lfrm, 2, "Font Bold").Pushed)
        ' Mono's box keeps the highlight only while shown (its RTF has none), so it is checked here.
        led.Select(6, 3)
        Assert.Equal(Color.Yellow.ToArgb, led.SelectionBackColor.ToArgb)
        ' Index 18 lies inside "second line", so Align Centre applies to that paragraph and not
        ' the first.
        led.Select(18, 2)
        ClickButton(lfrm, 2, "Align Centre")
        Assert.Equal(HorizontalAlignment.Center, led.SelectionAlignment)
        ' With "hello" selected, choosing 14 in the size box sizes only those five characters.
        led.Select(0, 5)
        lfrm.FontSizeComboBox.SelectedItem = 14
        ' Background opens the same colour dialog but colours the whole box rather than the
        ' selection.
        TestPad.Answer(AddressOf PickRed)
        lfrm.FormatBackground.PerformClick()
        Assert.Equal(Color.Red.ToArgb, led.BackColor.ToArgb)

        ' Moving to Two and back to One with the tree focused saves One and reloads it, so the
        ' checks below read the stored formatting.
        lfrm.TreeView1.Focus()
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(1)
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
        Assert.Equal("hello big world" & vbLf & "second line", led.Text.TrimEnd())
        ' Characters 6 to 8 are "big" and must carry all three styles and red; CharFont leaves
        ' each one selected for the SelectionColor check.
        For intAt As Integer = 6 To 8
            Assert.Equal(FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline, CharFont(led, intAt).Style)
            Assert.Equal(Color.Red.ToArgb, led.SelectionColor.ToArgb)
        Next
        ' Character 9 is the space after "big", outside the formatted run, so it stays regular.
        Assert.Equal(FontStyle.Regular, CharFont(led, 9).Style)
        ' Character 4 is the last letter of "hello", the run sized from the combo box.
        Assert.Equal(14, CInt(CharFont(led, 4).Size))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub BoldTurnsEachCharacterOfAMixedSelectionTheOtherWay()
        ' Runs of several characters: Mono's box loses the format of a one-character run read from RTF.
        Dim lfrm As PadForm = OpenTopic("one two three four")
        Dim led As WinOnly.ExRichTextBox = lfrm.Editor
        ' Making "two" bold first turns the selection 0 to 12, "one two three", into a mix of bold
        ' and plain.
        led.Select(4, 3)
        led.SelectionFont = New Font(led.Font, FontStyle.Bold)
        led.Select(0, 13)
        ClickButton(lfrm, 2, "Font Bold")
        Assert.Equal("one two three four", led.Text)
        ' One mark per character: spaces stay spaces, bold is 1, plain is 0; "one" and "three"
        ' flip to bold, "two" flips to plain, and "four", outside the selection, stays plain.
        Assert.Equal("111 000 11111 0000", String.Concat(Enumerable.Range(0, 18).Select(Function(i) If(led.Text(i) = " "c, " ", If(CharFont(led, i).Bold, "1", "0")))))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub ChangeCaseWorksEachWayOnMixedText()
        Dim lfrm As PadForm = OpenTopic("hELLO wORLD. tWO o'NEIL")
        Dim led As WinOnly.ExRichTextBox = lfrm.Editor
        ' Each item runs on the text left by the one before, so the last row turns "Hello World.
        ' Two O'neil" into "Hello world. Two o'neil".
        For Each lobjCase In {Tuple.Create(lfrm.FormatChangeCaseUpper, "HELLO WORLD. TWO O'NEIL"),
                              Tuple.Create(lfrm.FormatChangeCaseLower, "hello world. two o'neil"),
                              Tuple.Create(lfrm.FormatChangeCaseProper, "Hello World. Two O'neil"),
                              Tuple.Create(lfrm.FormatChangeCaseToggle, "Hello world. Two o'neil")}
            led.SelectAll()
            lobjCase.Item1.PerformClick()
            Assert.Equal(lobjCase.Item2, led.Text)
        Next
        ' Each item's caption is written in the case the item makes.
        For Each lobjItem As MenuItem In lfrm.FormatChangeCase.MenuItems
            ' The caption, stripped of its & accelerator and lowercased, is the input, so the item
            ' must give back its own caption.
            led.Text = lobjItem.Text.Replace("&", "").ToLower
            led.SelectAll()
            lobjItem.PerformClick()
            Assert.Equal(lobjItem.Text.Replace("&", ""), led.Text)
        Next
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub InsertMenuPutsInDateSymbolAndLinks()
        Dim lfrm As PadForm = OpenTopic("")
        Dim led As WinOnly.ExRichTextBox = lfrm.Editor
        ' The date dialog is accepted as it opens; the expected text uses the short date pattern
        ' "d".
        TestPad.Answer(AddressOf TestPad.Accept)
        lfrm.InsertDateTime.PerformClick()
        ' The symbol dialog's button named chr169 is clicked before accepting, which the assert
        ' below expects as ©.
        TestPad.Answer(Sub(f)
                           TestPad.AllControls(f).OfType(Of Button).First(Function(b) b.Name = "chr169").PerformClick()
                           TestPad.Accept(f)
                       End Sub)
        lfrm.InsertSymbol.PerformClick()
        TestPad.Answer(TestPad.Typed("http://example.com/a"))
        lfrm.InsertHyperlink.PerformClick()
        ' A file path with a space comes out as a file URI with the space written as %20.
        TestPad.Answer(TestPad.Typed("/tmp/a b.txt"))
        lfrm.InsertLinkToFile.PerformClick()
        TestPad.Answer(TestPad.Typed("me@example.com"))
        lfrm.InsertQuickLink.PerformClick()
        ' All five inserts land one after another at the caret, with no separator between them.
        Assert.Equal(Date.Now.ToString("d") & "©http://example.com/afile:///tmp/a%20b.txtmailto:me@example.com", led.Text)
        ' One Undo takes back only the last insert, the mail link.
        lfrm._menuEditUndo.PerformClick()
        Assert.Equal(Date.Now.ToString("d") & "©http://example.com/afile:///tmp/a%20b.txt", led.Text)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub ClickingATopicLinkOpensThatTopic()
        Dim lfrm As PadForm = OpenTopic("")
        Dim lnodTwo As TreeNode = lfrm.TreeView1.Nodes(1)
        Raise(lfrm.Editor, "OnLinkClicked", New LinkClickedEventArgs("http://IdeasPadTopic:" & CStr(lnodTwo.Tag)))
        Assert.Same(lnodTwo, lfrm.TreeView1.SelectedNode)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub ViewMenuTogglesBandsWordWrapAndAlwaysOnTop()
        Dim lfrm As PadForm = OpenTopic("")
        ' The band's visibility is compared with its starting state, so the check holds whichever
        ' way it starts.
        Dim lblnShown As Boolean = lfrm.ToolCoolbar.Bands(2).Visible
        lfrm._menuViewToolbar3.PerformClick()
        Assert.NotEqual(lblnShown, lfrm.ToolCoolbar.Bands(2).Visible)
        ' Band 3 is moved 40 pixels to the right; Reset must put it back at its recorded place.
        Dim lptPlace As Point = lfrm.ToolCoolbar.Bands(3).Location
        lfrm.ToolCoolbar.Bands(3).Location = New Point(lptPlace.X + 40, lptPlace.Y)
        lfrm._menuViewToolbarReset.PerformClick()
        Assert.Equal(lptPlace, lfrm.ToolCoolbar.Bands(3).Location)
        Dim lblnWrap As Boolean = lfrm.Editor.WordWrap
        lfrm._menuViewWordWrap.PerformClick()
        Assert.NotEqual(lblnWrap, lfrm.Editor.WordWrap)
        lfrm.ViewAlwaysOnTop.PerformClick()
        Assert.True(lfrm.TopMost)
        TestPad.CloseWindow(lfrm)
        ' A new window must open on top too, so the setting outlives the window that set it.
        lfrm = TestPad.OpenWindow()
        Assert.True(lfrm.TopMost)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesTheCharacterAfterTheCaretOnlyInTheEditor()
        Dim lfrm As PadForm = OpenTopic("abc")
        lfrm.Editor.Select(1, 0)
        ' The same key-down message with Delete is passed both as the message and as the key data,
        ' to ProcessCmdKey reached by reflection.
        Dim lobjArgs() As Object = {Message.Create(lfrm.Editor.Handle, &H100, New IntPtr(Keys.Delete), IntPtr.Zero), Keys.Delete}
        ' Handled, so the box does not delete a second character.
        Assert.True(CBool(GetType(PadForm).GetMethod("ProcessCmdKey", Hidden).Invoke(lfrm, lobjArgs)))
        ' With the caret at 1 only "b" goes, so "abc" becomes "ac".
        Assert.Equal("ac", lfrm.Editor.Text)
        ' With the tree focused the same key must leave the editor's text alone.
        lfrm.TreeView1.Focus()
        GetType(PadForm).GetMethod("ProcessCmdKey", Hidden).Invoke(lfrm, lobjArgs)
        Assert.Equal("ac", lfrm.Editor.Text)
        TestPad.CloseWindow(lfrm)
    End Sub
End Class
