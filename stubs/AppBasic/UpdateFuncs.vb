' Stand-in for AppBasic's UpdateFuncs module: unpacking add-on packs and updates (zip files) and
' checking that they suit this version of the program.
Public Module UpdateFuncs

    ''' <summary>The folder beside the program that a downloaded update or an add-on pack is put in.</summary>
    Public gstrCFUTempDir As String = ""

    ''' <summary>Unpacks every file of the zip file zipFileName into folder, keeping its sub-folders and overwriting older copies.</summary>
    Public Sub Unzip(ByVal zipFileName As String, ByVal folder As String)
        Using lobjZip As IO.Compression.ZipArchive = IO.Compression.ZipFile.OpenRead(zipFileName)
            For Each lobjEntry As IO.Compression.ZipArchiveEntry In lobjZip.Entries
                Dim lstrTarget As String = IO.Path.Combine(folder, lobjEntry.FullName)
                If lobjEntry.Name = "" Then
                    IO.Directory.CreateDirectory(lstrTarget)
                Else
                    IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(lstrTarget))
                    IO.Compression.ZipFileExtensions.ExtractToFile(lobjEntry, lstrTarget, True)
                End If
            Next
        End Using
    End Sub

    ''' <summary>
    ''' True when a pack made for program version appVersion suits the running program: same major
    ''' version, and not newer than the program. An empty or unreadable version is not compatible.
    ''' </summary>
    Public Function IsCompatible(ByVal appVersion As String) As Boolean
        Dim lobjNeeded As Version = Nothing
        If Not Version.TryParse(appVersion, lobjNeeded) Then Return False
        Dim lobjRunning As Version = ProgramVersion()
        Return lobjNeeded.Major = lobjRunning.Major AndAlso lobjNeeded <= lobjRunning
    End Function

    ''' <summary>
    ''' The version of the running program: the leading numbers of its product version, e.g. 1.0.0
    ''' of "1.0.0 Trial".
    ''' </summary>
    Friend Function ProgramVersion() As Version
        Return Version.Parse(Text.RegularExpressions.Regex.Match(FileVersionInfo.GetVersionInfo(ProgramAssembly().Location).ProductVersion, "^\d+(\.\d+){1,3}").Value)
    End Function

    ''' <summary>
    ''' The running program: the entry assembly, or where a host such as a test runner has none, the
    ''' loaded program that uses this library.
    ''' </summary>
    Friend Function ProgramAssembly() As Reflection.Assembly
        Return If(Reflection.Assembly.GetEntryAssembly(), AppDomain.CurrentDomain.GetAssemblies().First(Function(a) a.EntryPoint IsNot Nothing AndAlso a.GetReferencedAssemblies().Any(Function(r) r.Name = "AppBasic")))
    End Function

End Module
