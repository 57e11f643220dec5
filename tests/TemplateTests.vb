Imports Xunit

''' <summary>Startup page, template topics, the template menus, rapid entry and the browser host.</summary>
Public Class TemplateTests
    Private Shared Function Detail(ByVal strTitle As String) As String
        ' With the '%' prefix, a topic matches any detail whose code ends its own code. The result
        ' is the template ID, a colon and the stored detail of the topic with this title; for
        ' example, a template ID and detail of one space each give " : ".
        Return CStr(TestPad.PadValue("SELECT d.TemplateID || ':' || d.Detail FROM TopicDetail d JOIN Topics t ON t.TopicCode LIKE '%' || d.TopicCode WHERE t.Title = @v", strTitle))
    End Function

    ''' <summary>
    ''' Starts a fresh pad and opens its window with a single root topic of this title, so each test
    ''' begins from the same empty state.
    ''' </summary>
    Private Shared Function NewRoot(ByVal strTitle As String) As PadForm
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddRoot(lfrm, strTitle)
        Return lfrm
    End Function

    <Fact>
    Public Sub StartupPageShowsAtStartAndFromTheHelpMenu()
        TestPad.NewPad()
        Dim lstrCopy As String = IO.Path.Combine(Application.StartupPath, "task.html")
        ' Deleting the copy first lets the later check prove that Help > Startup writes it again.
        IO.File.Delete(lstrCopy)
        Dim lfrm As PadForm = TestPad.OpenWindow()
        Assert.Contains("Welcome", lfrm.BrowserHost.HtmlDocument.body.innerHTML)
        ' The Templates menu opens on the startup page before any template was used.
        Raise(lfrm._menuTemplates, "OnPopup", EventArgs.Empty)
        ' A topic must exist before Help > Startup is used.
        AddRoot(lfrm, "Notes")
        lfrm._menuHelpStartup.PerformClick()
        Assert.True(lfrm.BrowserHost.Visible)
        Assert.True(IO.File.Exists(lstrCopy))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub TemplateTopicKeepsItsReversedFieldsAcrossMovesAndRestart()
        Dim lfrm As PadForm = NewRoot("Other")
        ' The third answer types the title for the topic that the ROOT option creates.
        UseTemplate(lfrm, "Contact", "ROOT", TestPad.Typed("Bob"))
        Fill(lfrm, 0, "Bob Smith")
        Fill(lfrm, 1, "1 High St")
        ' Clicking a plain topic shows the editor, and clicking back reloads the template page, so
        ' the fields must come back from the pad rather than from the open page.
        ClickTopic(lfrm, lfrm.TreeView1.Nodes(1))
        Assert.True(lfrm.Editor.Visible)
        ClickTopic(lfrm, lfrm.TreeView1.Nodes(0))
        Assert.Equal("1 High St", Boxes(lfrm)(1).Text)
        Assert.StartsWith("SYSCONTACT:<emaNtcatnoC>Bob Smith</emaNtcatnoC><1sserddAtcatnoC>1 High St</1sserddAtcatnoC>", Detail("Bob"))
        TestPad.CloseWindow(lfrm)

        ' No NewPad here, so the new window reads the same pad file and the fields must have been
        ' saved.
        lfrm = TestPad.OpenWindow()
        ClickTopic(lfrm, lfrm.TreeView1.Nodes(0))
        Assert.Equal("Bob Smith", Boxes(lfrm)(0).Text)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub MergeKeepsTheFieldsAndOverwriteEmptiesThem()
        Dim lfrm As PadForm = NewRoot("Bob")
        UseTemplate(lfrm, "Contact", "OVERWRITE")
        Fill(lfrm, 0, "Bob Smith")
        ' MERGE keeps the typed field, and the following OVERWRITE clears it. After that, the
        ' stored detail holds only one empty field.
        UseTemplate(lfrm, "Contact", "MERGE")
        Assert.Equal("Bob Smith", Boxes(lfrm)(0).Text)
        UseTemplate(lfrm, "Contact", "OVERWRITE")
        Assert.Equal("", Boxes(lfrm)(0).Text)
        Assert.Equal("SYSCONTACT:<emaNtcatnoC></emaNtcatnoC>", Detail("Bob"))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub ATemplateChosenInSelectTemplateIsOfferedOnceInBothMenusUntilOrganiseRemovesIt()
        Dim lfrm As PadForm = NewRoot("Work")
        ' SUB adds a child with the typed title; using the template twice must still list it once.
        UseTemplate(lfrm, "Contact", "SUB", TestPad.Typed("Ann"))
        UseTemplate(lfrm, "Contact", "SUB", TestPad.Typed("Bob"))
        Assert.StartsWith("SYSCONTACT:", Detail("Bob"))
        ' The entry is numbered "&1" and followed by a separator, which shows that the second use
        ' added no duplicate.
        Dim lmnuContact As MenuItem = lfrm._menuTemplates.MenuItems(6)
        Assert.Equal("&1 Contact,-", lmnuContact.Text & "," & lfrm._menuTemplates.MenuItems(7).Text)

        ' The tree's menu builds New from Template when it opens.
        Raise(lfrm.AddGroupContextMenu, "OnPopup", EventArgs.Empty)
        ' The answer is queued before the click because the click blocks in a modal dialog that
        ' the answering timer fills.
        TestPad.Answer(TestPad.Typed("Call"))
        ' Single fails if New from Template lists more than one entry.
        lfrm._menuItemTemplate.MenuItems.Cast(Of MenuItem)().Single().PerformClick()
        Assert.StartsWith("SYSCONTACT:", Detail("Call"))

        ' The first dialog is accepted as is, and the next one gets the title.
        TestPad.Answer(AddressOf TestPad.Accept, TestPad.Typed("Later"))
        lmnuContact.PerformClick()
        Assert.StartsWith("SYSCONTACT:", Detail("Later"))

        ' The tenth entry of New from Template has a two-digit number.
        Dim lobjList As New AppBasic.InitalXMLConfig(AppBasic.InitalXMLConfig.XmlConfigType.User_UserPreferences, lstrDBID)
        ' Nine more entries reuse the first entry's file name and ID, making ten, so index 9 is
        ' the tenth.
        For lintEntry As Integer = 1 To 9
            TemplateFuncs.AddToTemplateLists("Contact " & lintEntry, lobjList.GetValue("FileName0", ""), lobjList.GetValue("ID0", ""))
        Next
        Raise(lfrm.AddGroupContextMenu, "OnPopup", EventArgs.Empty)
        TestPad.Answer(TestPad.Typed("Tenth"))
        lfrm._menuItemTemplate.MenuItems(9).PerformClick()
        Assert.StartsWith("SYSCONTACT:", Detail("Tenth"))

        ' In Organise, the first list item is selected, removed, and the dialog closed, after
        ' which no Templates entry may end in "Contact".
        TestPad.Answer(Sub(f)
                           TestPad.AllControls(f).OfType(Of ListView)().First().Items(0).Selected = True
                           TestPad.Clicked("Remove")(f)
                           f.Close()
                       End Sub)
        lfrm._menuTemplatesOrganise.PerformClick()
        Assert.DoesNotContain(lfrm._menuTemplates.MenuItems.Cast(Of MenuItem)(), Function(m) m.Text.EndsWith("Contact"))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub RapidEntryWarnsUntilOptionsChoosesItsTemplateThenAddsATopicPerLine()
        Dim lfrm As PadForm = NewRoot("Jobs")
        Dim lstrWarning As String = ""
        TestPad.Answer(Sub(f)
                           ' The warning text is read from the dialog's private msgbox_text field
                           ' through the Hidden binding flags.
                           lstrWarning = CStr(f.GetType().GetField("msgbox_text", Hidden).GetValue(f))
                           TestPad.Clicked("OK")(f)
                       End Sub)
        lfrm._menuTemplatesRapidEntry.PerformClick()
        Assert.Contains("No template is set for Rapid Entry", lstrWarning)
        TestPad.Answer(Sub(f)
                           ' Options has a single combo box, and choosing Task in it sets the
                           ' Rapid Entry template.
                           TestPad.AllControls(f).OfType(Of ComboBox)().Single().SelectedItem = "Task"
                           TestPad.Accept(f)
                       End Sub)
        lfrm._menuToolsOptions.PerformClick()
        TestPad.Answer(Sub(f)
                           ' Each of the three lines becomes its own child of the root, each using
                           ' the Task template.
                           TestPad.AllControls(f).OfType(Of TextBox)().First().Text = "One" & vbCrLf & "Two" & vbCrLf & "Three"
                           TestPad.Clicked("Add")(f)
                       End Sub)
        lfrm._menuTemplatesRapidEntry.PerformClick()
        Assert.Equal(3, lfrm.TreeView1.Nodes(0).Nodes.Count)
        Assert.StartsWith("SYSTASK:", Detail("Two"))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub TemplateToRtfMakesAPlainTopic()
        Dim lfrm As PadForm = NewRoot("Chore")
        UseTemplate(lfrm, "Task", "OVERWRITE")
        ' The conversion asks for confirmation; Yes lets it turn the topic into a plain topic
        ' whose detail is " : ".
        TestPad.Answer(TestPad.Clicked("Yes"))
        lfrm._menuTemplateToRtf.PerformClick()
        Assert.True(lfrm.Editor.Visible)
        Assert.Equal(" : ", Detail("Chore"))
        ' The startup page is no topic to convert.
        lfrm._menuHelpStartup.PerformClick()
        ' Opening the menu on the startup page must disable the conversion, since no topic is
        ' shown.
        Raise(lfrm._menuTemplates, "OnPopup", EventArgs.Empty)
        Assert.False(lfrm._menuTemplateToRtf.Enabled)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub BrowserEditCommandsTextSizeAndViewSource()
        Dim lfrm As PadForm = NewRoot("Chore")
        UseTemplate(lfrm, "Task", "OVERWRITE")
        Fill(lfrm, 0, "Dishes")
        lfrm._menuEditSelectAll.PerformClick()
        ' PerformSelect runs the Edit menu's update, which enables Cut only while a selection
        ' exists.
        lfrm._menuEdit.PerformSelect()
        Assert.True(lfrm._menuEditCut.Enabled)
        lfrm._menuEditCut.PerformClick()
        Assert.Equal("", Boxes(lfrm)(0).Text)
        ' Pasting into the second box checks that Cut put the text on the clipboard.
        Boxes(lfrm)(1).Focus()
        lfrm._menuEditPaste.PerformClick()
        Assert.Equal("Dishes", Boxes(lfrm)(1).Text)
        Dim lintSize As Integer = lfrm.BrowserHost.GetFontSize()
        ' Two steps up and one down leave the size one step larger; for example, 2 goes to 4 and
        ' then to 3.
        lfrm._menuTemplateTextSizeLarger.PerformClick()
        lfrm._menuTemplateTextSizeLarger.PerformClick()
        lfrm._menuTemplateTextSizeSmaller.PerformClick()
        Assert.Equal(lintSize + 1, lfrm.BrowserHost.GetFontSize())
        ' The last Templates entry opens the source view, which is taken to be the most recently
        ' opened form.
        lfrm._menuTemplates.MenuItems(lfrm._menuTemplates.MenuItems.Count - 1).PerformClick()
        Dim lfrmSource As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        Assert.Contains("value=""Dishes""", lfrmSource.Controls(0).Text)
        lfrmSource.Close()
        TestPad.CloseWindow(lfrm)
    End Sub
End Class
