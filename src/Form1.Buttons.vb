' Event handlers for the main design form: loading a sample design, clearing, free placement mode,
' stone color picking, offset nudging, cursor stepping over the canvas and layout of the side
' panels. Most handlers change state shared across the class (sinDatas with one stone per column
' from 1 up, sinKariDB with the provisional circle grid, ZuColorDB, offsetX/offsetY, freeFlug,
' dataSaveFlug) and then call s_stonehyoji to redraw. Destructive actions first check dataSaveFlug
' and ask for confirmation. A freeFlug of "99" marks free placement mode; several handlers refuse
' to act or switch the UI when it is set.
Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Minimizes the main form and opens Form5 as an owned modal dialog; Button8 is enabled or
    ''' disabled by the ID check in Button3_Click.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click

        Me.WindowState = FormWindowState.Minimized
        Dim frm5 As New Form5
        frm5.Owner = Me
        frm5.WindowState = FormWindowState.Normal
        frm5.ShowDialog()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click

        ' dataSaveFlug True means unsaved changes; Cancel leaves the form open with the data
        ' intact.
        If dataSaveFlug = True Then
            Dim result As DialogResult = MessageBox.Show("データが保存されてません。現状の変更データが破棄されますがよろしいですか？", _
        "注意", _
        MessageBoxButtons.OKCancel)

            If result = DialogResult.Cancel Then
                Exit Sub
            End If
        End If
        ' Cleared once the user has agreed to discard the data, so the flag no longer reports
        ' pending changes.
        dataSaveFlug = False
        Me.Close()
    End Sub

    'ファイルを開く処理
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Try

            If dataSaveFlug = True Then
                Dim result As DialogResult = MessageBox.Show("ファイルを開く。作成中のデータは破棄されますがよろしいですか？", _
                "注意", _
                MessageBoxButtons.YesNo, _
                MessageBoxIcon.Exclamation)

                If result = DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' Resets the stone list to the single column 0, which holds no stone; stone columns
            ' are refilled from 1 below. This happens before parsing, so a parse error leaves an
            ' empty stone list.
            ReDim sinDatas(5, 0)

            dataSaveFlug = False
            Dim i As Integer = 0
            Dim textLine As String = ""
            Dim textkuw() As String

            Dim strAry As String = ""

            Dim ZuIndex As Integer = 0

            Dim j As Long
            Dim strAryline() As String

            ' The design is read from an embedded text resource, and openfilename is set to a
            ' fixed name that is shown in the title bar.
            strAry = My.Resources.SampleTextFile1
            openfilename = "Sample_1.txt"

            ' Blank lines are dropped, so the header is always j = 0 and j = 1 even if the text
            ' has empty lines.
            strAryline = strAry.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

            For j = LBound(strAryline) To UBound(strAryline)

                textkuw = strAryline(j).Split(",")

                If j = 0 Then

                    pictureBwidth = Convert.ToInt16(textkuw(0))
                    pictureBhight = Convert.ToInt32(textkuw(1))
                    stoneType = textkuw(2)
                    setStoneType = textkuw(2)
                    ' Called before the pitch below is derived from stoneMM.
                    Form3.s_stoneSizeset(stoneType)

                    stoneTumi = textkuw(3)

                    ' Pitch per fill pattern: aligned fill uses stoneMM both ways; the two
                    ' parallel fills shrink one axis to stoneMM·√3/2, e.g. stoneMM 3 gives about
                    ' 2.598, so offset rows or columns nest together.
                    If stoneTumi = "整列埋め" Then
                        kobetuHeigh = stoneMM
                        kobetuWidth = stoneMM
                    End If
                    If stoneTumi = "並行埋め（横）" Then
                        kobetuHeigh = stoneMM * Math.Sqrt(3) / 2

                        kobetuWidth = stoneMM
                    End If
                    If stoneTumi = "並行埋め（縦）" Then
                        kobetuHeigh = stoneMM

                        kobetuWidth = stoneMM * Math.Sqrt(3) / 2
                    End If

                    ' The offset is stored in label units; dividing by dodHenkann gives the
                    ' internal offset. E.g. "30/15" with dodHenkann 10 gives offsetX 3 and offsetY
                    ' 1.5, and the labels show 30 and 15. Without a slash both offsets are zero.
                    Dim bln_bunkatu As Boolean = textkuw(4).Contains("/")
                    If bln_bunkatu = True Then
                        Dim strokuri() As String = textkuw(4).Split("/")
                        offsetX = Convert.ToSingle(strokuri(0)) / dodHenkann
                        offsetY = Convert.ToSingle(strokuri(1)) / dodHenkann
                        Label20.Text = strokuri(0)
                        Label21.Text = strokuri(1)

                    Else
                        offsetX = 0
                        offsetY = 0
                        Label20.Text = 0
                        Label21.Text = 0
                    End If

                End If

                If j = 1 Then
                    backrgbR = Convert.ToInt32(textkuw(0))
                    backrgbG = Convert.ToInt32(textkuw(1))
                    backrgbB = Convert.ToInt32(textkuw(2))
                    tumisuuTate = Convert.ToInt32(textkuw(3))
                    tumisuuYoko = Convert.ToInt32(textkuw(4))
                    freeFlug = textkuw(5)

                    If textkuw(5) = "99" Then
                        Me.Button15.Text = "自由配置"
                        Me.Button15.BackColor = Color.Magenta

                        Me.Label6.Text = "***"

                        Form9.Show()
                    Else
                        Me.Button15.Text = "開始"
                        Me.Button15.BackColor = Color.Cornsilk
                        Form9.Close()
                    End If
                End If

                If j > 1 Then

                    ' A ZU record starts with "ZU/value"; its second field is "a/b". Each record
                    ' goes into its own ZuColorDB column from 1 up: row 0 is the part after "ZU/",
                    ' rows 1 and 6 are the two halves of field 1, and rows 2–5 are fields 2–5.
                    Dim bln_ZU As Boolean = textkuw(0).Contains("ZU/")

                    If bln_ZU = True Then
                        ZuIndex = ZuIndex + 1
                        ' ReDim Preserve can only change the last dimension, so records grow the
                        ' array by columns. ZuIndex restarts at 0 on each load, so the first
                        ' record reshapes it to two columns.
                        ReDim Preserve ZuColorDB(6, ZuIndex)
                        Dim str_Zu As String()
                        str_Zu = textkuw(0).Split("/")
                        ZuColorDB(0, ZuIndex) = str_Zu(1)

                        str_Zu = textkuw(1).Split("/")
                        ZuColorDB(1, ZuIndex) = str_Zu(0)
                        ZuColorDB(6, ZuIndex) = str_Zu(1)
                        ZuColorDB(2, ZuIndex) = textkuw(2)
                        ZuColorDB(3, ZuIndex) = textkuw(3)
                        ZuColorDB(4, ZuIndex) = textkuw(4)
                        ZuColorDB(5, ZuIndex) = textkuw(5)
                    Else
                        ' i counts every line, including the two header lines and any ZU lines, so
                        ' the ZU lines read so far are taken off. The first stone line lands in column 1.
                        ReDim Preserve sinDatas(5, i - 1 - ZuIndex)
                        ' Example: with one ZU line at j = 2, the first stone line at j = 3 has i
                        ' = 3 and goes to column 3 − 1 − 1 = 1. Rows 0 and 1 are the stone's x and
                        ' y, as s_Yomikomitourok compares them with the circle centres.
                        sinDatas(0, i - 1 - ZuIndex) = Single.Parse(textkuw(0))
                        sinDatas(1, i - 1 - ZuIndex) = Single.Parse(textkuw(1))
                        sinDatas(2, i - 1 - ZuIndex) = Single.Parse(textkuw(2))
                        sinDatas(3, i - 1 - ZuIndex) = Single.Parse(textkuw(3))
                        sinDatas(4, i - 1 - ZuIndex) = Single.Parse(textkuw(4))
                        sinDatas(5, i - 1 - ZuIndex) = Single.Parse(textkuw(5))
                    End If
                End If

                ' i advances once per line, in step with j.
                i = i + 1
            Next


            Me.Text = openfilename + " - Special Blink designer"


            ' After parsing: main view, then marking occupied circles, then stone drawing, then
            ' the full stone sample.
            s_mainhyoji()
            s_Yomikomitourok()
            s_stonehyoji()
            s_ZenStoneSample()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    'カナディアン仮登録
    Public Sub s_Yomikomitourok()
        ' Sets row 3 of each sinKariDB circle to 1 when some stone lies inside it. Rows 0–2 are
        ' centre x, centre y and size. The test box is the circle's square shrunk by ijou on each
        ' side; e.g. a centre at 100 with size 10 accepts x strictly between 96 and 104. Column 0
        ' of both arrays is skipped. Circles with no stone are left unchanged.
        Dim ijou As Single = 1

        For ita = sinKariDB.GetUpperBound(1) To 1 Step -1

            For sinsuu = 1 To sinDatas.GetUpperBound(1)

                If sinDatas(0, sinsuu) > sinKariDB(0, ita) - sinKariDB(2, ita) / 2 + ijou And sinDatas(0, sinsuu) < sinKariDB(0, ita) + sinKariDB(2, ita) / 2 - ijou Then
                    If sinDatas(1, sinsuu) > sinKariDB(1, ita) - sinKariDB(2, ita) / 2 + ijou And sinDatas(1, sinsuu) < sinKariDB(1, ita) + sinKariDB(2, ita) / 2 - ijou Then
                        sinKariDB(3, ita) = 1
                        ' Stops at the first matching stone; one stone is enough to mark the
                        ' circle.
                        Exit For

                    End If
                End If

            Next
        Next
    End Sub

    ''' <summary>
    ''' Opens a web page in the default browser and minimizes the form.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click

        System.Diagnostics.Process.Start("http://school.example/school/")
        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click

        ' Shows the about box modally.
        AboutBox1.ShowDialog()
    End Sub

    ''' <summary>
    ''' After the ID dialog closes, My.Settings.password is accepted when it has 4 characters that
    ''' are all digits, or 5 characters whose first four are digits and whose fifth is not. "1234"
    ''' and "1234A" pass, but "12345" and "12A4" fail. Passing enables Button8; failing disables it.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            Dim ID As New Form6
            ID.Owner = Me
            ID.ShowDialog()

            Dim charCount As Int16 = 0
            Dim ok As Boolean = False
            ' An empty setting leaves charCount at 0, which falls through to the failure message.
            If My.Settings.password <> "" Then
                charCount = My.Settings.password.Length
            End If
            If charCount = 4 Or charCount = 5 Then
                For i As Int16 = 0 To 3
                    If IsNumeric(My.Settings.password.Chars(i)) = False Then
                        ' Any non-digit in the first four characters jumps to the shared failure
                        ' path.
                        GoTo njsf
                    End If
                Next
                If charCount = 5 Then
                    If IsNumeric(My.Settings.password.Chars(4)) = True Then
                        GoTo njsf
                    End If
                End If
                Button8.Enabled = True
                Exit Sub
            End If
njsf:
            MessageBox.Show("会員ＩＤが違います。一部機能が使えません")
            Button8.Enabled = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click

        ' Both windows are minimized before Form7 opens.
        Me.WindowState = FormWindowState.Minimized
        Form9.WindowState = FormWindowState.Minimized

        CheckBox1.Checked = False
        ' Saves the user's CheckBox2 choice before forcing it on, and hides the provisional
        ' circles for the redraw.
        My.Settings.kari_En = CheckBox2.Checked
        CheckBox2.Checked = True
        kariEnhyoji = False
        ' Show is modeless and returns at once, so modeFlug is True only for the redraw and for
        ' opening Form7.
        modeFlug = True
        s_stonehyoji()
        Dim frm7 As New Form7
        frm7.Opener = Me
        frm7.Show()
        modeFlug = False
    End Sub

    Private Sub PictureBox3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseDown

        Try

            ' Each palette cell in PictureBox3 is 20 px wide, and the x position is tracked by
            ' MouseMove. E.g. x = 65 gives 65 \ 20 = 3, the fourth color. Positions past the last
            ' stoneColorDB column are ignored.
            Dim stoneColorNo As Int16 = PB3mouseIchiX \ 20
            If stoneColorNo > stoneColorDB.GetUpperBound(1) Or stoneColorNo < 0 Then

                Exit Sub
            End If
            ' Subitem 2 of a ListView row holds the color number, and subitem 1 holds the name
            ' shown in Label1.
            mystoneColor = Int16.Parse(ListView1.Items(stoneColorNo).SubItems(2).Text)

            s_stoneSample(stoneSize, mystoneColor)

            Beep()

            Dim i As Integer
            For i = 0 To ListView1.Items.Count - 1 'すべての色付けを解除
                ListView1.Items(i).BackColor = Color.White
            Next

            ' The list is rebuilt from stoneColorDB before highlighting, so row index stoneColorNo
            ' still matches column stoneColorNo.
            s_Listview1Clear()

            ListView1.Items(stoneColorNo).BackColor = Color.Aqua
            Label1.Text = ListView1.Items(stoneColorNo).SubItems(1).Text
            With ListView1
                ' Scrolls the list by stoneColorNo rows from the current top item.
                .TopItem = .Items(.TopItem.Index + stoneColorNo)
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Fills one ListView row per stoneColorDB column, including column 0, from rows 1, 2 and 3.
    ''' PictureBox3_MouseDown relies on row index equalling column index.
    ''' </summary>
    Private Sub s_Listview1Clear()
        ListView1.Items.Clear()
        For i As Integer = 0 To stoneColorDB.GetUpperBound(1)
            ListView1.Items.Add(stoneColorDB(1, i))
            ListView1.Items(i).SubItems.Add(stoneColorDB(2, i))
            ListView1.Items(i).SubItems.Add(stoneColorDB(3, i))
        Next
    End Sub

    Private Sub PictureBox3_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox3.MouseMove
        PB3mouseIchiX = e.X
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click

        If dataSaveFlug = True Then
            Dim result As DialogResult = MessageBox.Show("データが保存されてません。現状のデータが全クリアされますがよろしいですか？", _
                "注意", _
                MessageBoxButtons.OKCancel)

            If result = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' Shrinks the stone list back to the empty column 0.
        If sinDatas.GetUpperBound(1) > 0 Then
            ReDim Preserve sinDatas(5, 0)
        End If

        dataSaveFlug = False
        Label7.Text = 0

        ' Leaving free placement restores the stone size of the type loaded from the file, closes
        ' Form9 and resets enModoshisuu and enModoshiData.
        If freeFlug = "99" Then
            freeFlug = "0"
            Me.Button15.Text = "開始"
            Me.Button15.BackColor = Color.Cornsilk
            Form3.s_stoneSizeset(setStoneType)
            Form9.Close()
            enModoshisuu = 0
            enModoshiData = Nothing
        End If
        ' The provisional circles are shown again after the clear.
        kariEnhyoji = True
        s_mainhyoji()

    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged

        ' Swaps the logo background and saves the choice as "White" or "Black" in
        ' My.Settings.haikeireg.
        If Me.CheckBox3.Checked = True Then
            Me.Panel2.BackgroundImage = My.Resources.BlinkWhite
            My.Settings.haikeireg = "White"
            Me.CheckBox3.BackColor = Color.White
            Me.CheckBox3.ForeColor = Color.Black
            Me.CheckBox3.Text = "白ロゴ"


        Else
            Me.Panel2.BackgroundImage = My.Resources.BLINK12
            My.Settings.haikeireg = "Black"

            Me.CheckBox3.BackColor = Color.Black
            Me.CheckBox3.ForeColor = Color.White
            Me.CheckBox3.Text = "黒ロゴ"
        End If
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click

        ' Refused in free placement mode.
        If freeFlug = "99" Then
            MessageBox.Show("自由配置のため適用できません")
            Exit Sub
        End If
        Dim result As DialogResult = MessageBox.Show("未セットストーンを現状色で全配置しますがよろしいですか？", _
            "注意", _
            MessageBoxButtons.OKCancel)

        If result = DialogResult.Cancel Then
            Exit Sub
        End If


        ' Calls s_stoneichi once per circle from the last down to column 1, passing its
        ' coordinates shifted by half its size and by the offset, with offsetY subtracted. There
        ' is one redraw at the end.
        For i = sinKariDB.GetUpperBound(1) To 1 Step -1


            Call s_stoneichi(sinKariDB(0, i) + sinKariDB(2, i) / 2 + offsetX, sinKariDB(1, i) + sinKariDB(2, i) / 2 - offsetY)

        Next
        Call s_stonehyoji()

    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.Cursor = Cursors.Hand
        ' Cross cursor only in free placement when ZukeikaigaFlug is off; otherwise a hand.
        If freeFlug = "99" And ZukeikaigaFlug = False Then
            PictureBox1.Cursor = Cursors.Cross
        Else
            PictureBox1.Cursor = Cursors.Hand
        End If

        ' In free placement or shape mode, Timer2 polls every 100 ms for arrow keys and preview
        ' redraws; otherwise the provisional circles are shown if CheckBox2 allows it.
        If freeFlug = "99" Or ZukeikaigaFlug = True Then
            Timer2.Interval = 100
            Timer2.Start()
            PictureBox1.Focus()

        ElseIf CheckBox2.Checked = True Then
            kariEnhyoji = True
            s_stonehyoji()
        End If
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        ' Leaving with mouseIchiY at 50 or less keeps the provisional circles visible.
        If mouseIchiY > 50 Then
            kariEnhyoji = False
        End If
        Timer2.Stop()
        Timer1.Stop()
        ' Refresh wipes any preview that Timer2 drew in shape or circle mode before the normal
        ' redraw.
        If ZukeikaigaFlug = True Or enFlug = True Then
            PictureBox1.Refresh()
        End If
        s_stonehyoji()
        PictureBox1.Cursor = Cursors.Default
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim cur_X, cur_Y As Integer
        ' GetAsyncKeyState is negative while the key is held down. Only one direction moves per
        ' tick, checked in the order Right, Left, Up, Down. Each move is 1 px, or with Ctrl
        ' stoneSize·GazouKakudai + 1 px; e.g. 3 · 4 + 1 = 13.
        If GetAsyncKeyState(Keys.Right) < 0 Then
            cur_X = Cursor.Position.X
            cur_Y = Cursor.Position.Y
            Dim myCur As Point = Nothing
            If GetAsyncKeyState(Keys.ControlKey) < 0 Then

                myCur = (New Point(cur_X + (stoneSize * GazouKakudai + 1), cur_Y))
            Else
                myCur = (New Point(cur_X + 1, cur_Y))
            End If

            Cursor.Position = myCur


        ElseIf GetAsyncKeyState(Keys.Left) < 0 Then
            cur_X = Cursor.Position.X
            cur_Y = Cursor.Position.Y
            Dim myCur As Point = Nothing

            If GetAsyncKeyState(Keys.ControlKey) < 0 Then
                myCur = (New Point(cur_X - (stoneSize * GazouKakudai + 1), cur_Y))
            Else
                myCur = (New Point(cur_X - 1, cur_Y))
            End If
            Cursor.Position = myCur

        ElseIf GetAsyncKeyState(Keys.Up) < 0 Then
            cur_X = Cursor.Position.X
            cur_Y = Cursor.Position.Y
            Dim myCur As Point = Nothing

            If GetAsyncKeyState(Keys.ControlKey) < 0 Then
                myCur = (New Point(cur_X, cur_Y - (stoneSize * GazouKakudai + 1)))
            Else
                myCur = (New Point(cur_X, cur_Y - 1))
            End If
            Cursor.Position = myCur


        ElseIf GetAsyncKeyState(Keys.Down) < 0 Then
            cur_X = Cursor.Position.X
            cur_Y = Cursor.Position.Y
            Dim myCur As Point = Nothing

            If GetAsyncKeyState(Keys.ControlKey) < 0 Then
                myCur = (New Point(cur_X, cur_Y + (stoneSize * GazouKakudai + 1)))
            Else
                myCur = (New Point(cur_X, cur_Y + 1))
            End If
            Cursor.Position = myCur

        End If

        'マウス座標を取得
        ' A redraw happens only when the mouse has moved and more than 2 ticks have passed, so at
        ' most about every 300 ms.
        If (maeIchiX <> mouseIchiX Or maeIchiY <> mouseIchiY) And TimeCount > 2 Then

            ' Clears the old preview before s_shiftIshi or s_enStartIshi draws at the new mouse
            ' position.
            PictureBox1.Refresh()

            TimeCount = 0

            maeIchiX = mouseIchiX
            maeIchiY = mouseIchiY

            If ZukeikaigaFlug = True Then
                s_shiftIshi(mouseIchiX, mouseIchiY)
            ElseIf enFlug = True Then
                s_enStartIshi(mouseIchiX, mouseIchiY)
            End If
        End If

        ' TimeCount is reset at each redraw, so after 1200 ticks without one (about 120 s at 100
        ' ms) Timer2 stops; MouseEnter starts it again.
        TimeCount = TimeCount + 1
        If TimeCount > 1200 Then
            Timer2.Stop()
            TimeCount = 0
        End If

    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click

        If freeFlug = "99" Then
            MessageBox.Show("自由配置です")
            Exit Sub
        End If

        ' The confirmation says free placement removes the provisional circle pattern and cannot
        ' be undone.
        Dim result As DialogResult = MessageBox.Show("自由配置を実行すると仮円配置パターンは削除され、任意の位置にストーン配置ができます。仮円配置パターンには戻せなくなりますが、よろしいですか？", _
            "注意", _
            MessageBoxButtons.YesNo, _
            MessageBoxIcon.Exclamation)

        If result = DialogResult.No Then
            Exit Sub
        End If

        Me.Button15.Text = "自由配置"
        Me.Button15.BackColor = Color.Magenta

        Me.Label6.Text = "***"
        ' freeFlug "99" is the value the loader, Button13 and Button14 test for free placement.
        freeFlug = "99"

        Form9.Show()

        ToolStripStatusLabel2.Text = "自由配置"
        ToolStripStatusLabel3.Text = "行数：(ﾌﾘｰ)"
        ToolStripStatusLabel4.Text = "列数：(ﾌﾘｰ)"
        ToolStripStatusLabel5.Text = "上側の余り:(ﾌﾘｰ)"
        ToolStripStatusLabel6.Text = "左側の余り:(ﾌﾘｰ)"
        ' Unchecking CheckBox2 stops MouseEnter from showing provisional circles.
        CheckBox2.Checked = False
        s_stonehyoji()


    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged

        s_subMenyu()
    End Sub
    
    
    Private Sub s_subMenyu()
        ' Checked collapses Panel4 to 1 px at the right edge and widens Panel2 and Panel3 by 377 −
        ' 280 = 97 px, matching Panel4's shrink from 98 to 1.
        If CheckBox5.Checked = True Then
            Panel4.Width = 1
            Panel4.Location = New Point(Me.Width - 24, 125)

            'ゲージパネル
            Panel2.Width = Me.Width - 280
            Panel2.Height = Me.Height - 261
            Panel3.Width = Me.Width - 280
        Else
            Panel4.Location = New Point(Me.Width - 120, 125)
            Panel4.Width = 98
            Panel2.Width = Me.Width - 377
            Panel2.Height = Me.Height - 261
            Panel3.Width = Me.Width - 377
        End If

    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Relayout and redraw on every resize; a minimize or restore is passed on to Form9 and
        ' Form8 when they are visible.
        s_subMenyu()

        s_stonehyoji()

        If Me.WindowState = FormWindowState.Minimized Then
            If Form9.Visible = True Then
                Form9.WindowState = FormWindowState.Minimized
            End If
            If Form8.Visible = True Then
                Form8.WindowState = FormWindowState.Minimized
            End If
        Else
            If Form9.Visible = True Then
                Form9.WindowState = FormWindowState.Normal
            End If
            If Form8.Visible = True Then
                Form8.WindowState = FormWindowState.Normal
            End If
        End If
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click

        ' Offsets move by 1 internal unit while the label moves by dodHenkann, keeping label =
        ' offset × dodHenkann as the loader sets it. The label text is converted to a number for
        ' the sum, e.g. "30" + 10 gives 40.
        offsetY = offsetY + 1

        Me.Label21.Text = Me.Label21.Text + dodHenkann

        Call s_stonehyoji()
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click

        offsetY = offsetY - 1

        Me.Label21.Text = Me.Label21.Text - dodHenkann

        Call s_stonehyoji()
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click

        offsetX = offsetX + 1


        Me.Label20.Text = Me.Label20.Text + dodHenkann

        Call s_stonehyoji()
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click

        offsetX = offsetX - 1


        Me.Label20.Text = Me.Label20.Text - dodHenkann

        Call s_stonehyoji()
    End Sub

    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged

        ' Unchecks CheckBox7 and shows Form8.
        CheckBox7.Checked = False
        Form8.Show()
    End Sub

    Private Sub CheckBox7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox7.CheckedChanged

        ' The text shows the action the next click will take, and each change redraws.
        If CheckBox7.Checked = False Then
            CheckBox7.Text = "表示"
        Else
            CheckBox7.Text = "非表示"
        End If
        Call s_stonehyoji()
    End Sub

    Private Sub CheckBox8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox8.CheckedChanged
        ' Only the label and color change here, switching between "all of the same color" and "one
        ' at a time".
        If CheckBox8.Checked = True Then
            CheckBox8.Text = "同色全部"
            CheckBox8.BackColor = Color.Tomato
        Else
            CheckBox8.Text = "1個ずつ"
            CheckBox8.BackColor = Color.Gold
        End If
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Removes the last stone column; with only column 0 left it returns, so the empty column 0
        ' is never removed.
        Dim i As Integer = sinDatas.GetUpperBound(1)

        If i < 1 Then
            Exit Sub
        End If

        ReDim Preserve sinDatas(5, i - 1)

        Call s_stonehyoji()
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click

        ' Opens a web page and minimizes the form.
        Dim URL As String = "http://homepage.example/site/"

        System.Diagnostics.Process.Start(URL)

        Me.WindowState = FormWindowState.Minimized
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            CheckBox4.Text = "同色全部"
            CheckBox4.BackColor = Color.Tomato
        Else
            CheckBox4.Text = "1個ずつ"
            CheckBox4.BackColor = Color.Gold
        End If
    End Sub

    Private Sub CheckBox9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox9.CheckedChanged
        ' Toggles between two labels and redraws the stones and the full sample.
        If CheckBox9.Checked = True Then
            CheckBox9.Text = "#2058"
            CheckBox9.BackColor = Color.LightBlue
        Else
            CheckBox9.Text = "#2028"
            CheckBox9.BackColor = Color.Gold
        End If
        s_stonehyoji()
        s_ZenStoneSample()
    End Sub

    ''' <summary>
    ''' Redraws on each scroll.
    ''' </summary>
    Private Sub TrackBar3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
        s_stonehyoji()
        s_ZenStoneSample()
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click

        Dim sself(15) As Integer

        Dim i As Integer = 0
        For i = 0 To 15
            ' All 16 custom color slots start as white.
            sself(i) = System.Drawing.Color.FromArgb(0, 255, 255, 255).ToArgb()
        Next
        ' Custom colors use blue-green-red byte order, so passing B, G, R where FromArgb expects
        ' R, G, B puts the current background into slot 0 in that order.
        sself(0) = System.Drawing.Color.FromArgb(0, backrgbB, backrgbG, backrgbR).ToArgb()

        ColorDialog1.CustomColors = sself

        'ダイアログボックスを表示する
        If Me.ColorDialog1.ShowDialog() = DialogResult.OK Then
            ' Only OK stores the new color; the redraws below run either way.
            backrgbR = Me.ColorDialog1.Color.R
            backrgbG = Me.ColorDialog1.Color.G
            backrgbB = Me.ColorDialog1.Color.B
        End If
        s_stonehyoji()
        s_ZenStoneSample()
        s_stoneSample(stoneSize, mystoneColor)
    End Sub

End Class
