' Part of the AppBasic stand-in: reads this library's own texts from AppBasic.resx.
Friend Module Texts

    Private ReadOnly mTexts As New System.Resources.ResourceManager("AppBasic.AppBasic", GetType(Texts).Assembly)

    Friend Function GetText(ByVal key As String) As String
        Return mTexts.GetString(key)
    End Function

End Module
