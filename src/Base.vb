' Holds state shared across the program: connection strings, the data file name, the sort order,
' the start time and a two-element ManifestInfo array read by DataStore. It also holds fixed
' strings that carry control names.
Imports AppBasic

<DoNotObfuscate()> _
Friend Module Base
    ''' <summary>
    ''' GetMasterCountData counts the hours from this start time to now and adds them onto the
    ''' stored fourth date.
    ''' </summary>
    <DoNotObfuscate()> Friend gdatSystemStart As Date

    '//Move Branch
    <DoNotObfuscate()> Friend lstrDBID As String = ""
    <DoNotObfuscate()> Friend gintMoveBranchIncr As Integer = 0

    <DoNotObfuscate()> Friend gintThreadEnd As Integer = -1
    <DoNotObfuscate()> Friend m_PageSettings As New Printing.PageSettings

    Structure StringWrapper
        Dim Value As String
    End Structure

    <DoNotObfuscate()> Friend gconstrConnectionProvider As String
    <DoNotObfuscate()> Friend gconstrConnectionJustProvider As String
    <DoNotObfuscate()> Friend gstrDataFileName As String
    ''' <summary>
    ''' Every database routine in DataStore passes this to ADODB Connection.Open.
    ''' </summary>
    <DoNotObfuscate()> Friend gstrConnectionString As String
    <DoNotObfuscate()> Friend gstrSortOrder As String
    ''' <summary>
    ''' Holds two entries, index 0 and 1; ReadMasterCodeTest1 takes its five column names from index
    ''' 0.
    ''' </summary>
    <DoNotObfuscate()> Friend gstrManifestSite(1) As ManifestInfo
    'The value of the last branch number read
    <DoNotObfuscate()> Friend glngLastTopicNum As Long


    <DoNotObfuscate()> Friend gDBClstDatabaseDisplay As String = "lstDatabaseDisplay"
    <DoNotObfuscate()> Friend gDBCcmdSelect As String = "cmdSelect"
    <DoNotObfuscate()> Friend gDBCcmdMaint As String = "cmdMaint"
    <DoNotObfuscate()> Friend CmdQuit As String = "cmdQuit"
    <DoNotObfuscate()> Friend gDBClstShortNames As String = "lstShortNames"
    <DoNotObfuscate()> Friend gDBCLabel1 As String = "Label1"
    <DoNotObfuscate()> Friend gDBCLabel4 As String = "Label4"
    <DoNotObfuscate()> Friend gDBClstDatabase As String = "lstDatabase"
    <DoNotObfuscate()> Friend gDBCchkDontAskAgain As String = "chkDontAskAgain"
    <DoNotObfuscate()> Friend gDBCName As String = "frmDBChoice"

    <DoNotObfuscate()> Friend gProgName As String = "Ideaspad"

End Module
