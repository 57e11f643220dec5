''' <summary>Program-wide values not kept in Base.</summary>
Friend Module ProjGlobals
    ''' <summary>The program name in capitals, as dialog captions show it.</summary>
    Friend gUcProg As String = Base.gProgName.ToUpper
    ''' <summary>The folder a check for updates unpacks into; set when the check starts.</summary>
    Friend gstrCFUTempDir As String = ""
End Module
