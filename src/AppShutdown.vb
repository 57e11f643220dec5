Imports System.IO

''' <summary>
''' Shows template pages in the browser host, and removes the page copies when the program closes.
''' A shipped ("program") template is read from the IPTemplates pack into a folder of its own.
''' </summary>
Friend Module AppShutdown

    ''' <summary>Where copies of shipped template pages are put for the browser; removed on close.</summary>
    Private ReadOnly TemplateCopyFolder As String = Path.Combine(Path.GetTempPath(), Base.gProgName & "-" & Process.GetCurrentProcess.Id.ToString)

    ''' <summary>The template ID new root topics get ("Default Template" setting); empty gives a rich-text topic.</summary>
    Friend Function GetDefaultContent() As String
        Return AppBasic.apphealth.GetSetting("Default Template", "")
    End Function

    ''' <summary>
    ''' Shows a template page: a program template from beside the program or, failing that, from the
    ''' IPTemplates pack; a user template from its path (relative paths are beside the program).
    ''' </summary>
    Friend Sub ShowHTMLinBrowser(ByVal strTemplate As String, ByVal objBrowser As WinOnly.WebOCHostCtrl, ByVal bProgramTemplate As Boolean)
        Dim lstrPath As String = Path.Combine(Application.StartupPath, strTemplate)
        If bProgramTemplate AndAlso Not File.Exists(lstrPath) Then
            Dim lstmTemplate As Stream = System.Reflection.Assembly.Load("IPTemplates").GetManifestResourceStream("IPTemplates." & strTemplate)
            If lstmTemplate IsNot Nothing Then
                Directory.CreateDirectory(TemplateCopyFolder)
                lstrPath = Path.Combine(TemplateCopyFolder, Path.GetFileName(strTemplate))
                Using lstmCopy As FileStream = File.Create(lstrPath)
                    lstmTemplate.CopyTo(lstmCopy)
                End Using
                lstmTemplate.Close()
            End If
        End If
        objBrowser.Navigate(lstrPath)
    End Sub

    ''' <summary>Shows the template of a topic just added.</summary>
    Friend Sub AppendTemplateTopic(ByVal strTemplate As String, ByVal objBrowser As WinOnly.WebOCHostCtrl, ByVal bProgramTemplate As Boolean)
        ShowHTMLinBrowser(strTemplate, objBrowser, bProgramTemplate)
    End Sub

    ''' <summary>Shows the template of a topic loaded from the pad.</summary>
    Friend Sub ShowInBrowserWindow(ByVal strTemplate As String, ByVal objBrowser As WinOnly.WebOCHostCtrl, ByVal bProgramTemplate As Boolean)
        ShowHTMLinBrowser(strTemplate, objBrowser, bProgramTemplate)
    End Sub

    ''' <summary>Removes the template page copies made while the program ran.</summary>
    Friend Sub RemoveTemporaryFiles()
        Try
            If Directory.Exists(TemplateCopyFolder) Then Directory.Delete(TemplateCopyFolder, True)
        Catch
            ' A copy still held open is left for the system's temporary-file clean-up.
        End Try
    End Sub

End Module
