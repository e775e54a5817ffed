' Runs a single-window web browser built on the WebBrowser ActiveX control, with a URL box, a
' search box, a bookmark menu and adjustable opacity. Settings, home page, URL history and search
' history are plain text files next to the executable, all found through GetAppPath. Bookmarks are
' files under the bookmark folder: cmdBook_Click writes them, CreateMenu turns the folder tree
' into menus, and addPath_Click opens the chosen file and navigates. Fields such as fName, book,
' nwindow and the tmr progress timer are shared by many handlers. New windows are passed to a
' fresh process through nwindow.txt, which NavigateComplete2 writes and Form1_Load reads.
Option Strict Off
Imports System.Threading
Imports System.Diagnostics
Imports Microsoft.Win32
Imports SHDocVw
Imports System.IO

Public Class Form1
    Inherits System.Windows.Forms.Form

#Region " ﾌｫｰﾑで自動生成されたコード "
    ''' <summary>
    ''' chk1 and chk2 are the fourth and fifth values read from conf.txt. chk1 = 1 stops the home
    ''' page from loading at a plain start, and chk2 = 1 ticks chkLog, which turns off history
    ''' writing.
    ''' </summary>
    Dim chk1 As Integer
    Dim chk2 As Integer
    ''' <summary>
    ''' logC is how many entries each history drop-down lists, newest first. Form1_Load caps it at
    ''' 100.
    ''' </summary>
    Public logC As Integer
    Dim s As Integer
    Dim t As Integer
    Dim f As Integer
    ''' <summary>
    ''' These four history arrays are filled from index 1, so index 0 stays empty.
    ''' </summary>
    Dim searchlog() As String
    Dim searchBlog() As String
    ''' <summary>
    ''' bar counts how often tmr_Tick has wrapped the progress bar during one load.
    ''' </summary>
    Dim bar As Integer
    Dim nwindow As String
    Dim k As Integer
    Dim y As String
    Dim x As String
    Dim c As Integer
    Dim q As String
    Dim p As String
    Dim book As String
    Dim google As String
    Dim log() As String
    Dim Blog() As String
    Dim count As Integer
    Dim j As Integer
    Dim i As Integer
    Dim fName As String
    Public home As String
    Public Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As Long) As Long
    ''' <summary>
    ''' Entry point that runs one Form1 on the message loop until the form closes.
    ''' </summary>
    Public Shared Sub Main()
        System.Windows.Forms.Application.Run(New Form1)
    End Sub

    ''' <summary>
    ''' Every data file (log.txt, search.txt, home.txt, conf.txt, nwindow.txt, mid.txt, the bookmark
    ''' folder) is resolved against this folder, which holds the running assembly.
    ''' </summary>
    Public Shared Function GetAppPath() As String
        Dim objFile As New System.IO.FileInfo(System.Reflection.Assembly.GetExecutingAssembly.Location)
        Return objFile.DirectoryName
    End Function

    ''' <summary>
    ''' Appends the full paths of files directly inside folder to files. Subfolders are not
    ''' searched.
    ''' </summary>
    Private Sub GetAllFiles(ByVal folder As String, ByVal searchPattern As String, ByRef files As ArrayList)
        Dim fs() As String = System.IO.Directory.GetFiles(folder)
        files.AddRange(fs)
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region "メニュー"
    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click '【戻るボタン】

        ' Errors are ignored, so a click with no page to go back to does nothing instead of
        ' raising.
        On Error Resume Next
        WebBrowser1.GoBack()
    End Sub

    Private Sub cmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNext.Click '【進むボタン】

        On Error Resume Next
        WebBrowser1.GoForward()
    End Sub

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click '【停止ボタン】
        On Error Resume Next
        ' Stop is only sent while a load is in progress.
        If WebBrowser1.Busy = True Then
            WebBrowser1.Stop()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub cmdRelord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRelord.Click '【再読み込みボタン】
        On Error Resume Next
        WebBrowser1.Refresh()
        WebBrowser1.Refresh2()
    End Sub

    Private Sub comUrl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles comUrl.KeyDown '【URLコンボボックス】
        If e.KeyCode = Keys.Enter Then
            On Error Resume Next
            ' An empty box causes no navigation and writes no history.
            If comUrl.Text = "" Then Exit Sub
            WebBrowser1.Navigate(comUrl.Text)
            ' Starting tmr starts the progress-bar animation, which stops itself once the browser
            ' is idle.
            tmr.Enabled = True
            ' History goes one URL per line onto the end of log.txt, which comUrl_DropDown reads
            ' back. A ticked chkLog skips only this write, not the navigation.
            If chkLog.Checked = True Then Exit Sub
            FileOpen(3, GetAppPath() + "\log.txt", OpenMode.Append)
            PrintLine(3, comUrl.Text)
            FileClose(3)
        End If
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If WindowState = FormWindowState.Minimized Then Exit Sub
        With WebBrowser1
            ' The browser fills the form below a fixed 116-pixel band for menus and toolbars. For
            ' example, a 600-pixel-high form gives a 484-pixel browser.
            .Height = Me.Height - 116
            .Width = Me.Width - 7
        End With
        With comUrl
            .Width = Me.Width - 60
        End With
    End Sub

    Private Sub WebBrowser1_DownloadComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.DownloadComplete
        ' The title follows the page name and the URL box follows the actual address, which can
        ' differ from what was typed after a redirect.
        Me.Text = WebBrowser1.LocationName
        comUrl.Text = WebBrowser1.LocationURL
        If comUrl.Text = "about:blank" Then Me.Text = "about:blank"
    End Sub

    ''' <summary>
    ''' Each completed navigation writes its URL to nwindow.txt, waits 1.5 seconds without holding
    ''' up the window, then clears the file. Form1_Load opens whatever URL it finds there, so an
    ''' instance started within that window opens this page. Clearing the file lets later plain
    ''' starts fall back to the home page.
    ''' </summary>
    Private Async Sub WebBrowser1_NavigateComplete2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NavigateComplete2Event) Handles WebBrowser1.NavigateComplete2
        Me.Text = WebBrowser1.LocationName
        comUrl.Text = WebBrowser1.LocationURL
        fName = GetAppPath() + "\nwindow.txt"
        nwindow = WebBrowser1.LocationURL
        FileOpen(7, fName, OpenMode.Output)
        WriteLine(7, nwindow)
        FileClose(7)
        Await System.Threading.Tasks.Task.Delay(1500)
        ' Other handlers may have reused fName during the wait.
        nwindow = ""
        FileOpen(7, GetAppPath() + "\nwindow.txt", OpenMode.Output)
        WriteLine(7, nwindow)
        FileClose(7)
        ' The progress bar is reset only after the wait, so it keeps its last value for the 1.5
        ' seconds.
        pBar1.Value = 0
        If comUrl.Text = "about:blank" Then Me.Text = "about:blank"
    End Sub

    Private Sub tmr_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmr.Tick
        ' Once loading ends, the timer stops, the bar shows 2000 for one second on the UI thread,
        ' and both the bar and the wrap counter reset.
        If WebBrowser1.Busy = False Then
            tmr.Enabled = False
            pBar1.Value = 2000
            System.Threading.Thread.Sleep(1000)
            pBar1.Value = 0
            bar = 0
        Else
            ' While loading, each tick adds 1. At 1999 the bar wraps back so it never finishes.
            ' The first wrap goes to 500 and later wraps go to 1000. For example, 1999 becomes 501
            ' on the first wrap and 1001 afterwards.
            If pBar1.Value = 1999 Then
                If bar = 0 Then
                    pBar1.Value = 500
                    bar = bar + 1
                Else
                    pBar1.Value = 1000
                End If
            End If
            pBar1.Value = pBar1.Value + 1
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Startup order matters: the search choices and bookmark menu are built first, then
    ''' nwindow.txt, home.txt and conf.txt are read, and only then does the browser navigate.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        comSearch.Items.Add("Googleで検索")
        comSearch.Items.Add("Yahooで検索")
        comSearch.Items.Add("infoseekで検索")
        comSearch.Items.Add("gooで検索")
        c = 0
        Dim m As New MyMenuItem()
        m.FullPath = GetAppPath() + "\bookmark"
        CreateMenu(m)
        MenuItem16.MenuItems.Add(m)
        ' nwindow.txt and home.txt are read before any error handling is switched on, so both must
        ' exist. Input reads back the quoted field that WriteLine wrote.
        FileOpen(7, GetAppPath() + "\nwindow.txt", OpenMode.Input)
        Input(7, nwindow)
        FileClose(7)
        FileOpen(1, GetAppPath() + "\home.txt", OpenMode.Input)
        Input(1, home)
        FileClose(1)
        ' An empty home.txt value falls back to the blank page.
        If home = "" Then home = "about:blank"
#Region "設定ファイル読み込み"
        FileOpen(4, GetAppPath() + "\conf.txt", OpenMode.Input)

        On Error Resume Next
        ' conf.txt holds five comma- or line-separated values in this order: back color name, fore
        ' color name, history count, chk1, chk2. Because errors are ignored here, a short file
        ' leaves the remaining values at their defaults.
        For c = 0 To 4
            If c = 0 Then
                Input(4, x)
            ElseIf c = 1 Then
                Input(4, y)
            ElseIf c = 2 Then
                Input(4, logC)
            ElseIf c = 3 Then
                Input(4, chk1)
            ElseIf c = 4 Then
                Input(4, chk2)
            End If
        Next
        FileClose(4)
        If logC > 100 Then logC = 100
        If chk2 = 1 Then chkLog.Checked = True
        ' Colors are given by name, for example White or Navy, as Color.FromName accepts.
        Me.BackColor = Color.FromName(x)
        Me.ForeColor = Color.FromName(y)
#End Region
        ' A non-empty nwindow means another instance finished a navigation less than 1.5 seconds
        ' ago, so this instance opens that page instead of the home page.
        If nwindow = "" Then
            If chk1 <> 1 Then WebBrowser1.Navigate(home)
        Else
            WebBrowser1.Navigate(nwindow)
        End If
    End Sub

    Private Sub cmdHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHome.Click
        On Error Resume Next
        WebBrowser1.Navigate(home)
        tmr.Enabled = True
    End Sub

    ''' <summary>
    ''' The history list is built in two passes over log.txt. The first counts lines to size the
    ''' arrays, and the second fills them from index 1.
    ''' </summary>
    Private Sub comUrl_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles comUrl.DropDown
        comUrl.Items.Clear()
        k = 0
        i = 0
        j = 0
        fName = GetAppPath() + "\log.txt"
        FileOpen(3, fName, OpenMode.Input)
        On Error Resume Next
        While Not EOF(3)
            LineInput(3)
            k = k + 1
        End While
        FileClose(3)
        ReDim log(k)
        ReDim Blog(k)
        FileOpen(3, fName, OpenMode.Input)
        While Not EOF(3)
            i = i + 1
            log(i) = LineInput(3)
            Blog(i) = log(i)
        End While
        FileClose(3)
        Dim upper As Integer
        j = i
        upper = i - (logC - 1)
        While j >= upper
            If Blog(j) <> "" Then comUrl.Items.Add(Blog(j))
            j = j - 1
        End While
    End Sub

    Private Sub cmdBook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBook.Click
        ' No bookmark is made for an empty box, a blank page or a page whose title is still the
        ' form's default caption.
        If comUrl.Text = "" Then Exit Sub
        If comUrl.Text = "about:blank" Then Exit Sub
        If Me.Text = "about:blank" Then Exit Sub
        If Me.Text = "Lightly Peruse" Then Exit Sub
        book = comUrl.Text
        p = Me.Text
        ' Colons and slashes in the title become their full-width forms so the title can serve as
        ' a Windows file name. For example, "a:b/c" becomes "a：b／c".
        While InStr(p, ":") > 0
            Mid(p, InStr(p, ":"), 1) = "："
        End While
        While InStr(p, "/") > 0
            Mid(p, InStr(p, "/"), 1) = "／"
        End While

        Dim objDlg As New SaveFileDialog
        objDlg.FileName = p
        objDlg.InitialDirectory = GetAppPath() + "\bookmark\"
        objDlg.Filter = "すべてのファイル(*.*)|*.*"
        objDlg.FilterIndex = 1
        objDlg.Title = "保存先のファイルを選択してください"
        objDlg.RestoreDirectory = True
        objDlg.OverwritePrompt = True
        objDlg.CheckPathExists = True
        If objDlg.ShowDialog() = DialogResult.OK Then
            ' The bookmark file holds only the URL, written as a quoted field, which addPath_Click
            ' reads back with Input.
            FileOpen(2, objDlg.FileName, OpenMode.Output)
            WriteLine(2, book)
            FileClose(2)
        End If
    End Sub

    ''' <summary>
    ''' The new window request is pointed at the browser of a Form1 that is never shown. A separate
    ''' process of the executable is then started, which opens through nwindow.txt whatever address
    ''' NavigateComplete2 last wrote there.
    ''' </summary>
    Sub WebBrowser1_NewWindow2(ByVal sender As Object, ByVal e As AxSHDocVw.DWebBrowserEvents2_NewWindow2Event) Handles WebBrowser1.NewWindow2 '【新しいウィンドウ】

        Dim f As New Form1()
        e.ppDisp = f.WebBrowser1.Application
        System.Diagnostics.Process.Start(GetAppPath() + "\LightlyPeruse.exe")
    End Sub

    Private Sub cmdDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDir.Click
        FolderBrowserDialog1.SelectedPath = GetAppPath() + "\bookmark"
        If FolderBrowserDialog1.ShowDialog = DialogResult.Cancel Then Exit Sub
        ' The chosen folder tree becomes another top-level menu. Each use adds one more, and
        ' nothing removes them.
        If FolderBrowserDialog1.SelectedPath <> "" Then
            Dim lm As New MyMenuItem()
            lm.FullPath = FolderBrowserDialog1.SelectedPath
            CreateMenu(lm)
            MainMenu1.MenuItems.Add(lm)
        End If
    End Sub

    Private Sub comGoogle_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles comGoogle.KeyDown
        If e.KeyCode = Keys.Enter Then

            google = comGoogle.Text
            If google = "" Then Exit Sub
            ' Every byte of the query is percent-encoded, ASCII included. BitConverter gives
            ' "61-62" for "ab", and adding a leading "%" and replacing each "-" gives "%61%62".
            ' One service receives UTF-8 bytes and the others receive EUC-JP bytes.
            If comSearch.Text = "Googleで検索" Then
                Dim utf8Bytes() As Byte = System.Text.Encoding.GetEncoding("UTF-8").GetBytes(google)
                q = System.BitConverter.ToString(utf8Bytes)
                q = "%" & q
                While InStr(q, "-") > 0
                    Mid(q, InStr(q, "-"), 1) = "%"
                End While
                WebBrowser1.Navigate("http://www.google.co.jp/search?q=" + q)
                tmr.Enabled = True
            ElseIf comSearch.Text = "Yahooで検索" Then
                Dim eucBytes() As Byte = System.Text.Encoding.GetEncoding("EUC-JP").GetBytes(google)
                q = System.BitConverter.ToString(eucBytes)
                q = "%" & q
                While InStr(q, "-") > 0
                    Mid(q, InStr(q, "-"), 1) = "%"
                End While
                WebBrowser1.Navigate("http://search.yahoo.co.jp/bin/query?p=" + q)
                tmr.Enabled = True
            ElseIf comSearch.Text = "gooで検索" Then
                Dim gooBytes() As Byte = System.Text.Encoding.GetEncoding("EUC-JP").GetBytes(google)
                q = System.BitConverter.ToString(gooBytes)
                q = "%" & q
                While InStr(q, "-") > 0
                    Mid(q, InStr(q, "-"), 1) = "%"
                End While
                WebBrowser1.Navigate("http://search.goo.ne.jp/web.jsp?TAB=&MT=" + q)
                tmr.Enabled = True
            ElseIf comSearch.Text = "infoseekで検索" Then
                Dim infoBytes() As Byte = System.Text.Encoding.GetEncoding("EUC-JP").GetBytes(google)
                q = System.BitConverter.ToString(infoBytes)
                q = "%" & q
                While InStr(q, "-") > 0
                    Mid(q, InStr(q, "-"), 1) = "%"
                End While
                WebBrowser1.Navigate("http://www.infoseek.co.jp/ITitles?lk=noframes&qt=" + q)
                tmr.Enabled = True
            Else
                ' An unrecognised search choice neither navigates nor records history.
                Exit Sub
            End If
            If chkLog.Checked = True Then Exit Sub
            ' Search terms are appended one per line to search.txt, which comGoogle_DropDown
            ' lists.
            FileOpen(7, GetAppPath() + "\search.txt", OpenMode.Append)
            PrintLine(7, comGoogle.Text)
            FileClose(7)
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as comUrl_DropDown, but over search.txt and with the same logC limit.
    ''' </summary>
    Private Sub comGoogle_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles comGoogle.DropDown
        comGoogle.Items.Clear()
        s = 0
        t = 0
        f = 0
        fName = GetAppPath() + "\search.txt"
        FileOpen(8, fName, OpenMode.Input)
        On Error Resume Next
        While Not EOF(8)
            LineInput(8)
            s = s + 1
        End While
        FileClose(8)
        ReDim searchlog(s)
        ReDim searchBlog(s)
        FileOpen(8, fName, OpenMode.Input)
        On Error Resume Next
        While Not EOF(8)
            t = t + 1
            searchlog(t) = LineInput(8)
            searchBlog(t) = searchlog(t)
        End While
        FileClose(8)
        comGoogle.Items.Clear()
        Dim upper As Integer
        f = t
        upper = t - (logC - 1)
        While f >= upper
            If searchBlog(f) <> "" Then comGoogle.Items.Add(searchBlog(f))
            f = f - 1
        End While
    End Sub

#Region "メニューアイテム"

    ''' <summary>
    ''' End stops the process at once, without the form's closing events.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        End
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        ' Print and print preview both show the browser's own dialog before acting.
        WebBrowser1.ExecWB(OLECMDID.OLECMDID_PRINT, OLECMDEXECOPT.OLECMDEXECOPT_PROMPTUSER)
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        WebBrowser1.ExecWB(OLECMDID.OLECMDID_PRINTPREVIEW, OLECMDEXECOPT.OLECMDEXECOPT_PROMPTUSER)
    End Sub

    ''' <summary>
    ''' Full opacity clears all four partial-opacity check marks. Each handler below sets one level
    ''' (0.2, 0.4, 0.6 or 0.8), checks its own item and unchecks the other three.
    ''' </summary>
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        Me.Opacity = 1.0#
        MenuItem12.Checked = False
        MenuItem13.Checked = False
        MenuItem14.Checked = False
        MenuItem15.Checked = False
    End Sub

    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        ' Starts another instance. Within 1.5 seconds of a completed navigation, nwindow.txt still
        ' holds that URL, so the new instance opens it instead of the home page.
        System.Diagnostics.Process.Start(GetAppPath() + "\LightlyPeruse.exe")
    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Me.Opacity = 0.4#
        MenuItem13.Checked = True
        MenuItem12.Checked = False
        MenuItem14.Checked = False
        MenuItem15.Checked = False
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Me.Opacity = 0.2#
        MenuItem12.Checked = True
        MenuItem13.Checked = False
        MenuItem14.Checked = False
        MenuItem15.Checked = False
    End Sub

    Private Sub MenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem14.Click
        Me.Opacity = 0.6#
        MenuItem14.Checked = True
        MenuItem12.Checked = False
        MenuItem13.Checked = False
        MenuItem15.Checked = False
    End Sub

    Private Sub MenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem15.Click
        Me.Opacity = 0.8#
        MenuItem15.Checked = True
        MenuItem12.Checked = False
        MenuItem14.Checked = False
        MenuItem13.Checked = False
    End Sub

    Private Sub MenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem11.Click
        ' The settings form receives this form as its argument.
        Dim f As New config(Me)
        f.Show()
    End Sub

    ''' <summary>
    ''' Builds the menu tree recursively. Each subfolder becomes a submenu filled by its own call,
    ''' then each file becomes a clickable leaf wired to addPath_Click. Folders come before files at
    ''' every level, and ParentMenu.FullPath must name an existing folder.
    ''' </summary>
    Public Sub CreateMenu(ByRef ParentMenu As MyMenuItem)
        Dim item As MyMenuItem = Nothing
        For Each folder As String In System.IO.Directory.GetDirectories(ParentMenu.FullPath)
            item = New MyMenuItem()
            item.FullPath = folder
            CreateMenu(item)
            ParentMenu.MenuItems.Add(item)
        Next

        For Each file As String In System.IO.Directory.GetFiles(ParentMenu.FullPath)
            item = New MyMenuItem()
            item.FullPath = file
            AddHandler item.Click, AddressOf addPath_Click
            ParentMenu.MenuItems.Add(item)
        Next
    End Sub

    Private Sub addPath_Click(ByVal sender As Object, ByVal e As EventArgs)
        fName = DirectCast(sender, MyMenuItem).FullPath
        ' Internet shortcut files are parsed for the text after the last "URL=". It is written to
        ' mid.txt in code page 932 and read back with LineInput, which keeps only the first line.
        ' mid.txt is deleted again afterwards.
        If System.IO.Path.GetExtension(fName) = ".url" Then
            ' File.Delete does not raise when the file is absent, so this clears any leftover
            ' copy.
            System.IO.File.Delete(GetAppPath() + "\mid.txt")
            On Error Resume Next
            Dim sr As New System.IO.StreamReader(fName, System.Text.Encoding.Default)

            'すべて読み込む
            Dim stResult As String = sr.ReadToEnd()
            ' If "URL=" is missing, LastIndexOf gives -1, and the +4 then cuts off the first three
            ' characters of the whole file.
            stResult = stResult.Substring(stResult.LastIndexOf("URL=") + 4)
            sr.Close()
            Dim sw As New System.IO.StreamWriter(GetAppPath() + "\mid.txt", False, _
               System.Text.Encoding.GetEncoding(932))
            sw.WriteLine(stResult)
            sw.Close()
            FileOpen(8, GetAppPath() + "\mid.txt", OpenMode.Input)
            book = LineInput(8)
            FileClose(8)
            comUrl.Text = book
            WebBrowser1.Navigate(book)
            System.IO.File.Delete(GetAppPath() + "\mid.txt")
            tmr.Enabled = True
            On Error Resume Next
        Else
            On Error Resume Next
            ' Bookmarks made by cmdBook_Click hold one quoted URL, which Input returns without
            ' quotes.
            FileOpen(2, fName, OpenMode.Input)
            Input(2, book)
            FileClose(2)
            comUrl.Text = book
            WebBrowser1.Navigate(book)
            tmr.Enabled = True
            On Error Resume Next
        End If
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' The menu is rebuilt on every open so bookmarks saved since the last open appear. It lists
    ''' the application's bookmark folder and then the user's Favorites, where the system has one.
    ''' </summary>
    Private Sub MenuItem16_Select(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem16.Select
        ' Clearing first keeps each rebuild from stacking copies on top of the menu built in
        ' Form1_Load.
        MenuItem16.MenuItems.Clear()

        Dim m As New MyMenuItem()
        m.FullPath = GetAppPath() + "\bookmark"
        CreateMenu(m)
        MenuItem16.MenuItems.Add(m)

        Dim f As New MyMenuItem()
        f.FullPath = System.Environment.GetFolderPath(Environment.SpecialFolder.Favorites)
        If f.FullPath = "" Then Exit Sub
        CreateMenu(f)
        MenuItem16.MenuItems.Add(f)
    End Sub


#End Region

End Class
