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

''' <summary>
''' Stand-in for the licence server that registration codes are checked with. The server cannot be
''' reached here, so every code is refused.
''' </summary>
Friend Module LicenceServer

    Friend Function ValidateCode(ByVal strCode As String) As Boolean
        Return False
    End Function

End Module
