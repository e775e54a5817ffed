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

    ''' <summary>Writes a data file as the program's WriteLine and PrintLine do, a line each.</summary>
    Protected Sub WriteLines(ByVal name As String, ByVal ParamArray lines() As String)
        WriteData(name, String.Concat(lines.Select(Function(line) line & vbCrLf)))
    End Sub

    Protected Function ReadData(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(AppDir, name))
    End Function

    ''' <summary>Runs the message loop until the condition holds or the time is up.</summary>
    Protected Shared Function Pump(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Double = 10) As Boolean
        Dim until As Date = Date.Now.AddSeconds(seconds)
        Do Until condition()
            If Date.Now > until Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>Watches from another thread, while the form's own thread is held up in a handler.</summary>
    Protected Shared Function Watch(ByVal condition As Func(Of Boolean)) As Task(Of Boolean)
        Return Task.Run(Function()
                            Dim until As Date = Date.Now.AddSeconds(10)
                            Do Until condition() OrElse Date.Now > until
                                Threading.Thread.Sleep(20)
                            Loop
                            Return condition()
                        End Function)
    End Function

    Protected Shared Sub WaitForLoad(ByVal main As LightlyPeruse.Form1)
        Pump(Function() Not main.WebBrowser1.Busy)
    End Sub

    ''' <summary>Starts the main window as Main does and waits until its first load is done.</summary>
    Protected Shared Function OpenMain() As LightlyPeruse.Form1
        Dim main As New LightlyPeruse.Form1()
        main.Show()
        WaitForLoad(main)
        Return main
    End Function

    Protected Shared Sub Navigate(ByVal main As LightlyPeruse.Form1, ByVal url As String)
        main.comUrl.Text = url
        Press(main.comUrl, Keys.Enter)
        WaitForLoad(main)
    End Sub

    ''' <summary>Raises a control's event as the user's key press or click does.</summary>
    Protected Shared Sub Raise(ByVal target As Control, ByVal onEvent As String, ByVal e As EventArgs)
        target.GetType().GetMethod(onEvent, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Protected Shared Sub Press(ByVal target As Control, ByVal key As Keys)
        Raise(target, "OnKeyDown", New KeyEventArgs(key))
    End Sub

    ''' <summary>
    ''' Does the action and answers each dialog it opens with the dialog's accept or cancel button;
    ''' returns whether a dialog opened.
    ''' </summary>
    Protected Shared Function Answer(ByVal action As Action, ByVal accept As Boolean) As Boolean
        Dim opened As Boolean = False
        Dim watcher As New Timer With {.Interval = 300}
        AddHandler watcher.Tick, Sub()
                                     For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(form) form.Modal).ToList()
                                         opened = True
                                         CType(If(accept, dialog.AcceptButton, dialog.CancelButton), Button).PerformClick()
                                     Next
                                 End Sub
        watcher.Start()
        action()
        watcher.Dispose()
        Return opened
    End Function
End Class
