' Places round stones on a picture, either into fixed grid slots or anywhere under the pointer,
' and draws previews, edits and layout figures for them. Placed stones are columns of sinDatas:
' row 0 is left x, row 1 top y, row 2 diameter, row 3 size in mm, row 4 colour number and row 5 a
' live flag of 1.0 or 0. These are stored without the view offset, while grid slots are kept in
' sinKariDB. While Timer1 runs, each tick turns the pointer into drawing units, lets s_stoneichi
' append at most one column and raise TorokuFlug, then draws it. s_henshu recolours, deletes or
' picks stones at a click, and s_mainhyoji derives counts and margins for the status bar.
Imports System.Math
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ratio between millimetres and drawing units: mm sizes are divided by it to get units (a 2 mm
    ''' stone becomes 8 units), and unit offsets are multiplied by it to show millimetres in the
    ''' status bar.
    ''' </summary>
    Public Const dodHenkann As Single = 0.25
    '座標,直径,色データ
    Public sinDatas(,) As Single
    ''' <summary>
    ''' Grid slots for the fixed layouts, one per column from index 1: row 0 left x, row 1 top y,
    ''' row 2 diameter, row 3 set to 1.0 once a stone fills the slot and back to 0 when it is
    ''' deleted. Grid stones copy a slot's x, y and diameter, which is how deletion finds the slot
    ''' again.
    ''' </summary>
    Public sinKariDB(,) As Single
    Public stoneType As String
    Public stoneTypemm As String
    ''' <summary>
    ''' Diameter in drawing units, used for hit tests, overlap checks and new free stones; stoneMM
    ''' is the same stone in millimetres and gives the drawn size through dodHenkann.
    ''' </summary>
    Public stoneSize As Int16
    Public stoneMM As Single
    Public stoneTumi As String
    ''' <summary>
    ''' Number of pitches between the first and last row or column, not the count of stones; the
    ''' status bar shows one more. Zero makes s_mainhyoji work the value out.
    ''' </summary>
    Public tumisuuTate As Int16
    Public tumisuuYoko As Int16
    Public pictureBwidth, pictureBhight As Int16
    Public mystoneColor As Int16
    '0~255の自由な色配列
    Private mystoneColorArray() As Int16
    ''' <summary>
    ''' Pitch between neighbouring rows (kobetuHeigh) and columns (kobetuWidth), in the same unit as
    ''' stoneMM and the picture size.
    ''' </summary>
    Public kobetuHeigh, kobetuWidth As Single
    ''' <summary>
    ''' Picture extent in drawing units; free stones must fit strictly inside 0..sizeyoko by
    ''' 0..sizetate, and the full-length crosshair spans them.
    ''' </summary>
    Public sizeyoko, sizetate As Single
    ''' <summary>
    ''' Zoom from drawing units to screen pixels; stored data is unzoomed, so every draw multiplies
    ''' by it and pointer positions are divided by it.
    ''' </summary>
    Public GazouKakudai As Single
    ''' <summary>
    ''' Raised when stones are added, recoloured or deleted.
    ''' </summary>
    Public dataSaveFlug As Boolean
    ''' <summary>
    ''' Last pointer position in screen pixels, read by Timer1_Tick.
    ''' </summary>
    Public mouseIchiX, mouseIchiY As Single
    ''' <summary>
    ''' Raised by s_stoneichi after it appends a stone and cleared by s_stone1free once that stone
    ''' is drawn, so each new stone is painted once.
    ''' </summary>
    Private TorokuFlug As Boolean
    ''' <summary>
    ''' While set, PictureBox1_MouseUp does nothing, so Timer1 is not stopped there.
    ''' </summary>
    Private hensuFlug As Boolean
    ''' <summary>
    ''' Mode as text: "0" and "55" use grid slots, "99" places stones freely; other values add
    ''' nothing in s_stoneichi.
    ''' </summary>
    Public freeFlug As String 'フリーモードか否か？
    ''' <summary>
    ''' Shift of the view in drawing units; data is stored without it, so screen x is stored x plus
    ''' offsetX while screen y is stored y minus offsetY.
    ''' </summary>
    Public offsetX As Single
    Public offsetY As Single
    ''' <summary>
    ''' Tolerances for the vertical and horizontal margins, shown with ± in the status bar.
    ''' </summary>
    Private gosa2Tate As Single
    Private gosa2Yoko As Single
    'nominal:20mmループの行列間隔のこと
    Public nominalTate As Single
    ''' <summary>
    ''' Width-wise counterpart of nominalTate: the leftover margin on each side before the offset is
    ''' applied.
    ''' </summary>
    Public nominalYoko As Single

    ''' <summary>
    ''' ZukeikaigaFlug must be False and enFlug True for PictureBox1_MouseUp to redraw and start
    ''' Timer2; enStartFlug makes s_enStartIshi draw the pattern preview from the start point.
    ''' </summary>
    Public ZukeikaigaFlug As Boolean
    Public enFlug As Boolean
    Public enStartFlug As Boolean

    ''' <summary>
    ''' Anchor of the pattern preview, compared directly with the pixel arguments of s_enStartIshi.
    ''' </summary>
    Private enStartPointX, enStartPointY As Single

    ''' <summary>
    ''' Count of stones placed while Form9.RadioButton6 is checked; enModoshiData is resized to this
    ''' upper bound and gets a 1 for each such stone, so indices 1..enModoshisuu follow placement
    ''' order.
    ''' </summary>
    Public enModoshisuu As Integer
    Public enModoshiData() As Integer

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents TrackBar2 As System.Windows.Forms.TrackBar
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents CheckBox8 As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox


    ''' <summary>
    ''' Draws the pointer cursor and, once a start point is set, outlines of the stones a pattern
    ''' would add between that point and the pointer. Arguments are screen pixels. Drawing goes onto
    ''' a Graphics from CreateGraphics, so the control does not keep it and it vanishes on the next
    ''' repaint; nothing is added to sinDatas here. The pen colour needs at least three entries in
    ''' mystoneColorArray, each 0 to 255, or FromArgb throws.
    ''' </summary>
    Private Sub s_enStartIshi(ByVal myxp As Single, ByVal myyp As Single)
        Dim g As Graphics
        g = PictureBox1.CreateGraphics()

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim myPen As Pen
        myPen = New Pen(Color.FromArgb(mystoneColorArray(0), mystoneColorArray(1), mystoneColorArray(2)), 1)

        Dim sizePx As Single
        ' Stone diameter in pixels: 2 mm at zoom 1.5 gives 2 / 0.25 × 1.5 = 12.
        sizePx = stoneMM / dodHenkann * GazouKakudai

        ' Form9.CheckBox4 chooses crosshair lines across the whole picture; otherwise each arm
        ' reaches 1.5 diameters from the pointer.
        If Form9.CheckBox4.Checked = True Then
            g.DrawLine(myPen, 0, myyp, sizeyoko * GazouKakudai, myyp)
            g.DrawLine(myPen, myxp, 0, myxp, sizetate * GazouKakudai)
        Else
            g.DrawLine(myPen, myxp - sizePx / 2 * 3, myyp, myxp + sizePx / 2 * 3, myyp)
            g.DrawLine(myPen, myxp, myyp - sizePx / 2 * 3, myxp, myyp + sizePx / 2 * 3)
        End If

        'エンドレス描画部----------------------------------------------------------
        If enStartFlug = True Then
            ' A red filled dot marks the anchor; the pattern outlines below use the stone-colour
            ' pen.
            Dim SB_Color As SolidBrush
            SB_Color = New SolidBrush(Color.FromArgb(255, 0, 0))
            g.FillEllipse(SB_Color, enStartPointX - sizePx / 2, enStartPointY - sizePx / 2, sizePx, sizePx)
            Form9.Label5.Text = "●"
            Dim yokoSign, tateSign As SByte
            Dim bairitu As Single
            yokoSign = 1
            tateSign = 1
            ' yokoSign follows the horizontal direction of the drag and tateSign the vertical one,
            ' so fills grow from the start point toward the pointer in any quadrant.
            If (myxp - enStartPointX) < 0 Then
                yokoSign = -1
            End If
            If (myyp - enStartPointY) < 0 Then
                tateSign = -1
            End If
            ' Rings around the anchor: RadioButton1 nests rings down to the centre, RadioButton3
            ' draws only the outer ring through the pointer.
            If Form9.RadioButton1.Checked = True Or Form9.RadioButton3.Checked = True Then
                'bairitu*stoneのサイズ=半径
                'ユーザーが指定した大きさで、ストーンが敷き詰めるとき
                Dim R As Double
                R = Math.Sqrt((myxp - enStartPointX) ^ 2 + (myyp - enStartPointY) ^ 2)
                '|AB|＝Rの円を手書き円で結んで敷き詰めているときのストーンの個数=bairtistu
                Dim oneStoneSize As Single
                ' Ring spacing uses stoneSize while the circles drawn use sizePx, so the two agree
                ' only when stoneSize equals stoneMM / dodHenkann.
                oneStoneSize = stoneSize * GazouKakudai
                ' Integer division gives the number of inner rings: a radius of 100 px with 10 px
                ' stones gives 10, so rings at 100, 90 … 0.
                bairitu = R \ oneStoneSize

                If Form9.RadioButton3.Checked = True Then
                    bairitu = 0                         '0なら縁なし
                End If
                ' Pass rcnt = 0 keeps the radius through the pointer; each later pass shrinks it
                ' by one stone.
                For rcnt As Single = 0 To bairitu
                    If rcnt > 0 Then
                        R -= stoneSize * GazouKakudai
                    End If

                    Dim onesinIchi As Single
                    ' Stones that fit around the ring, counted on 95% of the circumference so they
                    ' are not packed edge to edge: R = 100 and stone 10 give 2π·100·0.95 ≈ 597,
                    ' divided by 10 → 59. When R reaches 0 the count is 0 and the inner loop is
                    ' skipped.
                    onesinIchi = Abs(2 * PI * R * 0.95 \ oneStoneSize)

                    Dim jikugenzaR As Single    '角ずれ解消用
                    ' Arc length per stone, so cnt × jikugenzaR / R is the angle 2π·cnt /
                    ' onesinIchi and stones are spaced evenly: 628.3 / 59 ≈ 10.65 px in the
                    ' example.
                    jikugenzaR = 2 * PI * R / onesinIchi
                    For cnt As Single = 0 To onesinIchi - 1
                        Dim myX, myY As Single
                        myX = enStartPointX + R * Math.Cos(jikugenzaR * cnt / R)
                        ' Minus because screen y grows downward, so angles run counter-clockwise
                        ' on screen.
                        myY = enStartPointY - R * Math.Sin(jikugenzaR * cnt / R)
                        g.DrawEllipse(myPen, myX - sizePx / 2, myY - sizePx / 2, sizePx, sizePx)
                    Next
                Next
            ElseIf Form9.RadioButton2.Checked = True Then

                'Y軸範囲          X軸範囲          X長さ                Y長さ
                For cntY As Double = 0 To Math.Floor(Math.Abs(myyp - enStartPointY) / sizePx)
                    ' Filled rectangle of floor(|dx| / sizePx) + 1 columns by the same for rows,
                    ' one diameter per step: 25 px across with 10 px stones gives 3 columns.
                    For cntX As Double = 0 To Math.Floor(Math.Abs(myxp - enStartPointX) / sizePx)
                        Dim piX, piY As Integer
                        piX = enStartPointX + sizePx * cntX * yokoSign - sizePx / 2
                        piY = enStartPointY + sizePx * cntY * tateSign - sizePx / 2
                        g.DrawEllipse(myPen, piX, piY, sizePx, sizePx)
                    Next
                Next
            ElseIf Form9.RadioButton4.Checked = True Then

                'Y軸範囲          X軸範囲          X長さ                Y長さ
                For cntY As Double = 0 To Math.Floor(Math.Abs(myyp - enStartPointY) / sizePx)
                    For cntX As Double = 0 To Math.Floor(Math.Abs(myxp - enStartPointX) / sizePx)
                        ' Border only: a stone is drawn in the first or last row or column, so a 3
                        ' × 3 block shows 8 stones and skips the centre.
                        If Not (cntY <> 0 And cntX <> 0) Or _
                        Not (cntY <> Math.Floor(Math.Abs(myyp - enStartPointY) / sizePx) And _
                         cntX <> Math.Floor(Math.Abs(myxp - enStartPointX) / sizePx)) Then
                            Dim piX, piY As Integer
                            piX = enStartPointX + sizePx * cntX * yokoSign - sizePx / 2
                            piY = enStartPointY + sizePx * cntY * tateSign - sizePx / 2
                            g.DrawEllipse(myPen, piX, piY, sizePx, sizePx)
                        End If
                    Next
                Next

            ElseIf Form9.RadioButton5.Checked = True Then

                ' Straight line of stones from the anchor toward the pointer.
                Dim pox, poy As Single
                pox = myxp - enStartPointX
                poy = myyp - enStartPointY
                Dim p As Single
                p = Math.Sqrt(pox ^ 2 + poy ^ 2)
                Dim onen As Integer
                ' Assigning to Integer rounds to nearest, ties to even: 35 px over 10 px stones is
                ' 3.5 → 4, so cnt 0..4 places 5 stones one diameter apart along the unit vector.
                onen = p / sizePx
                Dim unitX, unitY As Single
                ' A pointer on the anchor gives length 0; the zero unit vector avoids dividing by
                ' zero and leaves one stone on the anchor.
                If p = 0 Then
                    unitX = 0
                    unitY = 0
                Else
                    unitX = pox / p
                    unitY = poy / p
                End If


                For cnt As Integer = 0 To onen
                    Dim piX, piY As Integer

                    piX = enStartPointX + unitX * sizePx * cnt - sizePx / 2
                    piY = enStartPointY + unitY * sizePx * cnt - sizePx / 2

                    g.DrawEllipse(myPen, piX, piY, sizePx, sizePx)
                Next

            ElseIf Form9.RadioButton7.Checked = True Then
                'Y軸範囲          X軸範囲          X長さ                Y長さ
                'stoneの大きさと敷き詰める高さをイコールのとき
                For cntY As Double = 0 To Math.Floor(Math.Abs(myyp - enStartPointY) / (stoneMM / dodHenkann) / (Math.Sqrt(3) / 2) / GazouKakudai)
                    ' Hexagonal packing: rows are sizePx·√3/2 apart, so with 10 px stones a 40 px
                    ' drag gives floor(40 / 8.66) = 4, rows 0..4. Even rows start on the anchor;
                    ' odd rows are shifted half a stone and hold one stone fewer.
                    If cntY Mod 2 = 0 Then
                        For cntX As Double = 0 To Math.Floor(Math.Abs(myxp - enStartPointX) / (stoneMM / dodHenkann) / GazouKakudai)
                            Dim piX, piY As Integer
                            piX = enStartPointX + sizePx * cntX * yokoSign - sizePx / 2
                            piY = enStartPointY + sizePx * cntY * (Math.Sqrt(3) / 2) * tateSign - sizePx / 2
                            g.DrawEllipse(myPen, piX, piY, sizePx, sizePx)
                        Next
                    Else
                        For cntX As Double = 0 To Math.Floor(Math.Abs(myxp - enStartPointX) / (stoneMM / dodHenkann) / GazouKakudai) - 1
                            Dim piX, piY As Integer
                            ' Half a diameter in pixels, in the drag direction, moves odd rows
                            ' into the gaps of the row above.
                            piX = enStartPointX + (stoneMM / dodHenkann / 2) * yokoSign * GazouKakudai + sizePx * cntX * yokoSign - sizePx / 2
                            piY = enStartPointY + sizePx * cntY * (Math.Sqrt(3) / 2) * tateSign - sizePx / 2
                            g.DrawEllipse(myPen, piX, piY, sizePx, sizePx)

                        Next
                    End If
                Next


            End If

            SB_Color.Dispose()
        Else
            ' Without a start point a single outline follows the pointer.
            g.DrawEllipse(myPen, myxp - sizePx / 2, myyp - sizePx / 2, sizePx, sizePx)
        End If

        'エンドレス描画部----------------------------------------------------------


        myPen.Dispose()

        g.Dispose()
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Pointer pixels are divided by the zoom to get drawing units before s_stoneichi looks for
        ' a place.
        s_stoneichi(mouseIchiX / GazouKakudai, mouseIchiY / GazouKakudai)
        ' Each tick adds at most one stone; in free mode s_stone1free draws it, any other mode
        ' goes to s_Stone1koyouji.
        If freeFlug = "99" Then
            s_stone1free()
        Else
            s_Stone1koyouji()

        End If
    End Sub

    ''' <summary>
    ''' Fills the newest sinDatas column as a disk in the current colour, only when TorokuFlug shows
    ''' s_stoneichi just appended it. Placement starts at column 1, so an upper bound of 0 means
    ''' there is nothing to draw.
    ''' </summary>
    Private Sub s_stone1free()


        Try
            If TorokuFlug = True Then
                Dim rect As System.Drawing.Rectangle
                Dim g As Graphics
                Dim sb As SolidBrush
                g = PictureBox1.CreateGraphics()
                Dim upnum As Integer
                upnum = sinDatas.GetUpperBound(1)
                If upnum = 0 Then
                    Exit Sub
                End If

                ' Stored x plus offsetX and stored y minus offsetY, times the zoom, give the pixel
                ' box; the diameter sets both width and height.
                rect = New Rectangle((sinDatas(0, upnum) + offsetX) * GazouKakudai, (sinDatas(1, upnum) - offsetY) * GazouKakudai, sinDatas(2, upnum) * GazouKakudai, sinDatas(2, upnum) * GazouKakudai)

                sb = New SolidBrush(Color.FromArgb(255, mystoneColorArray(0), mystoneColorArray(1), mystoneColorArray(2)))
                g.FillEllipse(sb, rect)
                sb.Dispose()


                g.Dispose()
                ' Cleared so later ticks that add nothing do not repaint the same stone.
                TorokuFlug = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PictureBox1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp

        If hensuFlug = True Then

        Else
            ' Stops the repeated placement started by Timer1.
            Timer1.Stop()


            ' Only in free mode with Form9.RadioButton6 checked, enFlug set and ZukeikaigaFlug
            ' clear is the whole picture redrawn and Timer2 started.
            If Form9.RadioButton6.Checked = True AndAlso freeFlug = "99" AndAlso ZukeikaigaFlug = False AndAlso enFlug = True Then

                s_stonehyoji()


                'timer2はエンドレス中のループ継続用
                Timer2.Interval = 30
                Timer2.Start()

            End If
            Beep()

        End If

    End Sub

    ''' <summary>
    ''' Applies the edit chosen on this form to the live stone under a click given in drawing units:
    ''' RadioButton6 recolours, RadioButton7 deletes, RadioButton8 picks up its colour and size. The
    ''' picture is redrawn at the end unless a confirmation was cancelled, and any exception is
    ''' shown as a message.
    ''' </summary>
    Private Sub s_henshu(ByVal x As Single, ByVal y As Single)


        Try


            Dim kiribari As Single
            Dim ulen As Int32

            ' Hit margin: a click must fall 1 unit inside a stone's bounding square, so a click on
            ' the shared edge of touching stones hits neither.
            kiribari = 1
            ulen = sinDatas.GetUpperBound(1)


            ' Walks from the newest column down to 1 so a stone drawn on top is found first;
            ' column 0 is never tested.
            For cnt As Int32 = ulen To 1 Step -1
                'ストーンデータの検索
                If x > sinDatas(0, cnt) + kiribari + offsetX _
                   AndAlso x < sinDatas(0, cnt) + sinDatas(2, cnt) - kiribari + offsetX _
                   AndAlso sinDatas(5, cnt) = 1.0 _
                   AndAlso y > sinDatas(1, cnt) + kiribari - offsetY _
                   AndAlso y < sinDatas(1, cnt) + sinDatas(2, cnt) - kiribari - offsetY Then

                    If RadioButton6.Checked = True Then
                        '色変更----------------------------------------------------------
                        If CheckBox8.Checked = True Then
                            ' Bulk recolour asks first; Cancel unticks CheckBox8 and leaves
                            ' without redrawing.
                            Dim Result As DialogResult
                            Result = MessageBox.Show("同色の全ストーンの色を変更しますがよろしいですか？", _
                                     "注意", MessageBoxButtons.OKCancel)
                            If Result = DialogResult.Cancel Then
                                CheckBox8.Checked = False
                                Exit Sub
                            End If
                            ' Colour and size are held as Int32, so the Single values are rounded
                            ' before the comparison below.
                            Dim sinColor, sinSize As Int32
                            sinColor = sinDatas(4, cnt)  '同じ色を捜索
                            sinSize = sinDatas(2, cnt)    '同じ色、同じ大きさを捜索
                            ' Every stored column with that colour and size gets the current
                            ' colour, whether live or deleted.
                            For cnt2 As Int32 = 1 To sinDatas.GetUpperBound(1)
                                If sinColor = sinDatas(4, cnt2) AndAlso sinSize = sinDatas(2, cnt2) Then
                                    sinDatas(4, cnt2) = mystoneColor
                                End If
                            Next

                        Else
                            sinDatas(4, cnt) = mystoneColor
                        End If
                        dataSaveFlug = True
                        Beep()
                        ' Recolouring changes at most the stone hit, or its group.
                        Exit For
                        '色変更----------------------------------------------------------

                    ElseIf RadioButton7.Checked = True Then
                        '-----------------------------------------------------削除
                        If CheckBox4.Checked = True Then
                            Dim Result As DialogResult
                            Result = MessageBox.Show("同色の全ストーンを削除しますがよろしいですか？", _
                                     "注意", MessageBoxButtons.OKCancel)
                            If Result = DialogResult.Cancel Then
                                CheckBox4.Checked = False
                                Exit Sub
                            End If

                            ' The clicked stone is marked deleted first and counted off Label7,
                            ' which holds the number of live stones as text; the loop below skips
                            ' the count for it.
                            sinDatas(5, cnt) = 0
                            Label7.Text = Int(Label7.Text) - 1

                            Dim sinColor, sinSize As Int32
                            sinColor = sinDatas(4, cnt)  '同じ色を捜索
                            sinSize = sinDatas(2, cnt)
                            ' Only live stones and the clicked one count: a stone deleted earlier may
                            ' lie in a slot that another stone has taken since.
                            For cnt2 As Int32 = 1 To sinDatas.GetUpperBound(1)
                                If sinColor = sinDatas(4, cnt2) AndAlso sinSize = sinDatas(2, cnt2) AndAlso (sinDatas(5, cnt2) = 1 OrElse cnt2 = cnt) Then
                                    sinDatas(5, cnt2) = 0
                                    If cnt2 <> cnt Then Label7.Text = Int(Label7.Text) - 1
                                    ' Frees the slot whose square, centred on the slot's x and y
                                    ' with half its diameter each way, contains the stone's
                                    ' corner; a grid stone's corner equals its slot's, so its own
                                    ' slot matches. Free stones may match no slot.
                                    For cnt3 As Int32 = 1 To sinKariDB.GetUpperBound(1)
                                        If (sinDatas(0, cnt2) < sinKariDB(0, cnt3) + sinKariDB(2, cnt3) / 2 AndAlso _
                                        sinDatas(0, cnt2) > sinKariDB(0, cnt3) - sinKariDB(2, cnt3) / 2 AndAlso _
                                        sinDatas(1, cnt2) < sinKariDB(1, cnt3) + sinKariDB(2, cnt3) / 2 AndAlso _
                                        sinDatas(1, cnt2) > sinKariDB(1, cnt3) - sinKariDB(2, cnt3) / 2) Then
                                            sinKariDB(3, cnt3) = 0
                                            Exit For
                                        End If
                                    Next

                                End If
                            Next
                            dataSaveFlug = True
                            Beep()
                        Else
                            ' Single delete: the stone goes, then the occupied slot under the
                            ' click point, searched newest first, is released so it can be filled
                            ' again.
                            sinDatas(5, cnt) = 0
                            Beep()
                            Label7.Text = Int(Label7.Text) - 1
                            dataSaveFlug = True
                            Dim kariSakujoFlug As Boolean = False
                            For cnt5 As Int32 = sinKariDB.GetUpperBound(1) To 1 Step -1

                                If x > sinKariDB(0, cnt5) + kiribari + offsetX _
                                    AndAlso x < sinKariDB(0, cnt5) + sinKariDB(2, cnt5) - kiribari + offsetX _
                                    AndAlso sinKariDB(3, cnt5) = 1.0 Then
                                    If y > sinKariDB(1, cnt5) + kiribari - offsetY _
                                        AndAlso y < sinKariDB(1, cnt5) + sinKariDB(2, cnt5) - kiribari - offsetY Then
                                        sinKariDB(3, cnt5) = 0
                                        kariSakujoFlug = True
                                        Exit For
                                    End If
                                End If
                            Next

                            ' The search for stones ends when a slot was released.
                            If kariSakujoFlug = True Then
                                Exit For
                            End If
                        End If
                        '-----------------------------------------------------削除
                    End If

                    ' Pick mode: ListView1 subitem 2 holds colour numbers; the matching row's
                    ' colour becomes current along with the stone's size, mm and type, and the row
                    ' is highlighted and scrolled to.
                    If RadioButton8.Checked = True Then
                        Dim mitukariFlug As Boolean = False
                        For bcnt As Integer = 0 To Me.ListView1.Items.Count - 1
                            ' Int16.Parse throws on a non-numeric cell; the Catch below reports
                            ' it.
                            If sinDatas(4, cnt) = Int16.Parse(ListView1.Items.Item(bcnt).SubItems(2).Text) Then


                                mystoneColor = sinDatas(4, cnt)

                                Beep()


                                stoneSize = sinDatas(2, cnt)
                                stoneMM = sinDatas(3, cnt)
                                ' Form5.f_StoneType turns the mm size into the type text shown in
                                ' Form9.ComboBox1.
                                stoneType = Form5.f_StoneType(stoneMM)

                                Form9.ComboBox1.Text = stoneType
                                Call s_stoneSample(stoneSize, mystoneColor)
                                For cnt2 As Integer = 0 To Me.ListView1.Items.Count - 1
                                    ListView1.Items.Item(cnt2).BackColor = Drawing.Color.White
                                Next
                                ' Rows are whitened, then s_Listview1Clear runs, then the found
                                ' row is marked Aqua and its subitem 1 is shown in Label1.
                                Call s_Listview1Clear()
                                ListView1.Items.Item(bcnt).BackColor = Drawing.Color.Aqua
                                Label1.Text = ListView1.Items.Item(bcnt).SubItems(1).Text

                                With Me.ListView1
                                    ' Moves the top row down by bcnt from its current index.
                                    .TopItem = .Items(.TopItem.Index + bcnt)
                                End With

                                mitukariFlug = True
                                Exit For


                            End If
                        Next
                        ' A colour with no list row shows the message and the search goes on with
                        ' older stones.
                        If mitukariFlug = True Then
                            Exit For
                        End If
                        MessageBox.Show("ストーン色のデータが削除されてます")
                    End If
                End If


            Next

            ' Redraws all stones from sinDatas after the edit pass.
            s_stonehyoji()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Tries to add one stone at a point in unzoomed drawing units, appending a column to sinDatas
    ''' and raising dataSaveFlug and TorokuFlug on success; a miss changes nothing. ReDim Preserve
    ''' can only grow the last dimension, which is why stones are columns.
    ''' </summary>
    Public Sub s_stoneichi(ByVal x As Single, ByVal y As Single)
        Dim kiribari As Single
        kiribari = 1
        ' Grid modes take the first free slot, newest first, whose square shrunk by the 1-unit
        ' margin contains the point; the stone copies that slot's position and diameter, and the
        ' slot is marked taken.
        If freeFlug = "0" Or freeFlug = "55" Then
            For cnt As Int32 = sinKariDB.GetUpperBound(1) To 1 Step -1
                '0サイズのこのデータ分覚えておく
                If x > sinKariDB(0, cnt) + kiribari + offsetX _
                    AndAlso x < sinKariDB(0, cnt) + sinKariDB(2, cnt) - kiribari + offsetX _
                    AndAlso sinKariDB(3, cnt) <> 1.0 Then
                    If y > sinKariDB(1, cnt) + kiribari - offsetY _
                        AndAlso y < sinKariDB(1, cnt) + sinKariDB(2, cnt) - kiribari - offsetY Then
                        Dim cnt2 As Int32
                        cnt2 = sinDatas.GetUpperBound(1) + 1
                        ReDim Preserve sinDatas(5, cnt2)
                        sinDatas(0, cnt2) = sinKariDB(0, cnt)
                        sinDatas(1, cnt2) = sinKariDB(1, cnt)
                        sinDatas(2, cnt2) = sinKariDB(2, cnt)
                        sinDatas(3, cnt2) = stoneMM
                        sinDatas(4, cnt2) = mystoneColor
                        sinDatas(5, cnt2) = 1.0
                        sinKariDB(3, cnt) = 1.0
                        dataSaveFlug = True
                        TorokuFlug = True

                        Exit Sub
                    End If
                End If
            Next
        ElseIf freeFlug = "99" Then


            ' Free mode rejects a point whose circle of stoneSize would overlap a live stone.
            ' Without Form9.RadioButton6 the limit is the sum of radii minus 1, so touching stones
            ' pass: two 10-unit stones 10 apart give 100 ≤ 81, false, and the new one is placed.
            If Form9.RadioButton6.Checked <> True Then

                For cnt1 As Int32 = sinDatas.GetUpperBound(1) To 1 Step -1
                    If sinDatas(5, cnt1) = 1.0 AndAlso Math.Pow(sinDatas(0, cnt1) + sinDatas(2, cnt1) / 2 - x + offsetX, 2) + Math.Pow(sinDatas(1, cnt1) + sinDatas(2, cnt1) / 2 - y - offsetY, 2) _
                        <= Math.Pow(((sinDatas(2, cnt1) + stoneSize) / 2) - 1, 2) Then

                        Exit Sub
                    End If
                Next
            Else

                ' With RadioButton6 the full sum of radii counts, so the same pair 10 apart gives
                ' 100 ≤ 100 and is rejected; stones must leave a gap.
                For cnt1 As Int32 = sinDatas.GetUpperBound(1) To 1 Step -1
                    If sinDatas(5, cnt1) = 1.0 AndAlso Math.Pow(sinDatas(0, cnt1) + sinDatas(2, cnt1) / 2 - x + offsetX, 2) + Math.Pow(sinDatas(1, cnt1) + sinDatas(2, cnt1) / 2 - y - offsetY, 2) _
                        <= Math.Pow(((sinDatas(2, cnt1) + stoneSize) / 2), 2) Then

                        Exit Sub
                    End If
                Next


            End If

            ' The whole circle must lie strictly inside the picture; touching an edge rejects it.
            If (x - stoneSize / 2) <= 0 OrElse (y - stoneSize / 2) <= 0 OrElse (x + stoneSize / 2) >= sizeyoko OrElse _
             (y + stoneSize / 2) >= sizetate Then

                Exit Sub
            End If


            Dim cnt2 As Int32
            cnt2 = sinDatas.GetUpperBound(1) + 1
            ReDim Preserve sinDatas(5, cnt2)
            ' Turns the centre into a stored top-left corner: half a diameter off, then the view
            ' offset removed, the reverse of the drawing in s_stone1free.
            sinDatas(0, cnt2) = x - stoneSize / 2 - offsetX
            sinDatas(1, cnt2) = y - stoneSize / 2 + offsetY
            sinDatas(2, cnt2) = stoneSize
            sinDatas(3, cnt2) = stoneMM
            sinDatas(4, cnt2) = mystoneColor
            sinDatas(5, cnt2) = 1.0
            'エンドレスフラグを立てるための配列拡張

            dataSaveFlug = True
            TorokuFlug = True
            ' Each stone placed with RadioButton6 gets an entry of 1 in enModoshiData at index
            ' enModoshisuu.
            If Form9.RadioButton6.Checked = True Then
                enModoshisuu = enModoshisuu + 1
                ReDim Preserve enModoshiData(enModoshisuu)
                enModoshiData(enModoshisuu) = 1

            End If

        End If

    End Sub

    ''' <summary>
    ''' Works out how many rows and columns fit, the leftover margins and their tolerance, hands
    ''' them to s_encalc, redraws, and fills the status bar. Any exception is shown as a message and
    ''' ends the call.
    ''' </summary>
    Public Sub s_mainhyoji()
        Try

            Dim postateue As Single
            Dim postateshita As Single

            Dim tatemm, yokomm As Single
            Dim nominalYokoue As Single
            Dim nominalYokoshita As Single
            ' A count of 0 is derived from Form3.f_Gyousuu, less one to turn stones into pitches;
            ' a nonzero count is kept.
            If tumisuuTate = 0 Then
                tumisuuTate = Form3.f_Gyousuu(pictureBhight, kobetuHeigh, stoneMM) - 1
            End If

            ' Span from the outer edge of the first row to that of the last: n pitches plus one
            ' stone. Pitch 10, stone 5 and 18 pitches give 185; on a height of 200, nominalTate is
            ' (200 − 185) / 2 = 7.5.
            tatemm = (kobetuHeigh + 0) * tumisuuTate + stoneMM
            'gosaはもとめる

            gosa2Tate = Math.Sqrt(0.01 * tumisuuTate + 0.0025F * tumisuuTate)

            nominalTate = (pictureBhight - tatemm) / 2
            postateshita = (pictureBhight - tatemm - gosa2Tate) / 2
            postateue = (pictureBhight - tatemm + gosa2Tate) / 2


            If tumisuuYoko = 0 Then
                tumisuuYoko = Form3.f_Gyousuu(pictureBwidth, kobetuWidth, stoneMM) - 1
            End If

            yokomm = (kobetuWidth + 0) * tumisuuYoko + stoneMM

            ' Tolerance grows as sqrt(0.01n + 0.0025n) = sqrt(0.0125n), the same as for the
            ' height: 20 pitches give ±0.5.
            gosa2Yoko = Math.Sqrt(0.01 * tumisuuYoko + 0.0025F * tumisuuYoko)

            nominalYoko = (pictureBwidth - yokomm) / 2
            nominalYokoshita = (pictureBwidth - yokomm - gosa2Yoko) / 2
            nominalYokoue = (pictureBwidth - yokomm + gosa2Yoko) / 2
            ' s_encalc receives the pitch counts and nominal margins.
            Call s_encalc(tumisuuTate, nominalTate, tumisuuYoko, nominalYoko)

            Call s_stonehyoji()


            ToolStripStatusLabel1.Text = "StoneSize：" & stoneTypemm
            If freeFlug = "99" Then
                ToolStripStatusLabel2.Text = "フリー配置"
                ToolStripStatusLabel3.Text = "行数：(ﾌﾘｰ)"
                ToolStripStatusLabel4.Text = "列数：(ﾌﾘｰ)"
                ToolStripStatusLabel5.Text = "上側の余り:(ﾌﾘｰ)"
                ToolStripStatusLabel6.Text = "左側の余り:(ﾌﾘｰ)"
            Else
                ToolStripStatusLabel2.Text = stoneTumi
                ' Adds one to turn pitches into stone counts.
                ToolStripStatusLabel3.Text = "行数：" & tumisuuTate + 1
                ToolStripStatusLabel4.Text = "列数：" & tumisuuYoko + 1
                ' Top margin is nominalTate minus offsetY in mm, bottom is plus it, each rounded
                ' to one decimal: 7.5 with offsetY 4 shows 6.5/8.5. Left and right use offsetX the
                ' other way round.
                ToolStripStatusLabel5.Text = "上/下 余り(誤差):" & Format(Round(nominalTate, 1) - offsetY * dodHenkann, "F1") & "/" & Format(Round(nominalTate, 1) + offsetY * dodHenkann, "F1") & "(±" & Math.Round(gosa2Tate, 1) & ")mm"
                ToolStripStatusLabel6.Text = "左/右 余り(誤差):" & Format(Round(nominalYoko, 1) + offsetX * dodHenkann, "F1") & "/" & Format(Round(nominalYoko, 1) - offsetX * dodHenkann, "F1") & "(±" & Math.Round(gosa2Yoko, 1) & ")mm"
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

            Exit Sub
        End Try

    End Sub


End Class
