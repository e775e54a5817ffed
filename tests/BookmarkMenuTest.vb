Public Class BookmarkMenuTest
    Inherits BrowserTest

    <Fact>
    Public Sub ListsTheBookmarkFolderAndOpensItsEntries()
        Directory.CreateDirectory(Path.Combine(AppDir, "bookmark", "news"))
        WriteData("bookmark/news/Site.url", "[InternetShortcut]" & vbCrLf & "URL=http://example.com/shortcut" & vbCrLf)
        WriteData("bookmark/Saved", """http://example.com/saved""" & vbCrLf)
        Dim main = OpenMain()

        main.MenuItem16.PerformSelect()
        Dim folder As MenuItem = main.MenuItem16.MenuItems(0)
        Assert.Equal({"news", "Saved"}, folder.MenuItems.Cast(Of MenuItem).Select(Function(item) item.Text))
        folder.MenuItems(0).MenuItems(0).PerformClick()
        Pump(Function() main.WebBrowser1.LocationURL = "http://example.com/shortcut")
        Assert.Equal("http://example.com/shortcut", main.WebBrowser1.LocationURL)
        folder.MenuItems(1).PerformClick()
        Pump(Function() main.WebBrowser1.LocationURL = "http://example.com/saved")
        Assert.Equal("http://example.com/saved", main.WebBrowser1.LocationURL)
    End Sub
End Class
