' Stand-in for AppBasic's apphealth module: the program's settings (kept by InitalXMLConfig), the busy
' cursor, the other-instance check and the restart-after-update flag.
Public Module apphealth

    ''' <summary>Set once an update or add-on has been unpacked; the program must then close and restart.</summary>
    Public gbooNeedToRestartProgAfterCFU As Boolean

    Public Function GetSetting(ByVal key As String, Optional ByVal defaultValue As String = "", Optional ByVal configType As InitalXMLConfig.XmlConfigType = InitalXMLConfig.XmlConfigType.AppConfig, Optional ByVal dbid As String = "", Optional ByVal path As String = "") As String
        Return New InitalXMLConfig(configType, dbid, path).GetValue(key, defaultValue)
    End Function

    Public Sub SaveSetting(ByVal key As String, ByVal value As String, Optional ByVal configType As InitalXMLConfig.XmlConfigType = InitalXMLConfig.XmlConfigType.AppConfig, Optional ByVal dbid As String = "", Optional ByVal path As String = "")
        Dim lobjConfig As New InitalXMLConfig(configType, dbid, path)
        lobjConfig.SetValue(key, value)
    End Sub

    ''' <summary>Shows the wait cursor over the window while busy, the normal one after.</summary>
    Public Sub Busy(ByVal window As Control, ByVal isBusy As Boolean)
        window.Cursor = If(isBusy, Cursors.WaitCursor, Cursors.Default)
    End Sub

    ''' <summary>
    ''' True when another copy of this program is running. A non-empty message is shown to the user
    ''' in that case, with progName as the caption.
    ''' </summary>
    Public Function hasMultipleInstances(ByVal progName As String, Optional ByVal message As String = "") As Boolean
        Dim lstrProgram As String = ProgramOf(Process.GetCurrentProcess())
        Dim lintCopies As Integer = Process.GetProcesses().Count(Function(p) ProgramOf(p) = lstrProgram)
        If lintCopies > 1 AndAlso message <> "" Then MessageBox.Show(message, progName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return lintCopies > 1
    End Function

    ''' <summary>
    ''' What a process runs: where /proc is there (a runtime such as mono hosting the program), the
    ''' file names of the command and of the first argument naming an .exe, so a shell that only
    ''' started the program (xvfb-run) is not a copy of it; else the process name. "" for a process
    ''' that cannot be looked at (gone, or not ours).
    ''' </summary>
    Private Function ProgramOf(ByVal proc As Process) As String
        Dim lstrCmdLine As String = "/proc/" & proc.Id & "/cmdline"
        Try
            If Not IO.File.Exists(lstrCmdLine) Then Return proc.ProcessName
            Dim lstrArgs() As String = IO.File.ReadAllText(lstrCmdLine).Split(ControlChars.NullChar)
            Return IO.Path.GetFileName(lstrArgs(0)) & " " & IO.Path.GetFileName(lstrArgs.FirstOrDefault(Function(a) a.EndsWith(".exe", StringComparison.OrdinalIgnoreCase)))
        Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException OrElse TypeOf ex Is InvalidOperationException
            Return ""
        End Try
    End Function

End Module
