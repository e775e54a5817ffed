Public Class HistoryTest
    Inherits BrowserTest

    ''' <summary>
    ''' With five entries, one holding a comma, and a history count of 3, the drop-down lists the
    ''' last three whole, newest first.
    ''' </summary>
    Private Sub AssertNewestFirst(ByVal history As String, ByVal list As Func(Of LightlyPeruse.Form1, ComboBox))
        WriteLines("conf.txt", """Control""", """ControlText""", "3", "0", "0")
        WriteLines(history, "http://a/1", "http://a/2", "http://a/3", "http://a/4?x,y", "http://a/5")
        Dim main = OpenMain()
        ' A drop-down that never returns ends the run rather than holding it up.
        Using watchdog As New Threading.Timer(Sub(state) Environment.FailFast(history & "'s drop-down hangs"), Nothing, 30000, Threading.Timeout.Infinite)
            Raise(list(main), "OnDropDown", EventArgs.Empty)
        End Using
        Assert.Equal({"http://a/5", "http://a/4?x,y", "http://a/3"}, list(main).Items.Cast(Of String))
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
