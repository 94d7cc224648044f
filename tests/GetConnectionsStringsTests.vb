''' <summary>
''' Rewrites the test process's configuration file, then checks the answer for each server and
''' module pair, and checks that a cached answer outlives edits to the file until CacheReset.
''' </summary>
Public Class GetConnectionsStringsTests
    ''' <summary>
    ''' Overwrites the whole file, so every call replaces all earlier entries.
    ''' </summary>
    Private Sub WriteEntries(ByVal entries As String)
        IO.File.WriteAllText(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile, "<configuration><connectionStrings>" & entries & "</connectionStrings></configuration>")
    End Sub

    <Fact>
    Public Sub AnswersEachEntryAndNothingForAPairWithout()
        WriteEntries("<add name=""SQL01.7"" connectionString=""one"" /><add name=""SQL02.8"" connectionString=""two"" />")
        Dim service As New GetConnectionsStrings
        ' Clears answers that earlier tests may have cached.
        service.CacheReset()
        Assert.Equal("one", service.GetConnectionString("SQL01", "7"))
        Assert.Equal("two", service.GetConnectionString("SQL02", "8"))
        Assert.Null(service.GetConnectionString("", "7"))
    End Sub

    <Fact>
    Public Sub KeepsTheCachedAnswerUntilCacheReset()
        WriteEntries("<add name=""SQL03.9"" connectionString=""old"" />")
        Dim service As New GetConnectionsStrings
        service.CacheReset()
        Assert.Equal("old", service.GetConnectionString("SQL03", "9"))
        WriteEntries("<add name=""SQL03.9"" connectionString=""new"" />")
        ' A fresh instance still gets old, so the cached answer must outlive a single instance and
        ' must not be reread from the file.
        Assert.Equal("old", New GetConnectionsStrings().GetConnectionString("SQL03", "9"))
        service.CacheReset()
        Assert.Equal("new", service.GetConnectionString("SQL03", "9"))
    End Sub
End Class
