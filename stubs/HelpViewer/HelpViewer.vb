' Stand-in for the help viewer (chmsee or another CHM viewer) that Mono's Help.ShowHelp runs, named
' by MONO_HELP_VIEWER. It is given "helpfolder::/page" (or a page alone), records the page asked for
' in HelpViewer.log in the user's application data folder, and names it on its output.
Module HelpViewer

    Function Main(ByVal args() As String) As Integer
        Dim lstrArg As String = String.Join(" ", args)
        Dim lintSep As Integer = lstrArg.IndexOf("::")
        Dim lstrPage As String = lstrArg
        If lintSep >= 0 Then lstrPage = IO.Path.Combine(lstrArg.Substring(0, lintSep), lstrArg.Substring(lintSep + 2).TrimStart("/"c).Replace("\"c, "/"c))
        Dim lstrLogFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
        IO.Directory.CreateDirectory(lstrLogFolder)
        Dim lbooFound As Boolean = IO.File.Exists(lstrPage)
        IO.File.AppendAllText(IO.Path.Combine(lstrLogFolder, "HelpViewer.log"), lstrPage & If(lbooFound, "", " (missing)") & Environment.NewLine)
        If Not lbooFound Then
            Console.Error.WriteLine("No such help page: " & lstrPage)
            Return 1
        End If
        Console.WriteLine("Help page: " & lstrPage)
        Return 0
    End Function

End Module
