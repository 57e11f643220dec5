''' <summary>Program-wide helpers.</summary>
Friend Module GeneralFuncs

    Friend Function GetThisHelpFilePath() As String
        Return HelpLinks.HelpFilePath()
    End Function

    ''' <summary>Gives every open pad window its caption again, e.g. after the registration changed.</summary>
    Friend Sub RebuildAppAndTitles()
        For Each lfrm As Form In Application.OpenForms
            If TypeOf lfrm Is PadForm Then lfrm.Text = AppCaption.GetCaption(CType(lfrm, PadForm).GetShortName(Base.gstrDataFileName))
        Next
    End Sub

End Module
