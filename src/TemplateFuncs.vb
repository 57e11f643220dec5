''' <summary>Template helpers.</summary>
Friend Module TemplateFuncs

    ''' <summary>The template ID rapid entry uses when none is chosen ("Rapid Entry Template" setting); empty when none is set.</summary>
    Friend Function GetStandardRapidTemplate() As String
        Return AppBasic.apphealth.GetSetting("Rapid Entry Template", "")
    End Function

    ''' <summary>
    ''' Adds a template chosen in the Select Template dialog to the pad's two lists (the Templates
    ''' menu's and New from Template's) where it is not listed yet, in the first blank entry 0..ItemCount.
    ''' </summary>
    Friend Sub AddToTemplateLists(ByVal strName As String, ByVal strFileName As String, ByVal strID As String)
        For Each eType As AppBasic.InitalXMLConfig.XmlConfigType In {AppBasic.InitalXMLConfig.XmlConfigType.LocalUserConfig, AppBasic.InitalXMLConfig.XmlConfigType.User_UserPreferences}
            Dim lobjConfig As New AppBasic.InitalXMLConfig(eType, Base.lstrDBID)
            Dim lintCount As Integer = CInt(Val(lobjConfig.GetValue("ItemCount", "")))
            Dim lstrNames As List(Of String) = Enumerable.Range(0, lintCount + 1).Select(Function(j) lobjConfig.GetValue("Name" & j, "")).ToList
            If lstrNames.Contains(strName) Then Continue For
            Dim lintSlot As Integer = If(lstrNames.Contains(""), lstrNames.IndexOf(""), lintCount + 1)
            lobjConfig.SetValue("ItemCount", CStr(Math.Max(lintCount, lintSlot)))
            lobjConfig.SetValue("Name" & lintSlot, strName)
            lobjConfig.SetValue("ImgIdx" & lintSlot, "0")
            lobjConfig.SetValue("FileName" & lintSlot, strFileName)
            lobjConfig.SetValue("ID" & lintSlot, strID)
        Next
    End Sub

End Module
