''' <summary>Registration: the user enters a code, and the licence server checks it.</summary>
Friend Module IdeasCrypt

    ''' <summary>Asks for a registration code; True only when the licence server accepts it.</summary>
    Friend Function EnterAndValidadeCodes(ByVal frmOwner As Form) As Boolean
        Dim lobjIB As New AppBasic.InputBox
        Dim lstrCode As String = lobjIB.Display("Enter your registration code", AppCaption.GetCaption(""), "")
        lobjIB.Dispose()
        If (lstrCode & "").Trim = "" Then Return False
        If LicenceServer.ValidateCode(lstrCode.Trim) Then Return True
        MessageBox.Show(frmOwner, "The registration code was not accepted.", AppCaption.GetCaption(""), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

End Module
