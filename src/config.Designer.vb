Partial Public Class config
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tbForm As System.Windows.Forms.TextBox
    Friend WithEvents tbFont As System.Windows.Forms.TextBox
    Friend WithEvents tbLog As System.Windows.Forms.TextBox
    Friend WithEvents chkHome As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCansell As System.Windows.Forms.Button
    Friend WithEvents chkLog As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents tbHome As System.Windows.Forms.TextBox

    '開発環境で必要
    '変更するには開発環境のコード エディタ ウィンドウを使用します。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tbForm = New System.Windows.Forms.TextBox
        Me.tbFont = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbLog = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkHome = New System.Windows.Forms.CheckBox
        Me.cmdSave = New System.Windows.Forms.Button
        Me.cmdCansell = New System.Windows.Forms.Button
        Me.chkLog = New System.Windows.Forms.CheckBox
        Me.tbHome = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "フォーム色"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(16, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "文字色"
        '
        'tbForm
        '
        Me.tbForm.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbForm.Location = New System.Drawing.Point(120, 16)
        Me.tbForm.Name = "tbForm"
        Me.tbForm.Size = New System.Drawing.Size(128, 23)
        Me.tbForm.TabIndex = 2
        Me.tbForm.Text = ""
        '
        'tbFont
        '
        Me.tbFont.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbFont.Location = New System.Drawing.Point(120, 48)
        Me.tbFont.Name = "tbFont"
        Me.tbFont.Size = New System.Drawing.Size(128, 23)
        Me.tbFont.TabIndex = 3
        Me.tbFont.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ログ表示件数"
        '
        'tbLog
        '
        Me.tbLog.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbLog.Location = New System.Drawing.Point(120, 80)
        Me.tbLog.Name = "tbLog"
        Me.tbLog.Size = New System.Drawing.Size(56, 23)
        Me.tbLog.TabIndex = 5
        Me.tbLog.Text = ""
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(120, 112)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "表示上限は100件です"
        '
        'chkHome
        '
        Me.chkHome.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkHome.Location = New System.Drawing.Point(16, 168)
        Me.chkHome.Name = "chkHome"
        Me.chkHome.Size = New System.Drawing.Size(152, 24)
        Me.chkHome.TabIndex = 8
        Me.chkHome.Text = "ホームを使用しない"
        '
        'cmdSave
        '
        Me.cmdSave.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdSave.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(80, 232)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(80, 24)
        Me.cmdSave.TabIndex = 9
        Me.cmdSave.Text = "保存"
        '
        'cmdCansell
        '
        Me.cmdCansell.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdCansell.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmdCansell.Location = New System.Drawing.Point(168, 232)
        Me.cmdCansell.Name = "cmdCansell"
        Me.cmdCansell.Size = New System.Drawing.Size(80, 24)
        Me.cmdCansell.TabIndex = 10
        Me.cmdCansell.Text = "キャンセル"
        '
        'chkLog
        '
        Me.chkLog.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkLog.Location = New System.Drawing.Point(16, 200)
        Me.chkLog.Name = "chkLog"
        Me.chkLog.Size = New System.Drawing.Size(144, 24)
        Me.chkLog.TabIndex = 11
        Me.chkLog.Text = "標準でログを停止"
        '
        'tbHome
        '
        Me.tbHome.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tbHome.Location = New System.Drawing.Point(72, 136)
        Me.tbHome.Name = "tbHome"
        Me.tbHome.Size = New System.Drawing.Size(176, 23)
        Me.tbHome.TabIndex = 12
        Me.tbHome.Text = ""
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(16, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "ホーム"
        '
        'config
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(264, 270)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbHome)
        Me.Controls.Add(Me.chkLog)
        Me.Controls.Add(Me.cmdCansell)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.chkHome)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.tbLog)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.tbFont)
        Me.Controls.Add(Me.tbForm)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "config"
        Me.Text = "config"
        Me.ResumeLayout(False)

    End Sub
End Class
