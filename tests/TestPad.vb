<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Points the program's globals and settings at a new, empty pad in a folder of its own, as the
''' start does, and answers the dialogs the program opens through their own controls.
''' </summary>
Friend Module TestPad
    Friend Function NewPad() As String
        Dim lstrFolder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ideaspad-" & Guid.NewGuid.ToString("N"))
        System.IO.Directory.CreateDirectory(lstrFolder)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", lstrFolder)
        gdatSystemStart = Date.Now
        gstrDataFileName = System.IO.Path.Combine(lstrFolder, "test.pad")
        gconstrConnectionProvider = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        gstrConnectionString = gconstrConnectionProvider & gstrDataFileName
        Startup.CreatePad()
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
End Module
