''' <summary>
''' Checks bookmarks, which live as files under the bookmark folder beside the program: saving the
''' shown page, adding a chosen folder as a menu, and opening saved entries from the bookmark menu.
''' Answer clicks a button and answers any dialog it opens, so its result tells whether a dialog
''' appeared.
''' </summary>
Public Class BookmarkTest
    Inherits BrowserTest

    <Fact>
    Public Sub AddSavesTheAddressUnderTheTitleOnceAPageIsShown()
        Dim main = OpenMain()
        ' At the starting page the add button opens no dialog.
        Assert.False(Answer(Sub() main.cmdBook.PerformClick(), True))
        Navigate(main, "http://example.com/a:b")
        Assert.True(Answer(Sub() main.cmdBook.PerformClick(), True))
        ' The file name is the address with its colons and slashes swapped for full-width forms,
        ' and the file holds the quoted address and a line break.
        Assert.Equal("""http://example.com/a:b""" & vbCrLf, ReadData("bookmark/http：／／example.com／a：b"))
    End Sub

    <Fact>
    Public Sub ChosenFolderBecomesAMenuAndCancelAddsNone()
        WriteLines("bookmark/Saved", """http://example.com/saved""")
        Dim main = OpenMain()
        Dim menus As Integer = main.MainMenu1.MenuItems.Count
        Answer(Sub() main.cmdDir.PerformClick(), False)
        Assert.Equal(menus, main.MainMenu1.MenuItems.Count)
        Answer(Sub() main.cmdDir.PerformClick(), True)
        ' Accepting appends one menu after the existing ones, whose first item is the Saved file
        ' written above.
        Assert.Equal("Saved", main.MainMenu1.MenuItems(menus).MenuItems(0).Text)
    End Sub

    <Fact>
    Public Sub MenuListsTheBookmarkFolderAndOpensItsEntries()
        Directory.CreateDirectory(Path.Combine(AppDir, "bookmark", "news"))
        WriteLines("bookmark/news/Site.url", "[InternetShortcut]", "URL=http://example.com/shortcut?a,b")
        WriteLines("bookmark/Saved", """http://example.com/saved""")
        Dim main = OpenMain()

        main.MenuItem16.PerformSelect()
        Dim folder As MenuItem = main.MenuItem16.MenuItems(0)
        ' A subfolder and a plain file are both listed; the shortcut's comma checks that the
        ' address is read whole.
        Assert.Equal({"news", "Saved"}, folder.MenuItems.Cast(Of MenuItem).Select(Function(item) item.Text))
        folder.MenuItems(0).MenuItems(0).PerformClick()
        WaitForLoad(main)
        Assert.Equal("http://example.com/shortcut?a,b", main.WebBrowser1.LocationURL)
        folder.MenuItems(1).PerformClick()
        WaitForLoad(main)
        Assert.Equal("http://example.com/saved", main.WebBrowser1.LocationURL)
    End Sub
End Class
