''' <summary>Program-wide values not kept in Base.</summary>
Friend Module ProjGlobals
    ''' <summary>The program name in capitals, as dialog captions show it.</summary>
    Friend gUcProg As String = Base.gProgName.ToUpper
End Module
