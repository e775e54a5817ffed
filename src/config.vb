Imports System.IO

Partial Public Class config
    Inherits System.Windows.Forms.Form
    Public frm1 As Form1 = New Form1 '初期化する
    Dim fName2 As String
    Dim home As String
    Dim chk1 As Integer
    Dim chk2 As Integer
    Dim y As String
    Dim x As String
    Dim fName As String
    Dim logC As Integer
    Dim c As Integer

    ''アプリケーションがインストールされているディレクトリのパスを返す
    Public Shared Function GetAppPath() As String
        Dim fi As FileInfo
        'Assembly.GetExecutingAssembly().Locationは、
        '実行中のアセンブリが格納されているパスとファイル名
        fi = New FileInfo(System.Reflection.Assembly.GetExecutingAssembly().Location)
        'ディレクトリ部分だけを返す
        Return fi.DirectoryName
    End Function

    Public Sub New(ByVal f1 As Form1)
        MyBase.New()

        'このコールは Windows フォーム デザイナで必要です。
        InitializeComponent()

        frm1 = f1

    End Sub

    Public Sub New()
        MyBase.New()

        'このコールは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fName = GetAppPath() & "\conf.txt"
        FileOpen(4, fName, OpenMode.Input)
        ' From here on, a failed Input or a failed read is skipped and the field keeps its earlier
        ' value. A missing conf.txt still raises its error at FileOpen, because that call comes
        ' before this line.
        On Error Resume Next
        ' Reads five values in fixed order: form colour name, font colour name, log count, home
        ' flag and log flag. cmdSave_Click writes them in this same order.
        For c = 0 To 4
            If (c = 0) Then
                Input(4, x)
            ElseIf (c = 1) Then
                Input(4, y)
            ElseIf (c = 2) Then
                Input(4, logC)
            ElseIf (c = 3) Then
                Input(4, chk1)
            ElseIf (c = 4) Then
                Input(4, chk2)
            End If
        Next
        FileClose(4)
        tbForm.Text = x
        tbFont.Text = y
        ' Only an upper bound is applied, so a stored 250 shows as 100 while a negative value
        ' passes through.
        If logC > 100 Then
            logC = 100
        End If
        ' A checkbox is ticked only for exactly 1. Any other value leaves it as the designer set
        ' it.
        If chk1 = 1 Then
            chkHome.Checked = True
        End If
        If chk2 = 1 Then
            chkLog.Checked = True
        End If
        tbLog.Text = logC
        fName2 = GetAppPath() & "\home.txt"
        FileOpen(5, fName2, OpenMode.Input)
        Input(5, home)
        ' With no argument, FileClose closes every open file number.
        FileClose()
        tbHome.Text = home
    End Sub

    Private Sub cmdCansell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCansell.Click
        Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        x = tbForm.Text
        y = tbFont.Text
        ' Int floors the parsed number, so "12.7" gives 12. A box that holds no number keeps the
        ' count read from conf.txt.
        If IsNumeric(tbLog.Text) Then logC = Int(tbLog.Text)
        If (chkHome.Checked) Then
            chk1 = 1
        Else chk1 = 0
        End If
        If (chkLog.Checked) Then
            chk2 = 1
        Else
            chk2 = 0
        End If
        ' Rewrites conf.txt in the order config_Load expects. WriteLine quotes strings so that
        ' Input can read them back.
        fName = GetAppPath() & "\conf.txt"
        FileOpen(9, fName, OpenMode.Output)
        WriteLine(9, x)
        WriteLine(9, y)
        WriteLine(9, logC)
        WriteLine(9, chk1)
        WriteLine(9, chk2)
        FileClose(9)
        home = tbHome.Text
        fName2 = GetAppPath() & "\home.txt"
        FileOpen(5, fName2, OpenMode.Output)
        ' Write adds no line break, but Input in config_Load still reads the value back.
        Write(5, home)
        FileClose(5)
        ' Pushes the saved values into frm1 so they apply without reloading the files. After the
        ' parameterless constructor, frm1 is the separate Form1 created at its declaration.
        frm1.home = home
        frm1.logC = logC
        frm1.BackColor = Color.FromName(x)
        frm1.ForeColor = Color.FromName(y)
        If chk2 = 1 Then
            frm1.chkLog.Checked = True
        Else
            frm1.chkLog.Checked = False
        End If
        Close()
    End Sub
End Class
