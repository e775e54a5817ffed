''' <summary>
''' Checks what the main window does at start: it opens the home page, or applies conf.txt and then
''' opens only an address handed over in nwindow.txt.
''' </summary>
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

    <Fact>
    Public Sub AppliesConfAndOpensOnlyAHandedOverAddressWithNoHome()
        WriteLines("conf.txt", """Black""", """White""", "250", "1", "1")
        WriteData("home.txt", """http://example.com/home"",")
        Dim main = OpenMain()
        Assert.Equal(Drawing.Color.Black, main.BackColor)
        Assert.Equal(Drawing.Color.White, main.ForeColor)
        ' A count of 250 is read as 100.
        Assert.Equal(100, main.logC)
        Assert.True(main.chkLog.Checked)
        ' With these flags the home page is not opened, so the browser has no address.
        Assert.Equal("", main.WebBrowser1.LocationURL)

        ' A second window still loads an address handed over to it, with home off.
        WriteLines("nwindow.txt", """http://example.com/handed""")
        Assert.Equal("http://example.com/handed", OpenMain().WebBrowser1.LocationURL)
    End Sub
End Class
