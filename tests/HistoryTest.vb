Public Class HistoryTest
    Inherits BrowserTest

    ''' <summary>With five entries and a history count of 3, the drop-down lists the last three, newest first.</summary>
    Private Sub AssertNewestFirst(ByVal history As String, ByVal list As Func(Of LightlyPeruse.Form1, ComboBox))
        WriteLines("conf.txt", """Control""", """ControlText""", "3", "0", "0")
        WriteLines(history, "http://a/1", "http://a/2", "http://a/3", "http://a/4", "http://a/5")
        Dim main = OpenMain()
        Raise(list(main), "OnDropDown", EventArgs.Empty)
        Assert.Equal({"http://a/5", "http://a/4", "http://a/3"}, list(main).Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub AddressHistoryListsTheNewestEntriesFirst()
        AssertNewestFirst("log.txt", Function(main) main.comUrl)
    End Sub

    <Fact>
    Public Sub SearchHistoryListsTheNewestEntriesFirst()
        AssertNewestFirst("search.txt", Function(main) main.comGoogle)
    End Sub
End Class
