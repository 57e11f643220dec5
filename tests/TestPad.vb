<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program's globals and settings at a new, empty pad in a folder of its own, as the
''' start does, answers the dialogs the program opens through their own controls, and works the
''' main window as the user does (its menus, tool bar buttons, tree and template pages).
''' </summary>
Friend Module TestPad
    Friend Function NewPad() As String
        Dim lstrFolder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ideaspad-" & Guid.NewGuid.ToString("N"))
        System.IO.Directory.CreateDirectory(lstrFolder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", lstrFolder)
        gdatSystemStart = Date.Now
        AppBasic.apphealth.SaveSetting("Show Tips at Startup", "FALSE")
        Startup.OpenPadFile(System.IO.Path.Combine(lstrFolder, "test.pad"))
        Return lstrFolder
    End Function

    ''' <summary>Opens the main window on the current pad, as Sub Main does.</summary>
    Friend Function OpenWindow() As PadForm
        Dim lfrm As New PadForm
        lfrm.Show()
        Application.DoEvents()
        Return lfrm
    End Function

    ''' <summary>Closes the window, answering the trial reminder.</summary>
    Friend Sub CloseWindow(ByVal frm As PadForm)
        Answer(AddressOf Accept)
        frm.Close()
        frm.Dispose()
    End Sub

    ''' <summary>Answers the next modal dialogs, in order, each when it opens.</summary>
    Friend Sub Answer(ByVal ParamArray answers() As Action(Of Form))
        Dim lqueAnswers As New Queue(Of Action(Of Form))(answers)
        Dim lfrmLast As Form = Nothing
        Dim ltmr As New Timer With {.Interval = 50}
        AddHandler ltmr.Tick, Sub()
                                  Dim lfrmDialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                  If lfrmDialog Is Nothing OrElse lfrmDialog Is lfrmLast Then Exit Sub
                                  lfrmLast = lfrmDialog
                                  lqueAnswers.Dequeue()(lfrmDialog)
                                  If lqueAnswers.Count = 0 Then ltmr.Stop()
                              End Sub
        ltmr.Start()
    End Sub

    ''' <summary>Types the text into the dialog's first text box and accepts it.</summary>
    Friend Function Typed(ByVal strText As String) As Action(Of Form)
        Return Sub(f)
                   AllControls(f).OfType(Of TextBox)().First().Text = strText
                   Accept(f)
               End Sub
    End Function

    Friend Sub Accept(ByVal frm As Form)
        If frm.AcceptButton IsNot Nothing Then frm.AcceptButton.PerformClick() Else Clicked("OK")(frm)
    End Sub

    ''' <summary>Clicks the dialog's button with this caption (a message box's Yes, No or OK).</summary>
    Friend Function Clicked(ByVal strCaption As String) As Action(Of Form)
        Return Sub(f) AllControls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = strCaption).PerformClick()
    End Function

    Friend Function AllControls(ByVal ctl As Control) As IEnumerable(Of Control)
        Return ctl.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>Reads one value from the pad with a parameter.</summary>
    Friend Function PadValue(ByVal strSQL As String, ByVal strValue As String) As Object
        Using lcnDB As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & gstrDataFileName)
            lcnDB.Open()
            Dim lcmd As New Mono.Data.Sqlite.SqliteCommand(strSQL, lcnDB)
            lcmd.Parameters.AddWithValue("@v", strValue)
            Return lcmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs the answer after the answering timer's tick, so the dialog it opens can be answered too.
    ''' An exception in it (which BeginInvoke would lose) closes the dialog, so the test goes on and fails.
    ''' </summary>
    Friend Function Later(ByVal act As Action(Of Form)) As Action(Of Form)
        Return Sub(f) f.BeginInvoke(Sub()
                                        Try
                                            act(f)
                                        Catch
                                            f.Close()
                                        End Try
                                    End Sub)
    End Function

    ''' <summary>Adds a root topic of this title through File > New Root.</summary>
    Friend Sub AddRoot(ByVal frm As PadForm, ByVal strTitle As String)
        Answer(Typed(strTitle))
        frm._menuFileNewRoot.PerformClick()
    End Sub

    ''' <summary>Adds a topic of this title under the selected topic (the tree menu's New Branch).</summary>
    Friend Sub AddChild(ByVal frm As PadForm, ByVal strTitle As String)
        Answer(Typed(strTitle))
        frm.AddItemMenu.PerformClick()
    End Sub

    Friend Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    ''' <summary>Calls the target's protected event method (OnClick and the like) with these arguments.</summary>
    Friend Sub Raise(ByVal target As Object, ByVal strMethod As String, ByVal e As EventArgs)
        target.GetType().GetMethod(strMethod, Hidden).Invoke(target, {e})
    End Sub

    ''' <summary>The tool bar button with this tag on the main window's band.</summary>
    Friend Function Button(ByVal frm As PadForm, ByVal intBand As Integer, ByVal strTag As String) As ToolBarButton
        Return frm.ToolCoolbar.Bands(intBand).Buttons.Cast(Of ToolBarButton)().First(Function(b) CStr(b.Tag) = strTag)
    End Function

    ''' <summary>Clicks the tool bar button with this tag, as the band does.</summary>
    Friend Sub ClickButton(ByVal frm As PadForm, ByVal intBand As Integer, ByVal strTag As String)
        Raise(frm.ToolCoolbar.Bands(intBand), "OnButtonClick", New ToolBarButtonClickEventArgs(Button(frm, intBand, strTag)))
    End Sub

    ''' <summary>Clicks the topic in the tree as the mouse does.</summary>
    Friend Sub ClickTopic(ByVal frm As PadForm, ByVal node As TreeNode)
        frm.TreeView1.Focus()
        Dim largs As New MouseEventArgs(MouseButtons.Left, 1, node.Bounds.X + 2, node.Bounds.Y + 2, 0)
        For Each lstrEvent As String In {"OnMouseMove", "OnMouseDown", "OnClick", "OnMouseUp"}
            Raise(frm.TreeView1, lstrEvent, If(lstrEvent = "OnClick", EventArgs.Empty, largs))
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Templates > Select: the template, then the option, then the rest.</summary>
    Friend Sub UseTemplate(ByVal frm As PadForm, ByVal strTemplate As String, ByVal strChoice As String, ByVal ParamArray more() As Action(Of Form))
        Dim lactPick As Action(Of Form) = Sub(f)
            AllControls(f).OfType(Of ListBox)().First().SelectedItem = strTemplate
            Accept(f)
        End Sub
        Dim lactOption As Action(Of Form) = Sub(f)
            AllControls(f).OfType(Of RadioButton)().First(Function(r) CStr(r.Tag) = strChoice).Checked = True
            Accept(f)
        End Sub
        Answer({lactPick, lactOption}.Concat(more).ToArray)
        frm._menuTemplatesSelect.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The text boxes of the template page shown in the browser host.</summary>
    Friend Function Boxes(ByVal frm As PadForm) As List(Of TextBox)
        Return AllControls(frm.BrowserHost).OfType(Of TextBox)().ToList
    End Function

    ''' <summary>Focuses the template page's text box of this index and types the value into it.</summary>
    Friend Sub Fill(ByVal frm As PadForm, ByVal intField As Integer, ByVal strValue As String)
        Boxes(frm)(intField).Focus()
        Boxes(frm)(intField).Text = strValue
    End Sub
End Module
