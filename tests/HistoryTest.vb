Public Class HistoryTest
    Inherits BrowserTest

    Private ReadOnly entries() As String = {"http://a/1", "http://a/2", "http://a/3", "http://a/4", "http://a/5"}

    <Fact>
    Public Sub AddressHistoryListsTheNewestEntriesFirst()
        WriteLines("conf.txt", """Control""", """ControlText""", "3", "0", "0")
        WriteLines("log.txt", entries)
        Dim main = OpenMain()
        Raise(main.comUrl, "OnDropDown", EventArgs.Empty)
        Assert.Equal({"http://a/5", "http://a/4", "http://a/3"}, main.comUrl.Items.Cast(Of String))
    End Sub

    <Fact>
    Public Sub SearchHistoryListsTheNewestEntriesFirst()
        WriteLines("conf.txt", """Control""", """ControlText""", "3", "0", "0")
        WriteLines("search.txt", entries)
        Dim main = OpenMain()
        Raise(main.comGoogle, "OnDropDown", EventArgs.Empty)
        Assert.Equal({"http://a/5", "http://a/4", "http://a/3"}, main.comGoogle.Items.Cast(Of String))
    End Sub
End Class
