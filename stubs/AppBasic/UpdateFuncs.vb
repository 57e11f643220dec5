' Stand-in for AppBasic's UpdateFuncs module: unpacking add-on packs and updates (zip files) and
' checking that they suit this version of the program.
Public Module UpdateFuncs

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

    ''' <summary>The version of the running program (of this library where no program assembly is known, as in a test host's app domain).</summary>
    Friend Function ProgramVersion() As Version
        Return If(Reflection.Assembly.GetEntryAssembly(), GetType(UpdateFuncs).Assembly).GetName().Version
    End Function

End Module
