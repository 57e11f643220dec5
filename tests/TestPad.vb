''' <summary>Points the program's globals at a new, empty pad in a folder of its own, as the start does.</summary>
Friend Module TestPad
    Friend Function NewPad() As String
        Dim lstrFolder As String = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ideaspad-" & Guid.NewGuid.ToString("N"))
        System.IO.Directory.CreateDirectory(lstrFolder)
        gdatSystemStart = Date.Now
        gstrDataFileName = System.IO.Path.Combine(lstrFolder, "test.pad")
        gconstrConnectionProvider = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source="
        gstrConnectionString = gconstrConnectionProvider & gstrDataFileName
        Startup.CreatePad()
        Return lstrFolder
    End Function
End Module
