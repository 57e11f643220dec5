Imports Xunit

''' <summary>The pad database: the new pad, its first-run upgrade, the Jet statements and the encoded data.</summary>
Public Class PadDatabaseTests
    <Fact>
    Public Sub TheStartCreatesAPadThatDoesNotExist()
        Dim lstrPad As String = System.IO.Path.Combine(TestPad.NewPad(), "new.pad")
        ' The program runs as its own process under mono, given a pad path that does not exist
        ' yet.
        Dim lprc As Process = Process.Start("mono", """" & GetType(PadForm).Assembly.Location & """ """ & lstrPad & """")
        Dim ldatUntil As Date = Date.Now.AddSeconds(30)
        ' Polls every 200 ms, for up to 30 seconds, for the pad file to appear.
        While Not System.IO.File.Exists(lstrPad) AndAlso Date.Now < ldatUntil
            Threading.Thread.Sleep(200)
        End While
        ' The process is killed whether or not the file appeared, before the assert can fail.
        lprc.Kill()
        Assert.True(System.IO.File.Exists(lstrPad))
    End Sub

    <Fact>
    Public Sub FirstStartUpgradesTheNewPadOnceAndKeepsItsDBID()
        TestPad.NewPad()
        ' A new pad starts without a DBID. Opening the window once gives it one that parses as a
        ' GUID.
        Assert.True(DataStore.QueryMatchValue("DBID") = "")
        TestPad.CloseWindow(TestPad.OpenWindow())
        Dim lstrDBID As String = DataStore.QueryMatchValue("DBID")
        Assert.True(Guid.TryParse(lstrDBID, Nothing))
        Assert.Equal(0L, TestPad.PadValue("SELECT count(ImgIdx) FROM Topics WHERE Title = @v", ""))

        ' A second open keeps the same DBID, so the upgrade runs only once.
        TestPad.CloseWindow(TestPad.OpenWindow())
        Assert.Equal(lstrDBID, DataStore.QueryMatchValue("DBID"))

        ' A pad that has every column but no DBID keeps its topics' icons.
        TestPad.PadValue("INSERT INTO Topics (Title, TopicCode, ParentTopicCode, ImgIdx) VALUES (@v, 'AT000001', '', 3); UPDATE TopicMatches SET DBID = ''", "Icon")
        TestPad.CloseWindow(TestPad.OpenWindow())
        Assert.Equal(3L, TestPad.PadValue("SELECT ImgIdx FROM Topics WHERE Title = @v", "Icon"))
    End Sub

    <Fact>
    Public Sub JetStatementsRunWithTheirParametersAndAMissingColumnGivesJetsError()
        TestPad.NewPad()
        Dim lcnDB As New ADODB.Connection
        lcnDB.Open(gstrConnectionString)
        Dim lcmd As New ADODB.Command
        lcmd.ActiveConnection = lcnDB
        ' The ? markers are bound by position, in the order the parameters are appended.
        lcmd.CommandText = "INSERT INTO Topics (Title, TopicCode, ParentTopicCode, InUse) VALUES (?, ?, '', True);"
        ' Sizes 5 and 8 match the lengths of "Ideas" and "AT000001".
        lcmd.Parameters.Append(lcmd.CreateParameter("Title", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 5, "Ideas"))
        lcmd.Parameters.Append(lcmd.CreateParameter("TopicCode", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 8, "AT000001"))
        lcmd.Execute()

        Dim lrst As New ADODB.Recordset
        ' Here & joins strings, while the ampersand inside the quoted literal must stay text.
        lrst.Open("SELECT Title & ' & more' AS Joined FROM Topics WHERE InUse = True;", lcnDB, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Assert.Equal("Ideas & more", lrst.Fields("Joined").Value)
        lrst.Close()

        lcmd = New ADODB.Command
        lcmd.ActiveConnection = lcnDB
        lcmd.CommandText = "Delete * from Topics where TopicCode = ?;"
        lcmd.Parameters.Append(lcmd.CreateParameter("TopicCode", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 8, "AT000001"))
        lcmd.Execute()
        Assert.Equal(0L, TestPad.PadValue("SELECT count(*) FROM Topics WHERE Title = @v", "Ideas"))

        ' The query names ImgIdx, which the test expects this connection's table to lack. The
        ' COMException must carry exactly the code below.
        Dim lex = Assert.Throws(Of System.Runtime.InteropServices.COMException)(Sub() lcnDB.Execute("select count(ImgIdx) as ctr From Topics ;"))
        Assert.Equal(-2147217904, lex.ErrorCode)
        lcnDB.Close()
    End Sub

    <Fact>
    Public Sub EncodedDataRoundTripsThroughFileAndArray()
        Dim lstrFolder As String = TestPad.NewPad()
        Dim lstrFile As String = System.IO.Path.Combine(lstrFolder, "data.txt")
        DataStore.SaveEncodedData(lstrFile, "Ideas and notes, line one", DataStore.DataSource.TextSource, "")
        ' The saved file must not hold the plain text, yet loading it back returns the original.
        Assert.DoesNotContain("Ideas", System.IO.File.ReadAllText(lstrFile))
        Assert.Equal("Ideas and notes, line one", DataStore.LoadEncodedData("", lstrFile, DataStore.DataSource.TextSource))

        Dim lstrParts() As String = Nothing
        Dim lstrText As String = New String("x"c, 150) & "end"
        ' The 153 characters are split into more than two parts. SaveEncodedData fills the array
        ' passed in, and LoadEncodedData joins the parts back.
        DataStore.SaveEncodedData("", lstrText, DataStore.DataSource.ArraySource, "", lstrParts)
        Assert.True(lstrParts.Length > 2)
        Assert.Equal(lstrText, DataStore.LoadEncodedData("", "", DataStore.DataSource.ArraySource, lstrParts))
    End Sub
End Class
