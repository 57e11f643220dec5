''' <summary>Template helpers.</summary>
Friend Module TemplateFuncs

    ''' <summary>The template ID rapid entry uses when none is chosen ("Rapid Entry Template" setting); empty when none is set.</summary>
    Friend Function GetStandardRapidTemplate() As String
        Return AppBasic.apphealth.GetSetting("Rapid Entry Template", "")
    End Function

End Module
