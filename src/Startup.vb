''' <summary>
''' The program's start: sets the globals that Base documents, opens the pad named on the command
''' line (else the default pad beside the program, made from the shipped schema when missing) and
''' runs the main window.
''' </summary>
Module Startup
    Sub Main(ByVal args() As String)
        gdatSystemStart = Date.Now
        OpenPadFile(If(args.Length > 0, System.IO.Path.GetFullPath(args(0)), System.IO.Path.Combine(Application.StartupPath, "Ideaspad.pad")))
        Application.Run(New PadForm)
    End Sub

    ''' <summary>
    ''' Makes a pad file the current pad: sets gstrDataFileName and the connection strings to it,
    ''' and creates it, empty, when it is missing.
    ''' </summary>
    Friend Sub OpenPadFile(ByVal strPath As String)
        gstrDataFileName = strPath
        gconstrConnectionJustProvider = "Microsoft.Jet.OLEDB.4.0"
        gconstrConnectionProvider = "Provider=" & gconstrConnectionJustProvider & ";Data Source="
        gstrConnectionString = gconstrConnectionProvider & gstrDataFileName
        If Not System.IO.File.Exists(gstrDataFileName) Then CreatePad()
    End Sub

    ''' <summary>Creates a new, empty pad from PadSchema.sql beside the program.</summary>
    Friend Sub CreatePad()
        Dim lcnDB As ADODB.Connection = DialogPadData.OpenPad()
        For Each lstrStatement As String In System.IO.File.ReadAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PadSchema.sql")).Split(";"c)
            If lstrStatement.Trim <> "" Then lcnDB.Execute(lstrStatement)
        Next
        lcnDB.Close()
    End Sub
End Module
