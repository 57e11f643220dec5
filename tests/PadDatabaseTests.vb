Imports Xunit

Public Class PadDatabaseTests
    <Fact>
    Public Sub NewPadHasBlankDBID()
        TestPad.NewPad()
        Assert.True(System.IO.File.Exists(gstrDataFileName))
        Assert.True(DataStore.QueryMatchValue("DBID") = "")
    End Sub

    <Fact>
    Public Sub EncodedDataRoundTripsThroughFileAndArray()
        Dim lstrFolder As String = TestPad.NewPad()
        Dim lstrFile As String = System.IO.Path.Combine(lstrFolder, "data.txt")
        DataStore.SaveEncodedData(lstrFile, "Ideas and notes, line one", DataStore.DataSource.TextSource, "")
        Assert.DoesNotContain("Ideas", System.IO.File.ReadAllText(lstrFile))
        Assert.Equal("Ideas and notes, line one", DataStore.LoadEncodedData("", lstrFile, DataStore.DataSource.TextSource))

        Dim lstrParts() As String = Nothing
        Dim lstrText As String = New String("x"c, 150) & "end"
        DataStore.SaveEncodedData("", lstrText, DataStore.DataSource.ArraySource, "", lstrParts)
        Assert.True(lstrParts.Length > 2)
        Assert.Equal(lstrText, DataStore.LoadEncodedData("", "", DataStore.DataSource.ArraySource, lstrParts))
    End Sub
End Class
