<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class Form1
#Region "Windows フォーム デザイナで生成されたコード "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'この呼び出しは Windows フォーム デザイナで必要です。
		InitializeComponent()
	End Sub
	'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
	'Windows フォーム デザイナで必要です。
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Option4 As System.Windows.Forms.RadioButton
	Public WithEvents Option3 As System.Windows.Forms.RadioButton
	Public WithEvents Henkou As System.Windows.Forms.Button
	Public WithEvents Setto As System.Windows.Forms.Button
	Public WithEvents Option2 As System.Windows.Forms.RadioButton
	Public WithEvents Option1 As System.Windows.Forms.RadioButton
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents Timer1 As System.Windows.Forms.Timer
	Public WithEvents Zikkou As System.Windows.Forms.Button
	Public WithEvents Sakuzyo As System.Windows.Forms.Button
	Public WithEvents Tsuika As System.Windows.Forms.Button
	Public WithEvents List2 As System.Windows.Forms.ListBox
	Public WithEvents List1 As System.Windows.Forms.ListBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Frame2 As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents showh As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents Help As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
	'Windows フォーム デザイナを使用して変更できます。  
	'コード エディタを使って変更しないでください。
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Option4 = New System.Windows.Forms.RadioButton()
        Me.Option3 = New System.Windows.Forms.RadioButton()
        Me.Henkou = New System.Windows.Forms.Button()
        Me.Setto = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Option2 = New System.Windows.Forms.RadioButton()
        Me.Option1 = New System.Windows.Forms.RadioButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Zikkou = New System.Windows.Forms.Button()
        Me.Sakuzyo = New System.Windows.Forms.Button()
        Me.Tsuika = New System.Windows.Forms.Button()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.Help = New System.Windows.Forms.ToolStripMenuItem()
        Me.showh = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Kaizyo = New System.Windows.Forms.Button()
        Me.Touroku = New System.Windows.Forms.Button()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Estart = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Option4
        '
        Me.Option4.BackColor = System.Drawing.SystemColors.Control
        Me.Option4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option4.Location = New System.Drawing.Point(69, 69)
        Me.Option4.Name = "Option4"
        Me.Option4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option4.Size = New System.Drawing.Size(73, 17)
        Me.Option4.TabIndex = 16
        Me.Option4.TabStop = True
        Me.Option4.Text = "ﾘｶﾊﾞﾘｰ"
        Me.Option4.UseVisualStyleBackColor = False
        '
        'Option3
        '
        Me.Option3.BackColor = System.Drawing.SystemColors.Control
        Me.Option3.Checked = True
        Me.Option3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option3.Location = New System.Drawing.Point(69, 45)
        Me.Option3.Name = "Option3"
        Me.Option3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option3.Size = New System.Drawing.Size(81, 17)
        Me.Option3.TabIndex = 15
        Me.Option3.TabStop = True
        Me.Option3.Text = "ﾊﾞｯｸｱｯﾌﾟ"
        Me.Option3.UseVisualStyleBackColor = False
        '
        'Henkou
        '
        Me.Henkou.BackColor = System.Drawing.SystemColors.Control
        Me.Henkou.Cursor = System.Windows.Forms.Cursors.Default
        Me.Henkou.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Henkou.Location = New System.Drawing.Point(93, 277)
        Me.Henkou.Name = "Henkou"
        Me.Henkou.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Henkou.Size = New System.Drawing.Size(57, 25)
        Me.Henkou.TabIndex = 14
        Me.Henkou.Text = "変更"
        Me.Henkou.UseVisualStyleBackColor = False
        '
        'Setto
        '
        Me.Setto.BackColor = System.Drawing.SystemColors.Control
        Me.Setto.Cursor = System.Windows.Forms.Cursors.Default
        Me.Setto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Setto.Location = New System.Drawing.Point(245, 277)
        Me.Setto.Name = "Setto"
        Me.Setto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Setto.Size = New System.Drawing.Size(57, 25)
        Me.Setto.TabIndex = 13
        Me.Setto.Text = "セット"
        Me.Setto.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Option2)
        Me.Frame1.Controls.Add(Me.Option1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(61, 93)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(97, 73)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        '
        'Option2
        '
        Me.Option2.BackColor = System.Drawing.SystemColors.Control
        Me.Option2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option2.Location = New System.Drawing.Point(8, 48)
        Me.Option2.Name = "Option2"
        Me.Option2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option2.Size = New System.Drawing.Size(81, 17)
        Me.Option2.TabIndex = 12
        Me.Option2.TabStop = True
        Me.Option2.Text = "ﾀｲﾏｰ設定"
        Me.Option2.UseVisualStyleBackColor = False
        '
        'Option1
        '
        Me.Option1.BackColor = System.Drawing.SystemColors.Control
        Me.Option1.Checked = True
        Me.Option1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Option1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.Location = New System.Drawing.Point(8, 24)
        Me.Option1.Name = "Option1"
        Me.Option1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Option1.Size = New System.Drawing.Size(73, 17)
        Me.Option1.TabIndex = 11
        Me.Option1.TabStop = True
        Me.Option1.Text = "即実行"
        Me.Option1.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 1
        '
        'Zikkou
        '
        Me.Zikkou.BackColor = System.Drawing.SystemColors.Control
        Me.Zikkou.Cursor = System.Windows.Forms.Cursors.Default
        Me.Zikkou.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Zikkou.Location = New System.Drawing.Point(213, 37)
        Me.Zikkou.Name = "Zikkou"
        Me.Zikkou.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Zikkou.Size = New System.Drawing.Size(73, 25)
        Me.Zikkou.TabIndex = 8
        Me.Zikkou.Text = "実行"
        Me.Zikkou.UseVisualStyleBackColor = False
        '
        'Sakuzyo
        '
        Me.Sakuzyo.BackColor = System.Drawing.SystemColors.Control
        Me.Sakuzyo.Cursor = System.Windows.Forms.Cursors.Default
        Me.Sakuzyo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Sakuzyo.Location = New System.Drawing.Point(173, 277)
        Me.Sakuzyo.Name = "Sakuzyo"
        Me.Sakuzyo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Sakuzyo.Size = New System.Drawing.Size(57, 25)
        Me.Sakuzyo.TabIndex = 7
        Me.Sakuzyo.Text = "削除"
        Me.Sakuzyo.UseVisualStyleBackColor = False
        '
        'Tsuika
        '
        Me.Tsuika.BackColor = System.Drawing.SystemColors.Control
        Me.Tsuika.Cursor = System.Windows.Forms.Cursors.Default
        Me.Tsuika.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Tsuika.Location = New System.Drawing.Point(13, 277)
        Me.Tsuika.Name = "Tsuika"
        Me.Tsuika.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Tsuika.Size = New System.Drawing.Size(57, 25)
        Me.Tsuika.TabIndex = 6
        Me.Tsuika.Text = "追加"
        Me.Tsuika.UseVisualStyleBackColor = False
        '
        'List2
        '
        Me.List2.BackColor = System.Drawing.SystemColors.Window
        Me.List2.Cursor = System.Windows.Forms.Cursors.Default
        Me.List2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List2.ItemHeight = 12
        Me.List2.Location = New System.Drawing.Point(188, 197)
        Me.List2.Name = "List2"
        Me.List2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List2.Size = New System.Drawing.Size(164, 64)
        Me.List2.TabIndex = 3
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.Cursor = System.Windows.Forms.Cursors.Default
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.ItemHeight = 12
        Me.List1.Location = New System.Drawing.Point(5, 197)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List1.Size = New System.Drawing.Size(160, 64)
        Me.List1.TabIndex = 2
        '
        'Text1
        '
        Me.Text1.AcceptsReturn = True
        Me.Text1.BackColor = System.Drawing.SystemColors.Window
        Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1.Location = New System.Drawing.Point(213, 147)
        Me.Text1.MaxLength = 0
        Me.Text1.Name = "Text1"
        Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1.Size = New System.Drawing.Size(89, 19)
        Me.Text1.TabIndex = 1
        Me.Text1.Text = "00:00:00"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(61, 29)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(97, 65)
        Me.Frame2.TabIndex = 17
        Me.Frame2.TabStop = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(41, 17)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "タスク"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(5, 117)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 17)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "実行ﾓｰﾄﾞ"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(197, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "ｺﾋﾟ-先PATH"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(29, 173)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(87, 17)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "ｺﾋﾟｰ元PATH"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(174, 141)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(33, 25)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "開始時刻"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Help})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(371, 26)
        Me.MainMenu1.TabIndex = 19
        '
        'Help
        '
        Me.Help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.showh})
        Me.Help.Name = "Help"
        Me.Help.Size = New System.Drawing.Size(44, 22)
        Me.Help.Text = "ﾍﾙﾌﾟ"
        '
        'showh
        '
        Me.showh.Name = "showh"
        Me.showh.Size = New System.Drawing.Size(100, 22)
        Me.showh.Text = "表示"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Kaizyo)
        Me.GroupBox1.Controls.Add(Me.Touroku)
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton2)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Location = New System.Drawing.Point(178, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(174, 70)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ｻｰﾊﾞ起動"
        '
        'Kaizyo
        '
        Me.Kaizyo.Enabled = False
        Me.Kaizyo.Location = New System.Drawing.Point(98, 42)
        Me.Kaizyo.Name = "Kaizyo"
        Me.Kaizyo.Size = New System.Drawing.Size(56, 20)
        Me.Kaizyo.TabIndex = 4
        Me.Kaizyo.Text = "解除"
        Me.Kaizyo.UseVisualStyleBackColor = True
        '
        'Touroku
        '
        Me.Touroku.Enabled = False
        Me.Touroku.Location = New System.Drawing.Point(98, 15)
        Me.Touroku.Name = "Touroku"
        Me.Touroku.Size = New System.Drawing.Size(58, 21)
        Me.Touroku.TabIndex = 3
        Me.Touroku.Text = "登録"
        Me.Touroku.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(8, 50)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.Text = "毎日"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(8, 32)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "毎週"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(8, 15)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(38, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ﾅｼ"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(312, 149)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 12)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "時：分：秒"
        '
        'Estart
        '
        Me.Estart.Location = New System.Drawing.Point(138, 4)
        Me.Estart.Name = "Estart"
        Me.Estart.Size = New System.Drawing.Size(226, 21)
        Me.Estart.TabIndex = 22
        Me.Estart.Text = "ESTRTアプリ インストール"
        Me.Estart.UseVisualStyleBackColor = True
        Me.Estart.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(371, 314)
        Me.Controls.Add(Me.Estart)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Option4)
        Me.Controls.Add(Me.Option3)
        Me.Controls.Add(Me.Henkou)
        Me.Controls.Add(Me.Setto)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Zikkou)
        Me.Controls.Add(Me.Sakuzyo)
        Me.Controls.Add(Me.Tsuika)
        Me.Controls.Add(Me.List2)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.Text1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(11, 49)
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "ﾌｧｲﾙﾊﾞｯｸｱｯﾌﾟﾂｰﾙX"
        Me.Frame1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Kaizyo As System.Windows.Forms.Button
    Friend WithEvents Touroku As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Estart As System.Windows.Forms.Button
#End Region
End Class
