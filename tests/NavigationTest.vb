Public Class NavigationTest
    Inherits BrowserTest

    <Fact>
    Public Sub TypedAddressIsOpenedAndLogged()
        Dim main = OpenMain()
        Navigate(main, "http://example.com/typed")
        Assert.Equal("http://example.com/typed", main.WebBrowser1.LocationURL)
        ' An empty address opens nothing and is not logged, so the log holds the typed address
        ' once.
        Navigate(main, "")
        Assert.Equal("http://example.com/typed", main.WebBrowser1.LocationURL)
        Assert.Equal("http://example.com/typed" & vbCrLf, ReadData("log.txt"))
    End Sub

    <Fact>
    Public Sub BackAndForwardMoveInTheHistoryAndStopAtItsEnds()
        Dim main = OpenMain()
        Navigate(main, "http://example.com/next")
        ' Each button is pressed twice: the second back at the first entry and the second forward
        ' at the last must leave the address where it is.
        For Each move In {(main.cmdBack, "about:blank"), (main.cmdBack, "about:blank"), (main.cmdNext, "http://example.com/next"), (main.cmdNext, "http://example.com/next")}
            move.Item1.PerformClick()
            WaitForLoad(main)
            Assert.Equal(move.Item2, main.WebBrowser1.LocationURL)
        Next
    End Sub

    <Fact>
    Public Sub StopCancelsALoadInProgress()
        Dim main = OpenMain()
        main.comUrl.Text = "http://example.com/slow"
        Press(main.comUrl, Keys.Enter)
        main.cmdStop.PerformClick()
        Assert.False(Pump(Function() main.WebBrowser1.LocationURL <> "about:blank", 2))
    End Sub

    <Fact>
    Public Sub ReloadLoadsThePageAgain()
        Dim main = OpenMain()
        main.cmdRelord.PerformClick()
        ' Reload queues the current entry again, so the browser is busy at once while its address
        ' still reads about:blank.
        Assert.True(main.WebBrowser1.Busy)
        WaitForLoad(main)
        Assert.Equal("about:blank", main.WebBrowser1.LocationURL)
    End Sub

    <Fact>
    Public Sub HomeGoesToTheHomePage()
        WriteData("home.txt", """http://example.com/home"",")
        Dim main = OpenMain()
        Navigate(main, "http://example.com/elsewhere")
        main.cmdHome.PerformClick()
        WaitForLoad(main)
        Assert.Equal("http://example.com/home", main.WebBrowser1.LocationURL)
    End Sub

    <Fact>
    Public Sub TitleAndAddressFollowThePageWhichIsHandedOverForAMoment()
        Dim main = OpenMain()
        ' Navigating the browser directly skips the address box, so the title and the box can only
        ' follow from the browser's events.
        main.WebBrowser1.Navigate("http://example.com/page")
        ' The window goes on while the address is held.
        Assert.True(Pump(Function() ReadData("nwindow.txt").Contains("http://example.com/page")))
        Assert.True(Pump(Function() ReadData("nwindow.txt") = """""" & vbCrLf))
        Assert.Equal("http://example.com/page", main.Text)
        Assert.Equal("http://example.com/page", main.comUrl.Text)
    End Sub

    <Fact>
    Public Sub ProgressBarMovesWhileBusyThenShowsFullAndResets()
        Dim main = OpenMain()
        ' Watched from another thread so the moment the bar is full is seen even while the form's
        ' thread is busy; it starts before Enter so it cannot miss that moment.
        Dim full = Watch(Function() main.pBar1.Value = 2000)
        main.comUrl.Text = "http://example.com/progress"
        Press(main.comUrl, Keys.Enter)
        Assert.True(Pump(Function() main.pBar1.Value > 0 AndAlso main.WebBrowser1.Busy))
        Assert.True(Pump(Function() Not main.tmr.Enabled))
        Assert.True(full.Result)
        Assert.Equal(0, main.pBar1.Value)
    End Sub

    <Fact>
    Public Sub BrowserAndAddressBoxFollowTheWindowSize()
        Dim main = OpenMain()
        main.Size = New Drawing.Size(700, 500)
        ' At 700 by 500 the browser is 384 high and 693 wide and the address box 640 wide.
        Assert.Equal(500 - 116, main.WebBrowser1.Height)
        Assert.Equal(700 - 7, main.WebBrowser1.Width)
        Assert.Equal(700 - 60, main.comUrl.Width)
    End Sub
End Class
