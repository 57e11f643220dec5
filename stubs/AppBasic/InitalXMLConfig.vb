' Stand-in for AppBasic's InitalXMLConfig: a settings store kept as key/value pairs in an XML file,
' one file per XmlConfigType (per pad for the per-pad types) in the user's application data folder,
' or the file given by path.
Public Class InitalXMLConfig

    Public Enum XmlConfigType
        ''' <summary>The program's own settings (same file as AppConfig and Base).</summary>
        Standard
        AppConfig
        Base
        ''' <summary>Per pad: the user's item templates.</summary>
        User_UserPreferences
        ''' <summary>Per pad: the templates menu.</summary>
        LocalUserConfig
        ''' <summary>Per pad: the bookmarks.</summary>
        LocalUserGroup
        ''' <summary>The file given by path (or Open.xml when none is given).</summary>
        Open
    End Enum

    Private ReadOnly mFileName As String
    Private ReadOnly mDocument As New XmlDocument

    Public Sub New(ByVal configType As XmlConfigType, ByVal dbid As String, Optional ByVal path As String = "")
        mFileName = If(path <> "", path, SettingsFile(configType, dbid))
        Load()
    End Sub

    ''' <summary>The value stored under key, or defaultValue when there is none.</summary>
    Public Function GetValue(ByVal key As String, ByVal defaultValue As String) As String
        Dim lobjEntry As XmlElement = FindEntry(key)
        If lobjEntry Is Nothing Then Return defaultValue
        Return lobjEntry.GetAttribute("value")
    End Function

    ''' <summary>Stores value under key and saves the file at once (re-read first, so other writers' changes stay).</summary>
    Public Sub SetValue(ByVal key As String, ByVal value As String)
        Load()
        Dim lobjEntry As XmlElement = FindEntry(key)
        If lobjEntry Is Nothing Then
            lobjEntry = mDocument.CreateElement("add")
            lobjEntry.SetAttribute("key", key)
            mDocument.DocumentElement.AppendChild(lobjEntry)
        End If
        lobjEntry.SetAttribute("value", value)
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(mFileName)))
        mDocument.Save(mFileName)
    End Sub

    Private Sub Load()
        If IO.File.Exists(mFileName) Then
            mDocument.Load(mFileName)
        Else
            mDocument.LoadXml("<settings />")
        End If
    End Sub

    Private Function FindEntry(ByVal key As String) As XmlElement
        For Each lobjEntry As XmlElement In mDocument.DocumentElement.GetElementsByTagName("add")
            If lobjEntry.GetAttribute("key") = key Then Return lobjEntry
        Next
        Return Nothing
    End Function

    Private Shared Function SettingsFile(ByVal configType As XmlConfigType, ByVal dbid As String) As String
        Dim lstrName As String
        Select Case configType
            Case XmlConfigType.Standard, XmlConfigType.AppConfig, XmlConfigType.Base
                lstrName = "AppConfig"
            Case Else
                lstrName = configType.ToString() & If(dbid <> "", "-" & dbid, "")
        End Select
        Return IO.Path.Combine(SettingsFolder(), lstrName & ".xml")
    End Function

    ''' <summary>The program's folder under the user's application data folder.</summary>
    Friend Shared Function SettingsFolder() As String
        Return IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Application.ProductName)
    End Function

End Class
