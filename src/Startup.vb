''' <summary>
''' The program's start: sets the globals that Base documents, opens the pad named on the command
''' line (else the default pad beside the program, made from the shipped schema when missing) and
''' runs the main window.
''' </summary>
Module Startup
    Sub Main(ByVal args() As String)
        gdatSystemStart = Date.Now
        gstrDataFileName = If(args.Length > 0, System.IO.Path.GetFullPath(args(0)), System.IO.Path.Combine(Application.StartupPath, "Ideaspad.pad"))
        gconstrConnectionJustProvider = "Microsoft.Jet.OLEDB.4.0"
        gconstrConnectionProvider = "Provider=" & gconstrConnectionJustProvider & ";Data Source="
        gstrConnectionString = gconstrConnectionProvider & gstrDataFileName
        If Not System.IO.File.Exists(gstrDataFileName) Then CreatePad()
        Application.Run(New PadForm)
    End Sub

    ''' <summary>Creates a new, empty pad from PadSchema.sql beside the program.</summary>
    Friend Sub CreatePad()
        Dim lcnDB As New ADODB.Connection
        lcnDB.Open(gstrConnectionString)
        For Each lstrStatement As String In System.IO.File.ReadAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "PadSchema.sql")).Split(";"c)
            If lstrStatement.Trim <> "" Then lcnDB.Execute(lstrStatement)
        Next
        lcnDB.Close()
    End Sub
End Module
