''' <summary>
''' Checks the search box: Enter sends the words to the engine chosen in comSearch, encoded as that
''' engine expects, and logs them to search.txt unless log stop is checked.
''' </summary>
Public Class SearchTest
    Inherits BrowserTest

    Private Shared Sub Search(ByVal main As LightlyPeruse.Form1, ByVal engine As Integer, ByVal words As String)
        main.comSearch.SelectedIndex = engine
        main.comGoogle.Text = words
        Press(main.comGoogle, Keys.Enter)
        WaitForLoad(main)
    End Sub

    <Fact>
    Public Sub GoogleGetsTheWordsAsUtf8AndTheyAreLogged()
        Dim main = OpenMain()
        Search(main, 0, "あA")
        ' あ is E3 81 82 in UTF-8, and every byte, A's 41 too, is written as %XX.
        Assert.Equal("http://www.google.co.jp/search?q=%E3%81%82%41", main.WebBrowser1.LocationURL)
        Assert.Equal("あA" & vbCrLf, ReadData("search.txt"))
    End Sub

    <Fact>
    Public Sub OtherEnginesGetTheWordsAsEucJp()
        Dim main = OpenMain()
        For Each engine In {(1, "http://search.yahoo.co.jp/bin/query?p="), (2, "http://www.infoseek.co.jp/ITitles?lk=noframes&qt="), (3, "http://search.goo.ne.jp/web.jsp?TAB=&MT=")}
            Search(main, engine.Item1, "あA")
            ' In EUC-JP あ is A4 A2, and A is still escaped, as %41.
            Assert.Equal(engine.Item2 & "%A4%A2%41", main.WebBrowser1.LocationURL)
        Next
    End Sub

    <Fact>
    Public Sub NoEngineOrNoWordsDoesNothing()
        Dim main = OpenMain()
        main.comGoogle.Text = "words"
        ' No engine is chosen yet, so Enter with words does nothing; then Google with no words
        ' does nothing either, so WaitForLoad returns at once.
        Press(main.comGoogle, Keys.Enter)
        Search(main, 0, "")
        Assert.False(main.WebBrowser1.Busy)
        Assert.Equal("about:blank", main.WebBrowser1.LocationURL)
        Assert.Equal("", ReadData("search.txt"))
    End Sub

    <Fact>
    Public Sub LogStopKeepsBothLogsUnchanged()
        Dim main = OpenMain()
        ' With log stop checked, neither the address nor the search words are written.
        main.chkLog.Checked = True
        Navigate(main, "http://example.com/unlogged")
        Search(main, 0, "unlogged")
        Assert.Equal("", ReadData("log.txt"))
        Assert.Equal("", ReadData("search.txt"))
    End Sub
End Class
