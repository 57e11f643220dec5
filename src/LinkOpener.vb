''' <summary>Opens links found in topics that are not links to other topics.</summary>
Friend Module LinkOpener

    ''' <summary>Opens the link with the program the system has for it (browser, mail, file).</summary>
    Friend Sub OpenLink(ByVal strLink As String, ByVal frmOwner As Form)
        Try
            Process.Start(strLink)
        Catch ex As Exception
            MessageBox.Show(frmOwner, strLink & Environment.NewLine & ex.Message, AppCaption.GetCaption(""), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

End Module
