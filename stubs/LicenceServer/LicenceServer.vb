' Stand-in for the licence server that registration codes are checked with (Help > Enter Code). The
' server cannot be reached here, so every code is refused and the program stays a trial.
Public Module LicenceServer

    Public Function ValidateCode(ByVal strCode As String) As Boolean
        Return False
    End Function

End Module
