''' <summary>
''' Checks the window menu commands: a new window and a pop-up each start another LightlyPeruse.exe
''' process, print and preview reach the browser's ExecWB, transparency sets the opacity with one
''' check mark, and exit ends the program. Started processes are found through their /proc command
''' lines and killed, so none outlives its test.
''' </summary>
Public Class WindowTest
    Inherits BrowserTest

    ''' <summary>Ends the LightlyPeruse.exe processes started from beside this exe; returns how many.</summary>
    Private Function EndStartedWindows() As Integer
        Dim started As Integer = 0
        For Each running As Process In Process.GetProcesses()
            Dim commandLine As String = ""
            Try
                ' A process that ends or cannot be read raises IOException here, which leaves its
                ' command line empty so it is skipped.
                commandLine = File.ReadAllText("/proc/" & running.Id & "/cmdline")
            Catch ex As IOException
            End Try
            If commandLine.Contains(AppDir) AndAlso commandLine.Contains("LightlyPeruse.exe") Then
                running.Kill()
                started += 1
            End If
        Next
        Return started
    End Function

    <Fact>
    Public Sub NewWindowStartsAnotherProcess()
        Dim main = OpenMain()
        main.MenuItem3.PerformClick()
        ' Each call kills what it finds, so the pump ends on the first call that finds exactly one
        ' started process.
        Assert.True(Pump(Function() EndStartedWindows() = 1))
    End Sub

    <Fact>
    Public Sub PopUpGoesToANewBrowserAndAnotherProcess()
        Dim main = OpenMain()
        Dim popUp As New AxSHDocVw.DWebBrowserEvents2_NewWindow2Event()
        main.WebBrowser1_NewWindow2(main.WebBrowser1, popUp)
        Assert.IsType(Of AxSHDocVw.AxWebBrowser)(popUp.ppDisp)
        Assert.NotSame(main.WebBrowser1, popUp.ppDisp)
        Assert.True(Pump(Function() EndStartedWindows() = 1))
    End Sub

    <Fact>
    Public Sub PrintAndPreviewAskTheBrowserToPrompt()
        Dim main = OpenMain()
        Dim printed As New StringWriter()
        Dim standardOutput As TextWriter = Console.Out
        ' ExecWB writes to standard output, so that output is captured here, and Finally restores
        ' the console even if a click throws.
        Console.SetOut(printed)
        Try
            main.MenuItem4.PerformClick()
            main.MenuItem5.PerformClick()
        Finally
            Console.SetOut(standardOutput)
        End Try
        ' Both commands use the prompt option, with the current page, about:blank.
        Assert.Equal("ExecWB OLECMDID_PRINT OLECMDEXECOPT_PROMPTUSER about:blank" & Environment.NewLine &
                     "ExecWB OLECMDID_PRINTPREVIEW OLECMDEXECOPT_PROMPTUSER about:blank" & Environment.NewLine, printed.ToString())
    End Sub

    <Fact>
    Public Sub TransparencySetsOpacityWithOneCheckMark()
        Dim main = OpenMain()
        For Each choice In {(main.MenuItem12, 0.2), (main.MenuItem13, 0.4), (main.MenuItem14, 0.6), (main.MenuItem15, 0.8), (main.MenuItem8, 1.0)}
            choice.Item1.PerformClick()
            ' Opacity is compared to three decimal places, and only the chosen item may be
            ' checked.
            Assert.Equal(choice.Item2, main.Opacity, 3)
            Assert.Equal(main.MenuItem7.MenuItems.Cast(Of MenuItem).Where(Function(item) item Is choice.Item1),
                         main.MenuItem7.MenuItems.Cast(Of MenuItem).Where(Function(item) item.Checked))
        Next
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        ' Runs this test assembly under mono, so that ExitProgram.Main opens the window in a
        ' process of its own.
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", """" & GetType(ExitProgram).Assembly.Location & """") With {.UseShellExecute = False})
        Dim ended As Boolean = program.WaitForExit(30000)
        If Not ended Then program.Kill()
        Assert.True(ended)
        Assert.Equal(0, program.ExitCode)
    End Sub
End Class

''' <summary>Run by ExitEndsTheProgram in a process of its own: opens the main window and chooses 終了.</summary>
Module ExitProgram
    Function Main() As Integer
        Dim window As New LightlyPeruse.Form1()
        window.Show()
        ' If the click comes back, Main returns 1, so exit code 0 shows that choosing 終了 ended the
        ' process first.
        window.MenuItem2.PerformClick()
        Return 1
    End Function
End Module
