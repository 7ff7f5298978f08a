<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.GroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(5, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 30)
        Me.Button1.Text = "新規"
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(80, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(70, 30)
        Me.Button4.Text = "開く"
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(155, 5)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(70, 30)
        Me.Button11.Text = "サンプル"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(230, 5)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(80, 30)
        Me.Button5.Text = "上書き保存"
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(315, 5)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(110, 30)
        Me.Button6.Text = "名前を付けて保存"
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(430, 5)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(70, 30)
        Me.Button12.Text = "印刷"
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(505, 5)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(70, 30)
        Me.Button13.Text = "全クリア"
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(580, 5)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(70, 30)
        Me.Button14.Text = "全配置"
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(655, 5)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(80, 30)
        Me.Button15.Text = "開始"
        Me.Button15.BackColor = System.Drawing.Color.Cornsilk
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(740, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 30)
        Me.Button2.Text = "色データ"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(815, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(70, 30)
        Me.Button3.Text = "会員ID"
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(890, 5)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(70, 30)
        Me.Button8.Text = "ストーン数"
        Me.Button8.Enabled = False
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(965, 5)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(100, 30)
        Me.Button10.Text = "バージョン情報"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(1070, 5)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(70, 30)
        Me.Button9.Text = "終了"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(5, 40)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(110, 30)
        Me.CheckBox1.Text = "拡大OFF：×1"
        Me.CheckBox1.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox1.BackColor = System.Drawing.Color.Gold
        '
        'TrackBar1
        '
        Me.TrackBar1.Location = New System.Drawing.Point(120, 40)
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(130, 30)
        Me.TrackBar1.Minimum = 10
        Me.TrackBar1.Maximum = 50
        Me.TrackBar1.Value = 20
        Me.TrackBar1.TickFrequency = 5
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(255, 40)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(80, 30)
        Me.CheckBox2.Text = "常時仮円"
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Gold
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(340, 40)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(70, 30)
        Me.CheckBox3.Text = "黒ロゴ"
        Me.CheckBox3.Appearance = System.Windows.Forms.Appearance.Button
        '
        'CheckBox5
        '
        Me.CheckBox5.Location = New System.Drawing.Point(415, 40)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(90, 30)
        Me.CheckBox5.Text = "パネル隠す"
        Me.CheckBox5.Appearance = System.Windows.Forms.Appearance.Button
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(510, 40)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(70, 30)
        Me.Button20.Text = "背景色"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(590, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 20)
        Me.Label4.Text = "サイズ(縦×横mm)"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(700, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.Text = ""
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(775, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 20)
        Me.Label8.Text = "仮円数"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(825, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 20)
        Me.Label6.Text = ""
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(880, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 20)
        Me.Label9.Text = "ストーン数"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(950, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 20)
        Me.Label7.Text = ""
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(1005, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 20)
        Me.Label12.Text = "ストーン"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(1065, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 20)
        Me.Label10.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(5, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 20)
        Me.Label1.Text = ""
        Me.Label1.Font = New System.Drawing.Font(Me.Font.FontFamily, 11.0!)
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(170, 75)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(70, 70)
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'ListView1
        '
        Me.ListView1.Location = New System.Drawing.Point(5, 150)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(240, 330)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.MultiSelect = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CheckBox10)
        Me.GroupBox3.Controls.Add(Me.RadioButton6)
        Me.GroupBox3.Controls.Add(Me.CheckBox8)
        Me.GroupBox3.Controls.Add(Me.RadioButton7)
        Me.GroupBox3.Controls.Add(Me.CheckBox4)
        Me.GroupBox3.Controls.Add(Me.RadioButton8)
        Me.GroupBox3.Location = New System.Drawing.Point(5, 485)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(240, 145)
        Me.GroupBox3.Text = "編集"
        Me.GroupBox3.BackColor = System.Drawing.Color.Moccasin
        '
        'CheckBox10
        '
        Me.CheckBox10.Location = New System.Drawing.Point(10, 15)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(220, 28)
        Me.CheckBox10.Text = "編集モード　ＯＦＦ"
        Me.CheckBox10.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox10.BackColor = System.Drawing.Color.Gold
        '
        'RadioButton6
        '
        Me.RadioButton6.Location = New System.Drawing.Point(10, 50)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(90, 24)
        Me.RadioButton6.Text = "色変更"
        Me.RadioButton6.Checked = True
        '
        'CheckBox8
        '
        Me.CheckBox8.Location = New System.Drawing.Point(110, 50)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(110, 24)
        Me.CheckBox8.Text = "1個ずつ"
        Me.CheckBox8.BackColor = System.Drawing.Color.Gold
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(10, 80)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(90, 24)
        Me.RadioButton7.Text = "削除"
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(110, 80)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(110, 24)
        Me.CheckBox4.Text = "1個ずつ"
        Me.CheckBox4.BackColor = System.Drawing.Color.Gold
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(10, 110)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(200, 24)
        Me.RadioButton8.Text = "色を取得（スポイト）"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Location = New System.Drawing.Point(250, 80)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(803, 40)
        Me.Panel3.AutoScroll = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(400, 20)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PictureBox1)
        Me.Panel2.Location = New System.Drawing.Point(250, 125)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(803, 500)
        Me.Panel2.AutoScroll = True
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(400, 400)
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.GroupBox2)
        Me.Panel4.Controls.Add(Me.GroupBox5)
        Me.Panel4.Controls.Add(Me.GroupBox8)
        Me.Panel4.Controls.Add(Me.Button7)
        Me.Panel4.Controls.Add(Me.Button23)
        Me.Panel4.Location = New System.Drawing.Point(1060, 125)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(98, 520)
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button16)
        Me.GroupBox2.Controls.Add(Me.Button19)
        Me.GroupBox2.Controls.Add(Me.Button18)
        Me.GroupBox2.Controls.Add(Me.Button17)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(98, 150)
        Me.GroupBox2.Text = "オフセット"
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(34, 15)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(30, 25)
        Me.Button16.Text = "↑"
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(3, 40)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(30, 25)
        Me.Button19.Text = "←"
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(65, 40)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(30, 25)
        Me.Button18.Text = "→"
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(34, 65)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(30, 25)
        Me.Button17.Text = "↓"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 15)
        Me.Label2.Text = "mm"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(3, 112)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(20, 15)
        Me.Label22.Text = "X"
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(25, 112)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 15)
        Me.Label20.Text = "0"
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(3, 130)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 15)
        Me.Label23.Text = "Y"
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(25, 130)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 15)
        Me.Label21.Text = "0"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.TrackBar3)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.TrackBar2)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.CheckBox9)
        Me.GroupBox5.Location = New System.Drawing.Point(0, 155)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(98, 190)
        Me.GroupBox5.Text = "ストーン表示"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(3, 15)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(92, 15)
        Me.Label13.Text = "濃淡"
        '
        'TrackBar3
        '
        Me.TrackBar3.Location = New System.Drawing.Point(3, 30)
        Me.TrackBar3.Name = "TrackBar3"
        Me.TrackBar3.Size = New System.Drawing.Size(92, 45)
        Me.TrackBar3.Maximum = 10
        Me.TrackBar3.Value = 5
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(3, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 15)
        Me.Label15.Text = "縁取り"
        '
        'TrackBar2
        '
        Me.TrackBar2.Location = New System.Drawing.Point(3, 90)
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(92, 45)
        Me.TrackBar2.Maximum = 3
        Me.TrackBar2.Value = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 140)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 15)
        Me.Label5.Text = "カット"
        '
        'CheckBox9
        '
        Me.CheckBox9.Location = New System.Drawing.Point(3, 158)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(92, 25)
        Me.CheckBox9.Text = "#2028"
        Me.CheckBox9.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox9.BackColor = System.Drawing.Color.Gold
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.CheckBox6)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.CheckBox7)
        Me.GroupBox8.Location = New System.Drawing.Point(0, 350)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(98, 95)
        Me.GroupBox8.Text = "下絵"
        '
        'CheckBox6
        '
        Me.CheckBox6.Location = New System.Drawing.Point(3, 15)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(92, 25)
        Me.CheckBox6.Text = "下絵入力"
        Me.CheckBox6.Appearance = System.Windows.Forms.Appearance.Button
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(3, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(92, 15)
        Me.Label19.Text = "下絵の表示"
        '
        'CheckBox7
        '
        Me.CheckBox7.Location = New System.Drawing.Point(3, 62)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(92, 25)
        Me.CheckBox7.Text = "表示"
        Me.CheckBox7.Appearance = System.Windows.Forms.Appearance.Button
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(0, 455)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(98, 28)
        Me.Button7.Text = "スクール"
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(0, 488)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(98, 28)
        Me.Button23.Text = "ホームページ"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1164, 680)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Special Blink designer"
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents CheckBox6 As System.Windows.Forms.CheckBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog

    'データ保存フォルダ（カレントディレクトリ）
    Public mPath As String
    'ボードの背景色 0~255
    Public backrgbR, backrgbG, backrgbB As Integer
    Public openfilename As String
    'デザインのストーン種類
    Public setStoneType As String
    'ストーン色データ（8 x n）、下絵データ（7 x n、0列は未使用）
    Public stoneColorDB(,) As String
    Public ZuColorDB(,) As String
    Public startUpFlug As Boolean
    Public kariEnhyoji As Boolean
    Public modeFlug As Boolean
    Public PB3mouseIchiX As Single
    Public maeIchiX, maeIchiY As Single
    Public TimeCount As Integer

    Public Sub New()
        'InitializeComponent の Resize が s_stonehyoji を呼ぶため、配列を先に用意します
        ReDim sinDatas(5, 0)
        ReDim sinKariDB(3, 0)
        ReDim ZuColorDB(6, 0)
        InitializeComponent()
        GazouKakudai = 1
        freeFlug = "0"
        openfilename = ""
        '初期デザイン：100 x 100 mm、SS10、整列埋め
        pictureBwidth = 100
        pictureBhight = 100
        stoneType = "SS10"
        setStoneType = stoneType
        stoneTumi = "整列埋め"
        Form3.s_stoneSizeset(stoneType, Me)
        kobetuHeigh = stoneMM
        kobetuWidth = stoneMM
    End Sub
End Class
