' Turns mouse and keyboard input on PictureBox1 into stone placements and shows the pointer
' position in millimetres. Positions are handled as zoomed pixels: they are divided by
' GazouKakudai before they reach s_stoneichi, and also multiplied by dodHenkann for display.
' MouseMove keeps the last pointer position in mouseIchiX/Y, and the click and Enter handlers read
' it from there. freeFlug, ZukeikaigaFlug, enFlug and CheckBox10 choose the mode. Shapes take two
' clicks: the first stores enStartPoint, and the second sends both points to one shape routine
' chosen by the Form9 radio buttons, which then records how many sinDatas entries the shape added.
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox7 As System.Windows.Forms.CheckBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TrackBar3 As System.Windows.Forms.TrackBar
    Friend WithEvents CheckBox9 As System.Windows.Forms.CheckBox
    Friend WithEvents Button20 As System.Windows.Forms.Button

    '================================
    '変数スタート
    'フォームレベルの変数
    'ミリとドットの変換用
    'sin計算用データ用
    '下記計算用のデータを保存用
    'mm数をドットに変換用変数→設定値分保存する。
    'gazouの倍率表示→拡大縮小に使用する
    'マウスの位置座標
    'sinデータ用変更用フラッグ
    'フリー描画用フラッグ０，９９,rac,軌跡
    '図形描画用フラッグ描画と外形、内描　
    'sin円描画用フラッグ
    '円始点のフラッグ
    '円始点の座標

    '円描画の戻す配列変数

    'フォームレベルの変数終了
    '================================

    'ズームは上から２行目のＸ倍をラベル数字を用いる。
    'ラベルの最大値をとり割ることで、スケールを得る。
    '画面下のパラメーターラベルに現在の座標を出力する
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        ' The click and Enter handlers read these fields rather than their own event args, so a
        ' placement lands where the pointer last moved.
        mouseIchiX = e.X
        mouseIchiY = e.Y
        ' Pixel to mm: e.X=200 at GazouKakudai 2 and dodHenkann 0.5 gives 200/2*0.5 = 50, rounded
        ' to two decimals.
        Form9.Label1.Text = Math.Round((e.X / GazouKakudai) * dodHenkann, 2)
        Form9.Label2.Text = Math.Round((e.Y / GazouKakudai) * dodHenkann, 2)
    End Sub

    Private Sub Form1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' In free mode (freeFlug "99") Enter acts like a click but does not need enFlug. With
        ' RadioButton6 checked it places one stone at once instead of starting Timer1.
        If e.KeyCode = Keys.Enter And freeFlug = "99" And ZukeikaigaFlug = False Then
            If Form9.RadioButton6.Checked = True Then    'チェックが入っていたら
                s_stoneichi(mouseIchiX / GazouKakudai, mouseIchiY / GazouKakudai)
                s_stonehyoji()
            Else
                s_FreeKaiga()
            End If
            Beep()
        ElseIf e.KeyCode = Keys.Enter And ZukeikaigaFlug Then
            ' Shape entry rounds to one decimal, while the live readout uses two.
            Form8.TextBox2.Text = Math.Round((mouseIchiX / GazouKakudai) * dodHenkann, 1) 'X座標を表示
            Form8.TextBox1.Text = Math.Round((mouseIchiY / GazouKakudai) * dodHenkann, 1) 'Y座標を表示
            Form8.s_Zutouroku()
            Beep()
        End If
    End Sub

    'マウスのダウン
    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        hensuFlug = False
        PictureBox1.Select()     'キーを入れる場合。他のオペレーションで
        'フォーカスがはずれるのを防ぐ
        If CheckBox10.Checked Then  '変更キャックした場合は、
            hensuFlug = True
            s_henshu(mouseIchiX / GazouKakudai, mouseIchiY / GazouKakudai)

        ElseIf e.Button = Windows.Forms.MouseButtons.Left And freeFlug = "0" And ZukeikaigaFlug = False Then
            ' Mode "0" draws with Timer1 at a 30 ms interval. s_FreeKaiga uses 10 ms.
            Timer1.Interval = 30
            Timer1.Start()
        ElseIf e.Button = Windows.Forms.MouseButtons.Left And freeFlug = "99" And ZukeikaigaFlug = False And enFlug Then
            s_FreeKaiga()
        ElseIf ZukeikaigaFlug = True And Form8.RadioButton11.Checked = True Then
            Form8.TextBox2.Text = Math.Round((mouseIchiX / GazouKakudai) * dodHenkann, 1) 'X座標を表示
            Form8.TextBox1.Text = Math.Round((mouseIchiY / GazouKakudai) * dodHenkann, 1) 'Y座標を表示
            Form8.s_Zutouroku()
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            hensuFlug = True
            s_henshu(mouseIchiX / GazouKakudai, mouseIchiY / GazouKakudai)
        End If
    End Sub
    ''' <summary>
    ''' Shapes take two clicks. The first stores the start point, and the second draws from it to
    ''' the pointer using the shape chosen on Form9 and then redraws. With RadioButton6 checked,
    ''' Timer2 is stopped and Timer1 drawing runs instead.
    ''' </summary>
    Private Sub s_FreeKaiga()
        If Form9.RadioButton6.Checked = True Then    'チェックが入っていたら
            Timer2.Stop()
            Timer1.Interval = 10
            Timer1.Start()
        ElseIf enStartFlug = False Then
            enStartFlug = True
            enStartPointX = mouseIchiX
            enStartPointY = mouseIchiY
        ElseIf enStartFlug Then '円の描画のスタート。
            '同心円
            If Form9.RadioButton1.Checked Or Form9.RadioButton3.Checked Then
                s_enKaiga(mouseIchiX, mouseIchiY)
                '正方形の描画　上辺より降ろす
            ElseIf Form9.RadioButton2.Checked Or Form9.RadioButton4.Checked Then
                s_enSikakuKaiga(mouseIchiX, mouseIchiY)
                '直線
            ElseIf Form9.RadioButton5.Checked Then
                s_enChokusenn(mouseIchiX, mouseIchiY)
            ElseIf Form9.RadioButton7.Checked Then
                s_entawarakaiga(mouseIchiX, mouseIchiY)
            End If
            ' Clearing the flag makes the next click begin a new shape rather than draw another
            ' from the same start.
            enStartFlug = False
            s_stonehyoji()
            Form9.Label5.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Fills the box between start and pointer with staggered rows. Rows are pitch*sqrt(3)/2 apart
    ''' and odd rows shift half a pitch, which gives triangular packing. myxk/myyk make the rows
    ''' grow toward the pointer in either direction.
    ''' </summary>
    Private Sub s_entawarakaiga(myxp As Single, myyp As Single)
        Dim enkaishi As Integer = sinDatas.GetUpperBound(1)
        Dim enowari As Integer
        Dim myxk As SByte = 1
        Dim myyk As SByte = 1
        If myxp - enStartPointX < 0 Then
            myxk = -1
        End If
        If myyp - enStartPointY < 0 Then
            myyk = -1
        End If
        If Form9.RadioButton7.Checked Then
            Dim ii, jj As Double
            ' Row count example: stone pitch stoneMM/dodHenkann = 5 dots, zoom 2, drag height 30
            ' px gives 30/5/0.866/2 = 3.46, so rows 0 to 3 are drawn.
            For ii = 0 To Math.Floor(Math.Abs(myyp - enStartPointY) / (stoneMM / dodHenkann) / (Math.Sqrt(3) / 2) / GazouKakudai)
                If ii Mod 2 = 0 Then
                    Dim mymax As Double
                    mymax = Math.Floor(Math.Abs(myxp - enStartPointX) / (stoneMM / dodHenkann) / GazouKakudai)
                    ' Even rows, with a 45 px drag width at the same pitch: mymax = floor(45/5/2)
                    ' = 4, so stones sit at 0, 10, 20, 30 and 40 px.
                    For jj = 0 To mymax
                        s_stoneichi((enStartPointX + stoneMM / dodHenkann * jj * myxk * GazouKakudai) / GazouKakudai,
                                    (enStartPointY + stoneMM / dodHenkann * ii * (Math.Sqrt(3) / 2) * myyk * GazouKakudai) / GazouKakudai)
                    Next
                Else
                    Dim mymax As Double
                    ' Odd rows have one stone fewer and start half a pitch in, at 5, 15, 25 and 35
                    ' px, so they sit in the gaps of the even rows.
                    mymax = Math.Floor(Math.Abs(myxp - enStartPointX) / (stoneMM / dodHenkann) / GazouKakudai) - 1
                    For jj = 0 To mymax
                        s_stoneichi((enStartPointX + stoneMM / dodHenkann / 2 * myxk * GazouKakudai + stoneMM / dodHenkann * jj * myxk * GazouKakudai) / GazouKakudai,
                                    (enStartPointY + stoneMM / dodHenkann * ii * (Math.Sqrt(3) / 2) * myyk * GazouKakudai) / GazouKakudai)
                    Next
                End If
            Next
        End If

        ' The change in sinDatas's upper bound over the call is this shape's stone count. It goes
        ' into a new entry of enModoshiData, which grows by one per shape, even when nothing was
        ' placed.
        enowari = sinDatas.GetUpperBound(1)
        enModoshisuu += 1
        ReDim Preserve enModoshiData(enModoshisuu)
        enModoshiData(enModoshisuu) = enowari - enkaishi
    End Sub
    Private Sub s_enChokusenn(myxp As Single, myyp As Single)
        Dim en1X As Single = myxp - enStartPointX
        Dim en1Y As Single = myyp - enStartPointY
        Dim langth As Single = Math.Sqrt((en1X ^ 2) + (en1Y ^ 2))
        ' A zero length would divide by 0 below; 1 leaves the direction at 0, so one stone goes
        ' at the start point, as in the preview.
        If langth = 0 Then langth = 1
        ' Assigning to Integer rounds rather than truncates. A 47 px line at pitch 5 and zoom 2
        ' gives 4.7, so kazu is 5 and 6 stones are placed, the last one 3 px past the pointer.
        Dim kazu As Integer = langth / (stoneMM / dodHenkann) / GazouKakudai '描画した間に入る数
        Dim i As Integer '配列用

        Dim startKazu, endkazu As Integer
        startKazu = sinDatas.GetUpperBound(1)
        For i = 0 To kazu
            s_stoneichi((enStartPointX + (en1X / langth) * (stoneMM / dodHenkann) * i * GazouKakudai) / GazouKakudai,
                        (enStartPointY + (en1Y / langth) * (stoneMM / dodHenkann) * i * GazouKakudai) / GazouKakudai)
        Next
        endkazu = sinDatas.GetUpperBound(1)
        enModoshisuu += 1
        ReDim Preserve enModoshiData(enModoshisuu)
        enModoshiData(enModoshisuu) = endkazu - startKazu
    End Sub
    Private Sub s_enSikakuKaiga(myxp As Single, myyp As Single)
        '星を描画しようとして断念。
        Dim startKazu, endkazu As Integer
        startKazu = sinDatas.GetUpperBound(1)
        Dim myxk As SByte = 1
        Dim myyk As SByte = 1
        If myxp - enStartPointX < 0 Then
            myxk = -1
        End If
        If myyp - enStartPointY < 0 Then
            myyk = -1
        End If
        Dim mymax As Integer
        Dim jj As Double
        Dim kk As Double
        Dim nn As Integer
        ' mymax is the last row index. Columns use the same floor formula on the horizontal drag.
        mymax = Math.Floor(Math.Abs(myyp - enStartPointY) / (stoneMM / dodHenkann) / GazouKakudai)
        If Form9.RadioButton2.Checked Then
            For nn = 0 To mymax
                For jj = 0 To Math.Floor(Math.Abs(myxp - enStartPointX) / (stoneMM / dodHenkann) / GazouKakudai) '横の線の描画
                    s_stoneichi((enStartPointX + stoneMM / dodHenkann * jj * myxk * GazouKakudai) / GazouKakudai, (enStartPointY + stoneMM / dodHenkann * nn * myyk * GazouKakudai) / GazouKakudai)
                Next
            Next
        ElseIf Form9.RadioButton4.Checked Then
            For nn = 0 To mymax
                For kk = 0 To Math.Floor(Math.Abs(myxp - enStartPointX) / (stoneMM / dodHenkann) / GazouKakudai)
                    '外周のみ描画します
                    If Not (nn <> 0 And kk <> 0) Or Not (nn <> mymax And kk <> Math.Floor(Math.Abs(myxp - enStartPointX) / (stoneMM / dodHenkann) / GazouKakudai)) Then
                        s_stoneichi((enStartPointX + stoneMM / dodHenkann * kk * myxk * GazouKakudai) / GazouKakudai, (enStartPointY + stoneMM / dodHenkann * nn * myyk * GazouKakudai) / GazouKakudai)
                    End If
                Next
            Next
        End If
        endkazu = sinDatas.GetUpperBound(1)
        enModoshisuu += 1
        ReDim Preserve enModoshiData(enModoshisuu)
        enModoshiData(enModoshisuu) = endkazu - startKazu
    End Sub
    Private Sub s_enKaiga(myxp As Single, myyp As Single)
        Dim startkazu As Integer = sinDatas.GetUpperBound(1)
        Dim endkazu As Integer
        Dim ii As Single '壁用
        Dim enXMath, enYMath, enX, maxi As Single
        Dim kaiteisu As Single
        Dim pointSu As Double
        ' The radius is the start-to-pointer distance in zoomed pixels. If both clicks are on the
        ' same spot it is 0, no stones are placed and a zero count is recorded.
        pointSu = System.Math.Sqrt((myxp - enStartPointX) ^ 2 + (myyp - enStartPointY) ^ 2)
        ' Integer division gives how many extra inner rings fit. With radius 20, stoneSize 8 and
        ' zoom 2, 20\16 = 1, so rings are drawn at 20 px and at 4 px.
        kaiteisu = (pointSu) \ (stoneSize * GazouKakudai)
        If Form9.RadioButton3.Checked Then '描画していない部分がでるためリセット
            kaiteisu = 0 '描画していない部分がでるためリセット
        End If

        For ii = 0 To kaiteisu
            If ii > 0 Then
                pointSu -= stoneSize * GazouKakudai
            End If
            ' Stones per ring is the circumference over the zoomed pitch. Radius 20 with a 10 px
            ' pitch gives about 125.7\10 = 12, so stones are 30° apart. Small inner rings can get
            ' 0 stones and are skipped.
            maxi = System.Math.Abs(((2 * Math.PI) * pointSu) \ ((stoneMM / dodHenkann) * GazouKakudai))
            For i As Single = 0 To maxi - 1
                enX = (2 * Math.PI * pointSu) / maxi
                ' (enX*i)/pointSu works out to 2π*i/maxi. Stones start to the right of the centre,
                ' and because Y is subtracted they run counter-clockwise on screen.
                enXMath = enStartPointX + (pointSu * Math.Cos((enX * i) / pointSu))
                enYMath = enStartPointY - (pointSu * Math.Sin((enX * i) / pointSu))
                s_stoneichi(enXMath / GazouKakudai, enYMath / GazouKakudai)
            Next
        Next
        endkazu = sinDatas.GetUpperBound(1)
        enModoshisuu += 1
        ReDim Preserve enModoshiData(enModoshisuu)
        enModoshiData(enModoshisuu) = endkazu - startkazu
    End Sub

End Class
