''' <summary>
''' One update site (Base.gstrManifestSite): the names of the five TopicMatches columns its codes
''' are kept in.
''' </summary>
Friend Class ManifestInfo
    Public strField1Name As String
    Public strField2Name As String
    Public strField3Name As String
    Public strField4Name As String
    Public strField5Name As String
End Class
