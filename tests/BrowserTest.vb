''' <summary>
''' Each test writes the data files beside LightlyPeruse.exe as it needs them; the files that were
''' there are put back, and the forms it opened are closed, when it ends.
''' </summary>
Public MustInherit Class BrowserTest
    Implements IDisposable

    Protected ReadOnly AppDir As String = LightlyPeruse.Form1.GetAppPath()
    Private ReadOnly saved As New Dictionary(Of String, Byte())

    Protected Sub New()
        For Each name As String In {"conf.txt", "home.txt", "nwindow.txt", "log.txt", "search.txt"}
            saved(name) = File.ReadAllBytes(Path.Combine(AppDir, name))
        Next
        Directory.CreateDirectory(Path.Combine(AppDir, "bookmark"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Dispose()
        Next
        For Each entry In saved
            File.WriteAllBytes(Path.Combine(AppDir, entry.Key), entry.Value)
        Next
        Directory.Delete(Path.Combine(AppDir, "bookmark"), True)
        Directory.CreateDirectory(Path.Combine(AppDir, "bookmark"))
    End Sub

    Protected Sub WriteData(ByVal name As String, ByVal text As String)
        File.WriteAllText(Path.Combine(AppDir, name), text)
    End Sub

    Protected Function ReadData(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(AppDir, name))
    End Function

    ''' <summary>Runs the message loop until the condition holds or ten seconds pass.</summary>
    Protected Shared Function Pump(ByVal condition As Func(Of Boolean)) As Boolean
        Dim until As Date = Date.Now.AddSeconds(10)
        Do Until condition() OrElse Date.Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    ''' <summary>Starts the main window as Main does and waits until its first load is done.</summary>
    Protected Shared Function OpenMain() As LightlyPeruse.Form1
        Dim main As New LightlyPeruse.Form1()
        main.Show()
        Pump(Function() Not main.WebBrowser1.Busy)
        Return main
    End Function

    Protected Shared Sub Navigate(ByVal main As LightlyPeruse.Form1, ByVal url As String)
        main.comUrl.Text = url
        Press(main.comUrl, Keys.Enter)
        Pump(Function() Not main.WebBrowser1.Busy)
    End Sub

    ''' <summary>Raises a key press on a control, as typing it does.</summary>
    Protected Shared Sub Press(ByVal target As Control, ByVal key As Keys)
        CallByName(target, "OnKeyDown", CallType.Method, New KeyEventArgs(key))
    End Sub
End Class
