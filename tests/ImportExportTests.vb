Imports Xunit

''' <summary>Import into a topic, export, the Import and Export wizards, and printing.</summary>
Public Class ImportExportTests
    ''' <summary>Adds a root topic and, when there is a text, opens the topic and types it.</summary>
    Private Shared Sub AddTopic(ByVal frm As PadForm, ByVal strTitle As String, Optional ByVal strText As String = "")
        ' When no text is given the topic is only added, not opened, and the selection is left as
        ' AddRoot left it.
        AddRoot(frm, strTitle)
        If strText = "" Then Exit Sub
        frm.TreeView1.SelectedNode = frm.TreeView1.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = strTitle)
        frm.Editor.Focus()
        frm.Editor.Text = strText
    End Sub

    ''' <summary>Types the name into a file dialog, once Mono's dialog made its thumbnails (closing it sooner deadlocks).</summary>
    Private Shared Function FileNamed(ByVal strFile As String) As Action(Of Form)
        Return Sub(f)
                   ' Events are pumped for a full second before any text goes in, giving the
                   ' dialog time to finish its thumbnails.
                   Dim ldatUntil As Date = Date.Now.AddSeconds(1)
                   Do While Date.Now < ldatUntil
                       Application.DoEvents()
                   Loop
                   ' The exact type test skips ComboBox subclasses, so only the editable file name
                   ' box is filled.
                   TestPad.AllControls(f).OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = strFile
                   TestPad.Accept(f)
               End Sub
    End Function

    ''' <summary>Clicks the root topic of this title in the tree as the mouse does.</summary>
    Private Shared Function Selected(ByVal frm As PadForm, ByVal strTitle As String) As PadForm
        ' Returns the window so a call can go straight on, as in Selected(lfrm,
        ' "Rich").Editor.Focus().
        ClickTopic(frm, frm.TreeView1.Nodes.Cast(Of TreeNode)().First(Function(n) n.Text = strTitle))
        Return frm
    End Function

    <Fact>
    Public Sub ImportPutsAnRtfAndATextFileIntoTheirTopics()
        Dim lstrFolder As String = TestPad.NewPad()
        Dim lstrRtf As String = IO.Path.Combine(lstrFolder, "in.rtf")
        Dim lstrTxt As String = IO.Path.Combine(lstrFolder, "in.txt")
        ' A minimal RTF file with a plain run and a bold run; the bold run is checked later
        ' through \b.
        IO.File.WriteAllText(lstrRtf, "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0 plain \b strong\b0  end\par}")
        IO.File.WriteAllText(lstrTxt, "text from a file")
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Rich")
        AddTopic(lfrm, "Plain")
        ' The editor of Rich is focused before the import, so the file goes into that topic.
        Selected(lfrm, "Rich").Editor.Focus()
        TestPad.Answer(FileNamed(lstrRtf))
        lfrm._menuFileImportRtf.PerformClick()
        Selected(lfrm, "Plain").Editor.Focus()
        ' A click on the tree's empty space leaves no topic selected; the topic shown takes the text.
        lfrm.TreeView1.SelectedNode = Nothing
        TestPad.Answer(FileNamed(lstrTxt))
        lfrm.FileImportTxt.PerformClick()
        ' Moving to Rich saves Plain before the window closes.
        Selected(lfrm, "Rich")
        TestPad.CloseWindow(lfrm)

        ' A new window reads both topics back from the pad, so the imports must have been stored.
        lfrm = TestPad.OpenWindow()
        Selected(lfrm, "Rich")
        Assert.Equal("plain strong end", lfrm.Editor.Text.Trim())
        ' The bold run survives as the \b control word in the stored RTF.
        Assert.Contains("\b", lfrm.Editor.Rtf)
        Selected(lfrm, "Plain")
        Assert.Equal("text from a file", lfrm.Editor.Text.Trim())
        TestPad.CloseWindow(lfrm)
    End Sub

    ''' <summary>Ticks every branch of the selective print/export dialog, exports, and names the file.</summary>
    Private Shared Sub ExportAll(ByVal mnu As MenuItem, ByVal strFile As String)
        TestPad.Answer(Sub(f)
                           ' Only the roots are ticked; Export... is then clicked through Later,
                           ' and the file dialog that follows gets the second answer.
                           For Each n As TreeNode In TestPad.AllControls(f).OfType(Of TreeView)().First().Nodes
                               n.Checked = True
                           Next
                           Later(TestPad.Clicked("Export..."))(f)
                       End Sub, FileNamed(strFile))
        mnu.PerformClick()
    End Sub

    <Fact>
    Public Sub ExportWritesTheTopicsAsRtfTextAndXml()
        Dim lstrFolder As String = TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Alpha", "first note")
        AddTopic(lfrm, "Beta", "second note")
        AddTopic(lfrm, "Gamma", "third note")
        ' A topic typed in and emptied again is kept as RTF that holds no text.
        AddTopic(lfrm, "Omega", "x")
        ' Omega is emptied after typing, so it holds RTF with no text.
        lfrm.Editor.SelectAll()
        lfrm.Editor.SelectedText = ""
        Selected(lfrm, "Alpha")
        ' The three exports use the same dialog answers, each writing its own file.
        ExportAll(lfrm._menuFileExportRtf, IO.Path.Combine(lstrFolder, "out.rtf"))
        ExportAll(lfrm.FileExportTxt, IO.Path.Combine(lstrFolder, "out.txt"))
        ExportAll(lfrm.FileExportTempRtfData, IO.Path.Combine(lstrFolder, "out.xml"))
        TestPad.CloseWindow(lfrm)

        Using lrtb As New RichTextBox
            lrtb.LoadFile(IO.Path.Combine(lstrFolder, "out.rtf"))
            ' Omega is last and has no text, so the pattern ends at its title.
            Assert.Matches("Alpha\s+first note\s+Beta\s+second note\s+Gamma\s+third note\s+Omega\s*$", lrtb.Text)
        End Using
        ' The text export puts a line of dashes between each title and its text.
        Assert.Matches("Alpha\s+-+\s+first note\s+Beta\s+-+\s+second note\s+Gamma", IO.File.ReadAllText(IO.Path.Combine(lstrFolder, "out.txt")))
        Dim ldoc As New XmlDocument
        ldoc.Load(IO.Path.Combine(lstrFolder, "out.xml"))
        ' The XML export writes a Topic element for each topic, with Title and Rtf children in
        ' tree order.
        Assert.Equal("Alpha,Beta,Gamma,Omega", String.Join(",", ldoc.SelectNodes("//Topic/Title").Cast(Of XmlNode)().Select(Function(n) n.InnerText)))
        Assert.Contains("second note", ldoc.SelectSingleNode("//Topic[Title='Beta']/Rtf").InnerText)
    End Sub

    <Fact>
    Public Sub TextExportTakesTheCurrentBranchWithItsChildren()
        Dim lstrFile As String = IO.Path.Combine(TestPad.NewPad(), "branch.txt")
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Other", "not wanted")
        AddTopic(lfrm, "Parent", "parent note")
        AddChild(lfrm, "Child")
        Selected(lfrm, "Parent")
        ' Nothing is ticked, so the dialog's own choice is used: the current branch, Parent with
        ' Child, and not Other.
        TestPad.Answer(Later(TestPad.Clicked("Export...")), FileNamed(lstrFile))
        lfrm.FileExportTxt.PerformClick()
        TestPad.CloseWindow(lfrm)
        Dim lstrText As String = IO.File.ReadAllText(lstrFile)
        Assert.Matches("^Parent\s+-+\s+parent note\s+Child\s", lstrText)
        ' The topic outside the branch must not appear anywhere in the file.
        Assert.DoesNotContain("Other", lstrText)
    End Sub

    ''' <summary>Templates ▸ Select ▸ Contact over the current topic, then its first fields filled in.</summary>
    Private Shared Sub Contact(ByVal frm As PadForm, ByVal ParamArray values() As String)
        ' The template is applied with its OVERWRITE answer, then fields are filled by position,
        ' so a shorter list leaves later fields empty.
        UseTemplate(frm, "Contact", "OVERWRITE")
        For i As Integer = 0 To values.Length - 1
            Fill(frm, i, values(i))
        Next
    End Sub

    <Fact>
    Public Sub TemplateDataExportsTheFieldsOfEachTemplateTopic()
        Dim lstrFolder As String = TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Ann")
        Contact(lfrm, "Ann Smith", "Leeds")
        AddTopic(lfrm, "Bob")
        Contact(lfrm, "Bob Jones")
        AddTopic(lfrm, "Plain", "plain note")
        ' Three answers in order: Export..., the file name, and acceptance of the dialog that
        ' follows.
        TestPad.Answer(Later(TestPad.Clicked("Export...")), FileNamed(IO.Path.Combine(lstrFolder, "data.txt")), AddressOf TestPad.Accept)
        lfrm._menuFileExportTempData.PerformClick()
        TestPad.Answer(Later(TestPad.Clicked("Export...")), FileNamed(IO.Path.Combine(lstrFolder, "data.xml")), AddressOf TestPad.Accept)
        lfrm.FileExportTempDataXml.PerformClick()
        TestPad.CloseWindow(lfrm)

        Dim lstrLines As String() = IO.File.ReadAllLines(IO.Path.Combine(lstrFolder, "data.txt"))
        ' The header is Title followed by the template's field names, separated by tabs.
        Assert.StartsWith("Title" & vbTab & "ContactName" & vbTab & "ContactAddress1" & vbTab, lstrLines(0))
        Assert.StartsWith("Ann" & vbTab & "Ann Smith" & vbTab & "Leeds" & vbTab, lstrLines(1))
        ' Bob has no address, so two tabs meet where it would be; Plain has no template and gets
        ' no row.
        Assert.StartsWith("Bob" & vbTab & "Bob Jones" & vbTab & vbTab, lstrLines(2))
        Dim ldoc As New XmlDocument
        ldoc.Load(IO.Path.Combine(lstrFolder, "data.xml"))
        ' The XML export writes a Record for each template topic, with its title as an attribute
        ' and Field children named by field.
        Assert.Equal("Ann,Bob", String.Join(",", ldoc.SelectNodes("//Record/@Title").Cast(Of XmlNode)().Select(Function(n) n.Value)))
        Assert.Equal("Leeds", ldoc.SelectSingleNode("//Record[@Title='Ann']/Field[@Name='ContactAddress1']").InnerText)
    End Sub

    Private Shared Sub ExportPad(ByVal frm As PadForm, ByVal strFile As String, ByVal ParamArray untick() As String)
        TestPad.Answer(Later(Sub(f)
                                 ' The check boxes whose captions are listed are unticked, leaving
                                 ' those parts out of the file.
                                 For Each lchk As CheckBox In TestPad.AllControls(f).OfType(Of CheckBox)().Where(Function(c) untick.Contains(c.Text))
                                     lchk.Checked = False
                                 Next
                                 ' The file name is typed into the wizard, and OK answers the
                                 ' dialog that follows.
                                 TestPad.Typed(strFile)(f)
                             End Sub), TestPad.Clicked("OK"))
        frm._menuFileExportWizard.PerformClick()
    End Sub

    Private Shared Function ImportPad(ByVal frm As PadForm, ByVal strFile As String) As Import
        ' The Import form is captured by the first answer so the caller can read which parts it
        ' flagged once it is done.
        Dim lfrmImport As Import = Nothing
        TestPad.Answer(Later(Sub(f)
                                 lfrmImport = CType(f, Import)
                                 TestPad.Clicked("Browse...")(f)
                             End Sub), FileNamed(strFile), Later(TestPad.Clicked("Import")), TestPad.Clicked("OK"))
        frm._menuFileImportWizard.PerformClick()
        Return lfrmImport
    End Function

    <Fact>
    Public Sub ExportWizardFileImportsIntoANewPadWithTreeTextsAndBookmarks()
        Dim lstrFile As String = IO.Path.Combine(TestPad.NewPad(), "pad.xml")
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Alpha", "alpha note")
        AddChild(lfrm, "Beta")
        Selected(lfrm, "Alpha")
        TestPad.Answer(AddressOf TestPad.Accept)
        lfrm._menuItemAddBookmark.PerformClick()
        ExportPad(lfrm, lstrFile)
        TestPad.CloseWindow(lfrm)

        TestPad.NewPad()
        lfrm = TestPad.OpenWindow()
        ImportPad(lfrm, lstrFile)
        ' The child comes back under its parent, so the tree shape survives the round trip.
        Assert.Equal("Alpha", lfrm.TreeView1.Nodes(0).Text)
        Assert.Equal("Beta", lfrm.TreeView1.Nodes(0).Nodes(0).Text)
        Selected(lfrm, "Alpha")
        Assert.Equal("alpha note", lfrm.Editor.Text.Trim())
        Assert.Contains("Alpha", lfrm._menuBookmarks.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text.Replace("&", "")))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub ImportWizardFlagsOnlyThePartsTheFileHolds()
        Dim lstrFile As String = IO.Path.Combine(TestPad.NewPad(), "part.xml")
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Only")
        ' Bookmarks and Settings are left out, so the file holds only the remaining parts.
        ExportPad(lfrm, lstrFile, "Bookmarks", "Settings")
        TestPad.CloseWindow(lfrm)

        TestPad.NewPad()
        lfrm = TestPad.OpenWindow()
        Dim lfrmImport As Import = ImportPad(lfrm, lstrFile)
        ' The wizard flags the tree and the startup configuration and templates as present in the
        ' file.
        Assert.True(lfrmImport.Tree AndAlso lfrmImport.StartupConfigAndTemplates)
        Assert.False(lfrmImport.Bookmarks OrElse lfrmImport.Settings OrElse lfrmImport.Messages OrElse lfrmImport.Errors)
        Assert.Equal("Only", lfrm.TreeView1.Nodes(0).Text)
        TestPad.CloseWindow(lfrm)
    End Sub

    ''' <summary>
    ''' Answers the print dialog on the machine's printer (cups-pdf, see .ci/run): "Print to file", all
    ''' or the selection, and the file's name. Mono writes the pages as PostScript to that file.
    ''' </summary>
    Private Shared Function PrintTo(ByVal strFile As String, ByVal blnSelection As Boolean) As Action(Of Form)()
        ' Two answers: the print dialog, then the file dialog that names the print-to-file output.
        Return {Sub(f)
                    TestPad.AllControls(f).OfType(Of CheckBox)().First(Function(c) c.Text.StartsWith("Print to")).Checked = True
                    ' The radio captions carry their & accelerators, so they are matched with
                    ' them.
                    TestPad.AllControls(f).OfType(Of RadioButton)().First(Function(r) r.Text = If(blnSelection, "&Selection", "&All")).Checked = True
                    TestPad.Clicked("OK")(f)
                End Sub, FileNamed(strFile)}
    End Function

    ''' <summary>The text of the printed pages, read back by Ghostscript.</summary>
    Private Shared Function PrintedText(ByVal strFile As String) As String
        ' Ghostscript's text device writes the page text to standard output; the path is quoted
        ' for spaces, and redirecting needs UseShellExecute off.
        Dim lpsi As New ProcessStartInfo("gs", "-q -dNOPAUSE -dBATCH -sDEVICE=txtwrite -sOutputFile=- """ & strFile & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using lprc As Process = Process.Start(lpsi)
            ' ReadToEnd returns once Ghostscript closes its output, so the whole text is read
            ' before the process is disposed.
            Return lprc.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub PrintPrintsTheTopicOrJustTheSelection()
        Dim lstrFolder As String = TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Letter", "Dear reader" & vbLf & "kind regards")
        ' With an empty selection at the caret, "All" prints the whole topic.
        lfrm.Editor.Select(0, 0)
        TestPad.Answer(PrintTo(IO.Path.Combine(lstrFolder, "all.ps"), False))
        lfrm._menuFilePrint.PerformClick()
        ' The page footer beginning "Printed with" follows the topic text.
        Assert.Matches("^\s*Dear reader\s+kind regards\s+Printed with", PrintedText(IO.Path.Combine(lstrFolder, "all.ps")))

        ' "Dear reader" is 11 characters and the line break is at 11, so characters 12 to 15 are
        ' "kind".
        lfrm.Editor.Select(12, 4)
        TestPad.Answer(PrintTo(IO.Path.Combine(lstrFolder, "sel.ps"), True))
        ' The Print button on band 0 goes through the same dialog as the menu item.
        ClickButton(lfrm, 0, "Print")
        Assert.Equal("kind", PrintedText(IO.Path.Combine(lstrFolder, "sel.ps")).Trim())

        ' An empty topic comes to the print dialog too.
        TestPad.AddRoot(lfrm, "Empty")
        Dim lstrDialog As String = ""
        ' The answer records the dialog's caption and cancels, so nothing is printed.
        TestPad.Answer(Sub(f)
                           lstrDialog = f.Text
                           TestPad.Clicked("Cancel")(f)
                       End Sub)
        lfrm._menuFilePrint.PerformClick()
        Assert.Equal("Print", lstrDialog)
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub ThePagesMenuShowsTheSourceAndPrintsTheFields()
        Dim lstrFile As String = IO.Path.Combine(TestPad.NewPad(), "page.ps")
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Ann")
        Contact(lfrm, "Ann Smith", "Leeds")
        ' The page's right-click menu, on its text and its boxes.
        Dim lmnuPage As ContextMenu = Boxes(lfrm)(0).ContextMenu
        ' Every label and text box on the page shares the window's page context menu.
        Assert.All(TestPad.AllControls(lfrm.BrowserHost).Where(Function(c) TypeOf c Is Label OrElse TypeOf c Is TextBox), Sub(c) Assert.Same(lfrm._contextMenuHtml, c.ContextMenu))
        lmnuPage.MenuItems(0).PerformClick()
        ' The source window is the last form opened.
        Dim lfrmSource As Form = Application.OpenForms(Application.OpenForms.Count - 1)
        ' The source holds the field as a value attribute, with the stored name in it.
        Assert.Contains("value=""Ann Smith""", lfrmSource.Controls(0).Text)
        lfrmSource.Close()
        TestPad.Answer(PrintTo(lstrFile, False))
        lmnuPage.MenuItems(1).PerformClick()
        ' The cursor must be back to the default once printing ends.
        Assert.Equal(Cursors.Default, lfrm.Cursor)
        TestPad.CloseWindow(lfrm)
        ' The printed page shows each field value in brackets, name before address.
        Assert.Matches("\[Ann Smith\][\s\S]*\[Leeds\]", PrintedText(lstrFile))
    End Sub

    <Fact>
    Public Sub SelectivePrintPrintsTheTickedTopicsWithThePageSetup()
        Dim lstrFile As String = IO.Path.Combine(TestPad.NewPad(), "sp.ps")
        Dim lfrm As PadForm = TestPad.OpenWindow()
        AddTopic(lfrm, "Alpha", "first note")
        AddTopic(lfrm, "Beta", "second note")
        TestPad.Answer(Sub(f)
                           ' Landscape is chosen in the page setup, which the selective print must
                           ' then use.
                           TestPad.AllControls(f).OfType(Of RadioButton)().First(Function(r) r.Text.Replace("&", "") = "Landscape").Checked = True
                           TestPad.Accept(f)
                       End Sub)
        lfrm._menuFilePageSetup.PerformClick()
        TestPad.Answer({Later(Sub(f)
                                  ' Unticking the first root leaves only Beta to print.
                                  TestPad.AllControls(f).OfType(Of TreeView)().First().Nodes(0).Checked = False
                                  TestPad.Clicked("Print...")(f)
                              End Sub)}.Concat(PrintTo(lstrFile, False)).ToArray)
        lfrm._menuFileSelectivePrint.PerformClick()
        TestPad.CloseWindow(lfrm)
        Assert.Matches("^\s*Beta\s+second note\s*$", PrintedText(lstrFile))
        ' The %%DocumentMedia comment of the PostScript file gives the page width then height.
        Dim lmat As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(IO.File.ReadAllText(lstrFile), "%%DocumentMedia: \S+ (\d+) (\d+)")
        ' Width greater than height shows the landscape setup reached the printed pages.
        Assert.True(CInt(lmat.Groups(1).Value) > CInt(lmat.Groups(2).Value), "landscape: " & lmat.Value)
    End Sub
End Class
