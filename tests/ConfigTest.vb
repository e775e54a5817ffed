''' <summary>
''' Checks the options window opened from the main menu: it shows conf.txt and home.txt, saving
''' writes them and applies them both at once and at the next start, and cancelling changes nothing.
''' conf.txt holds the form color, the text color, the history count and two flags, a line each.
''' </summary>
Public Class ConfigTest
    Inherits BrowserTest

    Private Shared Function OpenOptions(ByVal main As LightlyPeruse.Form1) As LightlyPeruse.config
        main.MenuItem11.PerformClick()
        ' PerformClick returns while the options window is still open, so exactly one config form
        ' must be found and the test drives it directly.
        Return Application.OpenForms.OfType(Of LightlyPeruse.config)().Single()
    End Function

    <Fact>
    Public Sub SaveWritesTheOptionsAndAppliesThemToTheMainWindow()
        WriteLines("conf.txt", """Control""", """ControlText""", "10", "0", "0")
        WriteData("home.txt", """http://example.com/home"",")
        Dim main = OpenMain()
        Dim options = OpenOptions(main)
        Assert.Equal({"Control", "ControlText", "10", "http://example.com/home"}, {options.tbForm.Text, options.tbFont.Text, options.tbLog.Text, options.tbHome.Text})
        ' Both flags written as 0 leave the boxes unchecked.
        Assert.False(options.chkHome.Checked Or options.chkLog.Checked)

        options.tbForm.Text = "Black"
        options.tbFont.Text = "White"
        options.tbLog.Text = "5"
        options.tbHome.Text = "http://example.com/new"
        options.chkHome.Checked = True
        options.chkLog.Checked = True
        options.cmdSave.PerformClick()
        Assert.True(options.IsDisposed)
        ' Save applies the colors, the count, the home address and log stop to the open window
        ' without a restart.
        Assert.Equal(Drawing.Color.Black, main.BackColor)
        Assert.Equal(Drawing.Color.White, main.ForeColor)
        Assert.Equal(5, main.logC)
        Assert.Equal("http://example.com/new", main.home)
        Assert.True(main.chkLog.Checked)

        ' Started once the first window's address is no longer handed over.
        Pump(Function() ReadData("nwindow.txt") = """""" & vbCrLf)
        ' The new window reads the saved values back; with the home box checked it opens no page,
        ' so its address is empty.
        Dim restarted = OpenMain()
        Assert.Equal({"Black", "White", "5", "True", "http://example.com/new", ""},
                     {restarted.BackColor.Name, restarted.ForeColor.Name, CStr(restarted.logC), CStr(restarted.chkLog.Checked), restarted.home, restarted.WebBrowser1.LocationURL})

        ' A count box that holds no number keeps the count.
        options = OpenOptions(restarted)
        options.tbLog.Text = ""
        options.cmdSave.PerformClick()
        Assert.Equal(5, restarted.logC)
    End Sub

    <Fact>
    Public Sub CancelClosesWithoutSaving()
        Dim conf As String = ReadData("conf.txt")
        Dim main = OpenMain()
        Dim options = OpenOptions(main)
        options.tbForm.Text = "Black"
        options.cmdCansell.PerformClick()
        Assert.True(options.IsDisposed)
        ' The file must read as before and the window must keep its color.
        Assert.Equal(conf, ReadData("conf.txt"))
        Assert.NotEqual(Drawing.Color.Black, main.BackColor)
    End Sub
End Class
