Imports Xunit

''' <summary>Find and replace, the search box, Find Template Topic, bookmarks and spelling.</summary>
Public Class FindingTests
    ''' <summary>
    ''' The topic is found by title, so titles passed in should differ; First takes the earliest
    ''' match. Focus returns to the tree once the text is set.
    ''' </summary>
    Private Shared Sub AddTopic(ByVal frm As PadForm, ByVal strTitle As String, ByVal strText As String)
        AddRoot(frm, strTitle)
        frm.TreeView1.SelectedNode = frm.TreeView1.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = strTitle)
        frm.Editor.Focus()
        frm.Editor.Text = strText
        frm.TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' A control matches by Name or by its caption without &amp;, so buttons can be named by label
    ''' and text boxes by name; the first match in AllControls order wins.
    ''' </summary>
    Private Shared Function Control(Of T As Control)(ByVal frm As Form, ByVal strName As String) As T
        Return TestPad.AllControls(frm).OfType(Of T)().First(Function(c) c.Name = strName OrElse c.Text.Replace("&", "") = strName)
    End Function

    Private Shared Sub ClickSearch(ByVal frm As PadForm, ByVal strText As String)
        ' The text is set in the box first, because the Search button on band 3 searches for
        ' whatever the box holds.
        frm._searchComboBox.Text = strText
        ClickButton(frm, 3, "Search")
    End Sub

    Private Shared Sub WaitFor(ByVal cond As Func(Of Boolean))
        ' Pumps events until the condition holds or ten seconds pass; a timeout returns silently
        ' and leaves the caller's asserts to fail.
        Dim ldatUntil As Date = Date.Now.AddSeconds(10)
        While Not cond() AndAlso Date.Now < ldatUntil
            Application.DoEvents()
        End While
    End Sub

    Private Shared Function Spell(ByVal frm As PadForm) As Form
        frm._menuToolsSpelling.PerformClick()
        ' Exactly one spelling dialog must be open, or Single throws.
        Dim ldlg As Form = Application.OpenForms.OfType(Of RTFStand.spellchecker)().Single()
        ' Waits until the dialog either closes by itself or shows a flagged word in txtWord.
        WaitFor(Function() ldlg.IsDisposed OrElse Control(Of TextBox)(ldlg, "txtWord").Text <> "")
        Return ldlg
    End Function

    Private Shared Function Results(ByVal f As Form) As String
        ' Groups are joined by "|" and each group's topic titles by ",", so an empty group leaves
        ' an empty segment, as in "Apple tart|".
        Return String.Join("|", CType(f, FindResults).TreeView1.Nodes.Cast(Of TreeNode)().Select(Function(g) String.Join(",", g.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))))
    End Function

    <Fact>
    Public Sub ReplaceAllReplacesEveryMatchInTheTopic()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        ' "cat" and "Cat" both become "bird" below, so Replace All here matches regardless of
        ' case.
        AddTopic(lfrm, "Pets", "cat and Cat and dog")
        lfrm._menuEditFindReplace.PerformClick()
        Dim ldlg As Form = Application.OpenForms.OfType(Of RTFStand.ReplaceDialog)().Single()
        Control(Of TextBox)(ldlg, "txtFind").Text = "cat"
        Control(Of TextBox)(ldlg, "txtReplace").Text = "bird"
        Control(Of Button)(ldlg, "Replace All").PerformClick()
        ldlg.Close()
        ' TrimEnd drops any line break the box keeps after the text.
        Assert.Equal("bird and bird and dog", lfrm.Editor.Text.TrimEnd())
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub SearchFindsTitlesAndTextsAndOpensTheChosenTopic()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Apple tart", "pastry")
        AddTopic(lfrm, "Banana", "yellow")
        AddTopic(lfrm, "Cherry", "red like an apple")
        ' Apple tart is selected first, so a search answered with Close must leave it selected.
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
        Dim lstrGroups As String = ""
        ' The results answer records the groups, picks the first topic of the second group, and
        ' goes to it.
        Dim lGoTo As Action(Of Form) = Sub(f)
                                           lstrGroups = Results(f)
                                           CType(f, FindResults).TreeView1.SelectedNode = CType(f, FindResults).TreeView1.Nodes(1).Nodes(0)
                                           Control(Of Button)(f, "Go To").PerformClick()
                                       End Sub
        ' Answers are used in order: the "banana" search gets Close and the "apple" search gets
        ' lGoTo.
        TestPad.Answer(TestPad.Clicked("Close"), lGoTo)
        ClickSearch(lfrm, "banana")
        Assert.Equal("Apple tart", lfrm.TreeView1.SelectedNode.Text)
        ClickSearch(lfrm, "apple")
        ' "Apple tart" is found in the title group and "Cherry" through its text, both regardless
        ' of case.
        Assert.Equal("Apple tart|Cherry", lstrGroups)
        Assert.Equal("Cherry", lfrm.TreeView1.SelectedNode.Text)
        Assert.Equal("red like an apple", lfrm.Editor.Text.TrimEnd())
        ' Both search terms are kept in the box's list, in the order asserted.
        Assert.Equal("apple,banana", String.Join(",", lfrm._searchComboBox.Items.Cast(Of String)()))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub FindTopicSearchesTheBoxTextAndAnEmptyBoxDoesNothing()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Apple tart", "pastry")
        AddTopic(lfrm, "Banana", "yellow")
        Dim lstrGroups As String = ""
        TestPad.Answer(Sub(f)
                           lstrGroups = Results(f)
                           CType(f, FindResults).TreeView1.SelectedNode = CType(f, FindResults).TreeView1.Nodes(0).Nodes(0)
                           Control(Of Button)(f, "Go To").PerformClick()
                       End Sub)
        lfrm._menuEditFindTopic.PerformClick()
        ' With the box empty no results window opens, so the answer is not used and lstrGroups
        ' stays empty.
        Assert.Equal("", lstrGroups)
        ' Going to a result keeps what was typed in the open topic, though the menu takes no focus.
        lfrm.Editor.Text = "yellow skin"
        ' "TART" in capitals still finds "Apple tart" by its title, while the text group stays
        ' empty.
        lfrm._searchComboBox.Text = "TART"
        lfrm._menuEditFindTopic.PerformClick()
        Assert.Equal("Apple tart|", lstrGroups)
        Assert.Equal("pastry", lfrm.Editor.Text.TrimEnd())
        ' Going back to Banana shows the text typed there before Find Topic was saved.
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(1)
        Assert.Equal("yellow skin", lfrm.Editor.Text.TrimEnd())
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub FindTemplateTopicOpensTheTopicWhoseFieldHoldsTheText()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Ann", "")
        AddTopic(lfrm, "Plain", "Leeds")
        ' The first topic's template and field markup are written straight into the pad, keyed by
        ' the link code made from its Tag.
        TestPad.PadValue("UPDATE TopicDetail SET TemplateID = 'SYSCONTACT', Detail = '<emaNtcatnoC>Ann Smith</emaNtcatnoC><1sserddAtcatnoC>Leeds</1sserddAtcatnoC>' WHERE TopicCode = @v", HelpLinks.GetLinkCode(lfrm.TreeView1.Nodes(0).Tag))
        ' Searched from the startup page after a restart.
        TestPad.CloseWindow(lfrm)
        ' Reopening runs the search from the startup page rather than from an open topic.
        lfrm = TestPad.OpenWindow()
        Dim lstrFound As String = ""
        Dim lstrTemplates As String = ""
        TestPad.Answer(Sub(f)
                           ' The first combo box lists the templates, which here is only Contact.
                           lstrTemplates = String.Join("|", TestPad.AllControls(f).OfType(Of ComboBox)().First().Items.Cast(Of String)())
                           ' The field value is typed in lower case though it is stored as
                           ' "Leeds", so the search ignores case.
                           TestPad.Typed("leeds")(f)
                           Dim llst As ListBox = TestPad.AllControls(f).OfType(Of ListBox)().Single()
                           lstrFound = String.Join("|", llst.Items.Cast(Of String)())
                           llst.SelectedIndex = 0
                           Control(Of Button)(f, "Go To").PerformClick()
                       End Sub)
        lfrm._menuEditFindTemplateTopic.PerformClick()
        ' Plain holds "Leeds" only in its text, so just the template topic's field matches.
        Assert.Equal("Ann - ContactAddress1: Leeds", lstrFound)
        Assert.Equal("Contact", lstrTemplates)
        Assert.Equal("Ann", lfrm.TreeView1.SelectedNode.Text)
        ' The first field box of the opened template page shows the stored name field.
        Assert.Equal("Ann Smith", TestPad.Boxes(lfrm)(0).Text)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub BookmarksAreKeptAcrossARestartOpenTheirTopicAndCanBeRemoved()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "First", "one")
        AddTopic(lfrm, "Second", "two")
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(0)
        ' Each bookmark dialog is accepted as it opens; the asserts below expect the bookmarks to
        ' carry the topic titles.
        TestPad.Answer(AddressOf TestPad.Accept)
        lfrm._menuItemAddBookmark.PerformClick()
        lfrm.TreeView1.SelectedNode = lfrm.TreeView1.Nodes(1)
        TestPad.Answer(AddressOf TestPad.Accept)
        lfrm._menuBookmarksAdd.PerformClick()
        TestPad.CloseWindow(lfrm)

        ' From the startup page a bookmark opens its topic, and a line typed stays when the next one moves on.
        lfrm = TestPad.OpenWindow()
        ' Opens a bookmark by clicking its item in the Bookmarks menu, found by caption.
        Dim lactOpen As Action(Of String) = Sub(t) lfrm._menuBookmarks.MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = t).PerformClick()
        lactOpen("First")
        Assert.Equal("First", lfrm.TreeView1.SelectedNode.Text)
        Assert.Equal("one", lfrm.Editor.Text.TrimEnd())
        ' Text typed in First must be kept when the next bookmark moves to Second, and come back
        ' on the return.
        lfrm.Editor.Text = "one more"
        lactOpen("Second")
        Assert.Equal("two", lfrm.Editor.Text.TrimEnd())
        lactOpen("First")
        Assert.Equal("one more", lfrm.Editor.Text.TrimEnd())
        TestPad.Answer(Sub(f)
                           ' The remove dialog: Second is selected in the list, removed, and the
                           ' dialog closed.
                           Control(Of ListView)(f, "lvwItems").Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "Second").Selected = True
                           Control(Of Button)(f, "Remove").PerformClick()
                           Control(Of Button)(f, "Close").PerformClick()
                       End Sub)
        lfrm._menuBookmarksRemove.PerformClick()
        ' The items after the first three are the bookmarks, and only First is left.
        Assert.Equal({"First"}, lfrm._menuBookmarks.MenuItems.Cast(Of MenuItem)().Skip(3).Select(Function(m) m.Text).ToArray())
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub SpellingCorrectsAMisspeltWord()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Notes", "a speling mistake")
        ' The OK answer is queued for a later dialog in the spelling run.
        TestPad.Answer(TestPad.Clicked("OK"))
        Dim ldlg As Form = Spell(lfrm)
        Assert.Equal("speling", Control(Of TextBox)(ldlg, "txtWord").Text)
        ' The suggestion box comes filled with the correction, so Change needs no typing.
        Assert.Equal("spelling", Control(Of TextBox)(ldlg, "txtChange").Text)
        Control(Of Button)(ldlg, "Change").PerformClick()
        Assert.Equal("a spelling mistake", lfrm.Editor.Text.TrimEnd())
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub AWordAddedToTheCustomDictionaryIsNoLongerFlagged()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Notes", "a zorblat")
        ' One OK is queued for each of the two spelling runs below.
        TestPad.Answer(TestPad.Clicked("OK"), TestPad.Clicked("OK"))
        ' After Add, a second run finds no flagged word and its dialog closes by itself, which
        ' IsDisposed shows.
        Control(Of Button)(Spell(lfrm), "Add").PerformClick()
        Assert.True(Spell(lfrm).IsDisposed)
        TestPad.CloseWindow(lfrm)
    End Sub
End Class
