Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents cmdBack As System.Windows.Forms.Button
    Friend WithEvents cmdHome As System.Windows.Forms.Button
    Friend WithEvents cmdRelord As System.Windows.Forms.Button
    Friend WithEvents cmdStop As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents cmdBook As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents WebBrowser1 As AxSHDocVw.AxWebBrowser
    Friend WithEvents comUrl As System.Windows.Forms.ComboBox
    Friend WithEvents tmr As System.Windows.Forms.Timer
    Friend WithEvents cmdDir As System.Windows.Forms.Button
    Friend WithEvents pBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents chkLog As System.Windows.Forms.CheckBox
    Friend WithEvents comSearch As System.Windows.Forms.ComboBox
    Friend WithEvents comGoogle As System.Windows.Forms.ComboBox
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem5 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem8 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem9 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem10 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem13 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem15 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.cmdBack = New System.Windows.Forms.Button
        Me.cmdHome = New System.Windows.Forms.Button
        Me.cmdRelord = New System.Windows.Forms.Button
        Me.cmdStop = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.cmdBook = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.comUrl = New System.Windows.Forms.ComboBox
        Me.WebBrowser1 = New AxSHDocVw.AxWebBrowser
        Me.tmr = New System.Windows.Forms.Timer(Me.components)
        Me.cmdDir = New System.Windows.Forms.Button
        Me.pBar1 = New System.Windows.Forms.ProgressBar
        Me.chkLog = New System.Windows.Forms.CheckBox
        Me.comSearch = New System.Windows.Forms.ComboBox
        Me.comGoogle = New System.Windows.Forms.ComboBox
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.MenuItem13 = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.MenuItem15 = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.TextBox1 = New System.Windows.Forms.TextBox
        CType(Me.WebBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdBack
        '
        Me.cmdBack.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(255, Byte))
        Me.cmdBack.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdBack.ForeColor = System.Drawing.Color.Black
        Me.cmdBack.Location = New System.Drawing.Point(8, 8)
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(24, 24)
        Me.cmdBack.TabIndex = 0
        Me.cmdBack.Text = "戻"
        '
        'cmdHome
        '
        Me.cmdHome.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(192, Byte))
        Me.cmdHome.ForeColor = System.Drawing.Color.Black
        Me.cmdHome.Location = New System.Drawing.Point(136, 8)
        Me.cmdHome.Name = "cmdHome"
        Me.cmdHome.Size = New System.Drawing.Size(24, 24)
        Me.cmdHome.TabIndex = 4
        Me.cmdHome.Text = "家"
        '
        'cmdRelord
        '
        Me.cmdRelord.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        Me.cmdRelord.ForeColor = System.Drawing.Color.Black
        Me.cmdRelord.Location = New System.Drawing.Point(104, 8)
        Me.cmdRelord.Name = "cmdRelord"
        Me.cmdRelord.Size = New System.Drawing.Size(24, 24)
        Me.cmdRelord.TabIndex = 3
        Me.cmdRelord.Text = "更"
        '
        'cmdStop
        '
        Me.cmdStop.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(192, Byte), CType(192, Byte))
        Me.cmdStop.ForeColor = System.Drawing.Color.Black
        Me.cmdStop.Location = New System.Drawing.Point(72, 8)
        Me.cmdStop.Name = "cmdStop"
        Me.cmdStop.Size = New System.Drawing.Size(24, 24)
        Me.cmdStop.TabIndex = 2
        Me.cmdStop.Text = "止"
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.Color.FromArgb(CType(192, Byte), CType(192, Byte), CType(255, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.Black
        Me.cmdNext.Location = New System.Drawing.Point(40, 8)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(24, 24)
        Me.cmdNext.TabIndex = 1
        Me.cmdNext.Text = "進"
        '
        'cmdBook
        '
        Me.cmdBook.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        Me.cmdBook.ForeColor = System.Drawing.Color.Black
        Me.cmdBook.Location = New System.Drawing.Point(168, 8)
        Me.cmdBook.Name = "cmdBook"
        Me.cmdBook.Size = New System.Drawing.Size(24, 24)
        Me.cmdBook.TabIndex = 6
        Me.cmdBook.Text = "加"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "URL"
        '
        'comUrl
        '
        Me.comUrl.Location = New System.Drawing.Point(40, 38)
        Me.comUrl.Name = "comUrl"
        Me.comUrl.Size = New System.Drawing.Size(640, 20)
        Me.comUrl.TabIndex = 11
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Enabled = True
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 64)
        Me.WebBrowser1.OcxState = CType(resources.GetObject("WebBrowser1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.WebBrowser1.Size = New System.Drawing.Size(704, 432)
        Me.WebBrowser1.TabIndex = 13
        '
        'tmr
        '
        Me.tmr.Interval = 3
        '
        'cmdDir
        '
        Me.cmdDir.BackColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(255, Byte), CType(192, Byte))
        Me.cmdDir.ForeColor = System.Drawing.Color.Black
        Me.cmdDir.Location = New System.Drawing.Point(200, 8)
        Me.cmdDir.Name = "cmdDir"
        Me.cmdDir.Size = New System.Drawing.Size(24, 24)
        Me.cmdDir.TabIndex = 7
        Me.cmdDir.Text = "参"
        '
        'pBar1
        '
        Me.pBar1.Location = New System.Drawing.Point(552, 10)
        Me.pBar1.Maximum = 2000
        Me.pBar1.Name = "pBar1"
        Me.pBar1.Size = New System.Drawing.Size(152, 16)
        Me.pBar1.TabIndex = 24
        '
        'chkLog
        '
        Me.chkLog.Location = New System.Drawing.Point(712, 10)
        Me.chkLog.Name = "chkLog"
        Me.chkLog.Size = New System.Drawing.Size(72, 16)
        Me.chkLog.TabIndex = 10
        Me.chkLog.Text = "ログ停止"
        '
        'comSearch
        '
        Me.comSearch.Location = New System.Drawing.Point(232, 8)
        Me.comSearch.Name = "comSearch"
        Me.comSearch.Size = New System.Drawing.Size(104, 20)
        Me.comSearch.TabIndex = 8
        Me.comSearch.Text = "検索エンジン"
        '
        'comGoogle
        '
        Me.comGoogle.Location = New System.Drawing.Point(336, 8)
        Me.comGoogle.Name = "comGoogle"
        Me.comGoogle.Size = New System.Drawing.Size(200, 20)
        Me.comGoogle.TabIndex = 9
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1, Me.MenuItem6, Me.MenuItem16})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem3, Me.MenuItem9, Me.MenuItem4, Me.MenuItem5, Me.MenuItem10, Me.MenuItem2})
        Me.MenuItem1.Text = "ファイル"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 0
        Me.MenuItem3.Text = "新しいウィンドウ"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 1
        Me.MenuItem9.Text = "-"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 2
        Me.MenuItem4.Text = "印刷"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.Text = "印刷プレビュー"
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 4
        Me.MenuItem10.Text = "-"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 5
        Me.MenuItem2.Text = "終了"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 1
        Me.MenuItem6.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem7, Me.MenuItem8, Me.MenuItem11})
        Me.MenuItem6.Text = "ツール"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 0
        Me.MenuItem7.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem12, Me.MenuItem13, Me.MenuItem14, Me.MenuItem15})
        Me.MenuItem7.Text = "透過"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 0
        Me.MenuItem12.Text = "80%"
        '
        'MenuItem13
        '
        Me.MenuItem13.Index = 1
        Me.MenuItem13.Text = "60%"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 2
        Me.MenuItem14.Text = "40%"
        '
        'MenuItem15
        '
        Me.MenuItem15.Index = 3
        Me.MenuItem15.Text = "20%"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 1
        Me.MenuItem8.Text = "無透過"
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "オプション"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 2
        Me.MenuItem16.Text = "ブックマーク"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(720, 40)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(32, 32)
        Me.TextBox1.TabIndex = 25
        Me.TextBox1.Text = ""
        Me.TextBox1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(776, 505)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.comGoogle)
        Me.Controls.Add(Me.comSearch)
        Me.Controls.Add(Me.chkLog)
        Me.Controls.Add(Me.pBar1)
        Me.Controls.Add(Me.cmdDir)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.comUrl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdBook)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.cmdStop)
        Me.Controls.Add(Me.cmdRelord)
        Me.Controls.Add(Me.cmdHome)
        Me.Controls.Add(Me.cmdBack)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Lightly Peruse"
        CType(Me.WebBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
