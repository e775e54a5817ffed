Public Class StartTest
    Inherits BrowserTest

    <Fact>
    Public Sub OpensHomePage()
        WriteData("home.txt", """http://example.com/home"",")
        Dim main = OpenMain()
        Assert.Equal("http://example.com/home", main.WebBrowser1.LocationURL)
        Assert.Equal("http://example.com/home", main.Text)
        Assert.Equal("http://example.com/home", main.comUrl.Text)
    End Sub
End Class
