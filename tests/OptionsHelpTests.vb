Imports Xunit

''' <summary>Options, help and the product's own dialogs.</summary>
Public Class OptionsHelpTests
    ''' <summary>
    ''' Presses the dialog's Help button through the shared Clicked action and then closes the
    ''' dialog without checking it further.
    ''' </summary>
    Private Shared Sub HelpAndClose(ByVal f As Form)
        TestPad.Clicked("Help")(f)
        f.Close()
    End Sub

    ''' <summary>Notes a dialog's caption and texts (a message box's too), then closes it.</summary>
    Private Shared Function Seen(ByVal lst As List(Of String)) As Action(Of Form)
        ' Each record is caption, message-box text and every control's text, separated by bars.
        ' The asserts match these records with Contains and regular expressions.
        Return Sub(f)
                   ' Message-box text is read from a field found by reflection. A dialog type
                   ' without that field adds an empty middle part.
                   Dim lfld = f.GetType().GetField("msgbox_text", Hidden)
                   lst.Add(f.Text & "|" & If(lfld Is Nothing, "", lfld.GetValue(f)) & "|" & String.Join("|", TestPad.AllControls(f).Select(Function(c) c.Text)))
                   ' The accept button closes the dialog, or the cancel button when no accept
                   ' button is set.
                   Call If(f.AcceptButton, f.CancelButton).PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub OptionsChangeTheFontAndSortOrderAtOnceAndAfterARestart()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        For Each lstrTitle As String In {"Zeta", "Alpha"}
            AddRoot(lfrm, lstrTitle)
        Next
        ' Two answers are queued. The first serves the options dialog: it ticks the first check
        ' box, opens the font dialog and accepts. The second serves the font dialog that Font...
        ' opens from inside the first.
        TestPad.Answer(Later(Sub(f)
                                 TestPad.AllControls(f).OfType(Of CheckBox)().First().Checked = True
                                 TestPad.Clicked("Font...")(f)
                                 TestPad.Accept(f)
                             End Sub),
                       Sub(f)
                           ' The size list is the one whose current text is 8. The exact match
                           ' picks 14 rather than an entry that only starts with it.
                           Dim lst As ListBox = TestPad.AllControls(f).OfType(Of ListBox)().First(Function(l) l.Text = "8")
                           lst.SelectedIndex = lst.FindStringExact("14")
                           TestPad.Clicked("OK")(f)
                       End Sub)
        lfrm._menuToolsOptions.PerformClick()
        ' The first pass checks the change right after OK and the second after a restart. The
        ' window opened by the last pass is closed after the loop.
        For i As Integer = 1 To 2
            Assert.Equal(14.0F, lfrm.Editor.Font.Size)
            ' Zeta, added first, stays on top, whereas the default order seen in the main window
            ' tests puts Alpha first.
            Assert.Equal("Zeta", lfrm.TreeView1.Nodes(0).Text)
            TestPad.CloseWindow(lfrm)
            lfrm = TestPad.OpenWindow()
        Next
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub HelpItemsAndHelpButtonsAskTheViewerForTheirPages()
        ' NewPad returns the pad's folder. The test reads the log in that folder for one line per
        ' help page asked for.
        Dim lstrLog As String = IO.Path.Combine(TestPad.NewPad(), "HelpViewer.log")
        Dim lstrBin As String = IO.Path.GetDirectoryName(GetType(PadForm).Assembly.Location)
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", IO.Path.Combine(lstrBin, "HelpViewer.exe"))
        Dim lfrm As PadForm = TestPad.OpenWindow()
        Dim lintPages As Integer = 0 ' one at a time: viewers write to one log
        For Each lobjItem As MenuItem In {lfrm._menuHelpGettingStarted, lfrm._menuHelpSupport, lfrm._menuHelpBuy, lfrm._menuTemplatesOrganise, lfrm._menuHelpTopics}
            ' Organise templates opens a dialog rather than a page, so its Help button is pressed
            ' and the dialog is closed.
            If lobjItem Is lfrm._menuTemplatesOrganise Then TestPad.Answer(AddressOf HelpAndClose)
            lobjItem.PerformClick()
            lintPages += 1
            ' Waits up to 50 times 100 ms, about five seconds, for the log to hold a line for each
            ' click so far. Once it does, the remaining passes skip the sleep.
            For i As Integer = 1 To 50
                If Not IO.File.Exists(lstrLog) OrElse IO.File.ReadAllLines(lstrLog).Length < lintPages Then Threading.Thread.Sleep(100)
            Next
        Next
        ' The log lines are sorted before comparing, so the order they were written in does not
        ' matter. Contents appears twice because two of the five items ask for it.
        Assert.Equal({"Contents", "Contents", "FindNodes", "Index", "MenuEditDeleteTemplate"}.Select(Function(p) IO.Path.Combine(lstrBin, "Help", "html", p & ".htm")), IO.File.ReadAllLines(lstrLog).OrderBy(Function(l) l))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub TheTipShowsAtStartAndAboutTheNextTipTheLicenceAndSubscribeShowTheirTexts()
        TestPad.NewPad()
        ' With the last tip stored as 8 and tips on at startup, opening the window shows tip 9 and
        ' stores it.
        AppBasic.apphealth.SaveSetting("Last Tip of the Day", "8")
        AppBasic.apphealth.SaveSetting("Show Tips at Startup", "TRUE")
        Dim lst As New List(Of String)
        TestPad.Answer(Seen(lst))
        Dim lfrm As PadForm = TestPad.OpenWindow()
        Assert.Equal("9", AppBasic.apphealth.GetSetting("Last Tip of the Day"))
        ' The startup tip's record is discarded so that the indexes below match the four menu
        ' items in order.
        lst.Clear()
        For Each lobjItem As MenuItem In {lfrm._menuHelpAbout, lfrm._menuHelpTipOfDay, lfrm._menuHelpLicense, lfrm._menuHelpSubscribe}
            TestPad.Answer(Seen(lst))
            lobjItem.PerformClick()
        Next
        Assert.Matches("^About Ideaspad\|.*Version 1\.0\.0 Trial\|Copyright", lst(0))
        Assert.Contains("|Drag a branch", lst(1))
        ' After tip 9 the menu shows tip 1, so the count wraps after the ninth tip.
        Assert.Equal("1", AppBasic.apphealth.GetSetting("Last Tip of the Day"))
        Assert.Matches("^IDEASPAD Licence\|.*IDEASPAD is licensed", lst(2))
        Assert.Contains("news@example.com", lst(3))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub AMadeUpCodeIsRefusedAndTheCopyStaysATrial()
        TestPad.NewPad()
        Dim lfrm As PadForm = TestPad.OpenWindow()
        Dim lst As New List(Of String)
        ' The typed code goes to the entry prompt, and Seen records the message that refuses it.
        TestPad.Answer(TestPad.Typed("ABCD-1234-EFGH"), Seen(lst))
        lfrm._menuHelpEnterCode.PerformClick()
        Assert.Contains("not accepted", lst(0))
        Assert.Contains("Trial", lfrm.Text)
        Assert.True(lfrm._menuHelpBuy.Visible)
        TestPad.Answer(Seen(lst))
        lfrm.Close()
        Assert.Contains("trial version", lst(1))
        ' The reminder names the menu path, built from the item's text with its ampersand removed
        ' and trailing dots trimmed.
        Assert.Contains("Help > " & lfrm._menuHelpEnterCode.Text.Replace("&", "").TrimEnd("."c), lst(1))
    End Sub

    <Fact>
    Public Sub CheckForUpdatesComparesTheManifestAndDownloadsANewerPack()
        Dim lstrFolder As String = TestPad.NewPad()
        Dim lstrManifest As String = IO.Path.Combine(lstrFolder, "manifest.xml")
        Dim lstrPack As String = IO.Path.Combine(lstrFolder, "pack.zip")
        IO.File.WriteAllText(lstrPack, "pack")
        AppBasic.apphealth.SaveSetting("CFU Manifest Site", lstrManifest)
        Dim lfrm As PadForm = TestPad.OpenWindow()
        Dim lst As New List(Of String)
        For Each lstrVersion As String In {"1.0.0", "1.2"}
            ' The manifest first lists the running version and then 1.2, so the two checks give
            ' the up-to-date message and the newer-version message.
            IO.File.WriteAllText(lstrManifest, <settings><add key="AppVersion" value=<%= lstrVersion %>/><add key="Download" value=<%= lstrPack %>/></settings>.ToString)
            TestPad.Answer(Seen(lst))
            lfrm._menuHelpCheckForUpdates.PerformClick()
        Next
        Assert.Contains("latest version", lst(0))
        Assert.Contains("1.2 is available", lst(1))
        ' The third check, still on 1.2, presses Download in the update dialog, and Seen closes
        ' whatever is shown next.
        TestPad.Answer(Later(TestPad.Clicked("Download")), Seen(lst))
        lfrm._menuHelpCheckForUpdates.PerformClick()
        Try
            Assert.True(AppBasic.apphealth.gbooNeedToRestartProgAfterCFU)
            Assert.Equal("pack", IO.File.ReadAllText(IO.Path.Combine(AppBasic.UpdateFuncs.gstrCFUTempDir, "pack.zip")))
            Assert.False(lfrm.Visible)
        Finally
            AppBasic.apphealth.gbooNeedToRestartProgAfterCFU = False
            IO.Directory.Delete(AppBasic.UpdateFuncs.gstrCFUTempDir, True)
        End Try
    End Sub

    <Fact>
    Public Sub AProblemReportIsSavedToTheChosenFile()
        Dim lstrReport As String = IO.Path.Combine(TestPad.NewPad(), "report.txt")
        Dim lfrm As PadForm = TestPad.OpenWindow()
        ' Clicks the third panel, then right-clicks the status bar.
        Raise(lfrm.StatusBarControl, "OnPanelClick", New StatusBarPanelClickEventArgs(lfrm._rightMostStatusPanel, MouseButtons.Left, 1, 0, 0))
        ' Three answers are used in order: a typed choice for the first prompt, a description and
        ' Save Report... in the problem dialog, then the file name in the save dialog.
        TestPad.Answer(TestPad.Typed("Report Problem"),
                       Later(Sub(f)
                                 TestPad.AllControls(f).OfType(Of TextBox)().Last().Text = "It broke"
                                 TestPad.Clicked("Save Report...")(f)
                             End Sub),
                       Sub(f)
                           TestPad.AllControls(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = lstrReport
                           TestPad.Clicked("Save")(f)
                       End Sub)
        Raise(lfrm.StatusBarControl, "OnMouseUp", New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0))
        ' (?s) lets the dot cross line breaks, so the description, the steps heading and the
        ' window name may sit on different lines.
        Assert.Matches("(?s)It broke.*Recent steps:.*frmPad", IO.File.ReadAllText(lstrReport))
        TestPad.CloseWindow(lfrm)
    End Sub

    <Fact>
    Public Sub PacksMustBeMadeForThisMajorVersionAndNoNewerThanTheTrial()
        ' Only 1.0.0 and 1.0 pass. 1.0.1 is newer than the trial, and 0.9 has another major
        ' version.
        Assert.Equal({True, True, False, False, False}, {"1.0.0", "1.0", "1.0.1", "0.9", ""}.Select(AddressOf AppBasic.UpdateFuncs.IsCompatible))
    End Sub
End Class
