Imports System.IO
Imports System.Drawing.Drawing2D

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ボード全体を Bitmap に描画して PictureBox1.Image にします（背景、下絵、仮円、ストーンの順）。
    ''' </summary>
    Public Sub s_stonehyoji()
        Try
            ' Math.Max keeps each side at least 1 px, because a Bitmap cannot have a zero width or
            ' height. For example, sizeyoko 0 still gives a 1-px-wide image.
            Dim bmp As New Bitmap(Math.Max(1, CInt(sizeyoko * GazouKakudai)), Math.Max(1, CInt(sizetate * GazouKakudai)))
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.Clear(Color.FromArgb(backrgbR, backrgbG, backrgbB))

            '下絵（非表示・印刷時は描かない）
            If CheckBox7.Checked = False And modeFlug = False Then
                ' Columns start at 1, so column 0 of ZuColorDB is never drawn. Row 0 holds a shape
                ' kind or a file path, rows 1 and 6 hold the position, row 2 holds a percent
                ' scale, and rows 3–5 hold the RGB fill.
                For i As Integer = 1 To ZuColorDB.GetUpperBound(1)
                    Dim cx As Single = ZuColorDB(1, i) / dodHenkann * GazouKakudai
                    Dim cy As Single = ZuColorDB(6, i) / dodHenkann * GazouKakudai
                    ' bai merges the percent scale with the zoom. For example, a scale of 150 with
                    ' GazouKakudai 2 gives 1.5 × 2 = 3.
                    Dim bai As Single = ZuColorDB(2, i) / 100 * GazouKakudai
                    Select Case ZuColorDB(0, i)
                        Case "円", "四角", "三角"
                            ' The shape side is 20/dodHenkann scaled by bai. s_shiftIshi uses the
                            ' same formula, so its outline matches what is drawn here.
                            Dim d As Single = 20 / dodHenkann * bai
                            Dim sb As New SolidBrush(Color.FromArgb(ZuColorDB(3, i), ZuColorDB(4, i), ZuColorDB(5, i)))
                            If ZuColorDB(0, i) = "円" Then
                                g.FillEllipse(sb, cx - d / 2, cy - d / 2, d, d)
                            ElseIf ZuColorDB(0, i) = "四角" Then
                                g.FillRectangle(sb, cx - d / 2, cy - d / 2, d, d)
                            Else
                                ' The triangle's apex sits at the top and its base along the
                                ' bottom of the same d-by-d box that the circle and square use.
                                g.FillPolygon(sb, New PointF() {New PointF(cx, cy - d / 2), New PointF(cx + d / 2, cy + d / 2), New PointF(cx - d / 2, cy + d / 2)})
                            End If
                            sb.Dispose()
                        Case Else
                            ' Any kind other than the three shape names is treated as an image
                            ' path. Paths that do not exist are skipped without a message.
                            If File.Exists(ZuColorDB(0, i)) Then
                                ' Loading from the read bytes, not Image.FromFile, keeps the
                                ' source file unlocked once drawing ends.
                                Using img As Image = Image.FromStream(New MemoryStream(File.ReadAllBytes(ZuColorDB(0, i))))
                                    g.DrawImage(img, cx - img.Width * bai / 2, cy - img.Height * bai / 2, img.Width * bai, img.Height * bai)
                                End Using
                            End If
                    End Select
                Next
            End If

            '仮円
            If freeFlug <> "99" And (CheckBox2.Checked = False Or kariEnhyoji) Then
                ' Provisional circles are drawn only when freeFlug is not "99" and either
                ' CheckBox2 is unchecked or kariEnhyoji is set.
                Dim kariPen As New Pen(Color.Gray, 1)
                For i As Integer = 1 To sinKariDB.GetUpperBound(1)
                    ' Entries whose row 3 equals 1 are left out. Rows 0 and 1 give the top-left
                    ' corner, and row 2 gives the diameter.
                    If sinKariDB(3, i) <> 1 Then
                        ' offsetX is added to x but offsetY is subtracted from y. The stone loop
                        ' below and s_Stone1koyouji use the same convention.
                        g.DrawEllipse(kariPen, (sinKariDB(0, i) + offsetX) * GazouKakudai, (sinKariDB(1, i) - offsetY) * GazouKakudai, sinKariDB(2, i) * GazouKakudai, sinKariDB(2, i) * GazouKakudai)
                    End If
                Next
                kariPen.Dispose()
            End If

            'ストーン
            Dim kosuu As Integer = 0
            For i As Integer = 1 To sinDatas.GetUpperBound(1)
                ' Only stones with row 5 equal to 1 are drawn and counted. Row 4 supplies the
                ' color ID.
                If sinDatas(5, i) = 1 Then
                    f_ishiKaiga(g, (sinDatas(0, i) + offsetX) * GazouKakudai, (sinDatas(1, i) - offsetY) * GazouKakudai, sinDatas(2, i) * GazouKakudai, sinDatas(4, i))
                    kosuu = kosuu + 1
                End If
            Next
            g.Dispose()

            ' The new image is installed before the old one is disposed, so the PictureBox never
            ' shows a disposed image. The box is also resized to the bitmap.
            Dim oldImage As Image = PictureBox1.Image
            PictureBox1.Size = bmp.Size
            PictureBox1.Image = bmp
            If oldImage IsNot Nothing Then oldImage.Dispose()
            Label7.Text = kosuu
        Catch ex As Exception
            ' On failure, PictureBox1 keeps its previous image.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' ストーン1個を描画します（左上 x, y、直径 d はピクセル）。色は ID で stoneColorDB から探し、
    ''' 無い時は灰色です。濃淡は TrackBar3、カットは CheckBox9、縁取りは TrackBar2。使った色を返します。
    ''' </summary>
    Private Function f_ishiKaiga(g As Graphics, x As Single, y As Single, d As Single, colorID As Integer) As Color
        ' Gray is kept when stoneColorDB is Nothing or no column's row 3 matches the ID. When IDs
        ' repeat, the first match wins.
        Dim c As Color = Color.Gray
        If stoneColorDB IsNot Nothing Then
            For i As Integer = 0 To stoneColorDB.GetUpperBound(1)
                If stoneColorDB(3, i) = colorID Then
                    c = Color.FromArgb(stoneColorDB(4, i), stoneColorDB(5, i), stoneColorDB(6, i))
                    Exit For
                End If
            Next
        End If
        ' Diameters under 1 px draw nothing but still return the color.
        If d < 1 Then Return c

        '濃淡：中心を明るく、外周を暗く
        Dim kosa As Single = TrackBar3.Value / TrackBar3.Maximum * 0.6
        ' Each channel moves toward 255 by kosa, and the dark color below scales it down. For R =
        ' 100 and kosa 0.3, the light value is 100 + 155 × 0.3 = 146.5 and the dark value is 70.
        Dim akarui As Color = Color.FromArgb(c.R + (255 - c.R) * kosa, c.G + (255 - c.G) * kosa, c.B + (255 - c.B) * kosa)
        Dim kurai As Color = Color.FromArgb(c.R * (1 - kosa), c.G * (1 - kosa), c.B * (1 - kosa))
        Dim path As New GraphicsPath()
        path.AddEllipse(x, y, d, d)
        ' The gradient goes from the light color at the ellipse center to the dark color at its
        ' edge.
        Dim pb As New PathGradientBrush(path)
        pb.CenterColor = akarui
        pb.SurroundColors = New Color() {kurai}
        g.FillPath(pb, path)
        pb.Dispose()
        path.Dispose()

        'カット：#2028 はテーブルから外周へ放射、#2058 はテーブルと星形
        If d >= 8 Then
            Dim cx As Single = x + d / 2
            Dim cy As Single = y + d / 2
            Dim r As Single = d / 2
            ' Line alpha grows with shading, from 90 at kosa 0 to 162 at 0.6.
            Dim katto As New Pen(Color.FromArgb(90 + 120 * kosa, 255, 255, 255), 1)
            Dim table(7) As PointF
            For k As Integer = 0 To 7
                ' The π/8 offset puts the octagon's vertices at 22.5°, 67.5° and so on, with
                ' radius 45% of r.
                Dim kaku As Double = Math.PI / 4 * k + Math.PI / 8
                table(k) = New PointF(cx + r * 0.45 * Math.Cos(kaku), cy + r * 0.45 * Math.Sin(kaku))
            Next
            g.DrawPolygon(katto, table)
            For k As Integer = 0 To 7
                Dim kaku As Double = Math.PI / 4 * k + Math.PI / 8
                If CheckBox9.Checked Then
                    ' The two endpoints fall at angles kπ/4 and (k+1)π/4 on 95% of the radius.
                    ' Adjacent vertices share these points, which makes the star pattern.
                    g.DrawLine(katto, table(k), New PointF(cx + r * 0.95 * Math.Cos(kaku + Math.PI / 8), cy + r * 0.95 * Math.Sin(kaku + Math.PI / 8)))
                    g.DrawLine(katto, table(k), New PointF(cx + r * 0.95 * Math.Cos(kaku - Math.PI / 8), cy + r * 0.95 * Math.Sin(kaku - Math.PI / 8)))
                Else
                    ' In the unchecked case, one line runs straight out to 95% of the radius.
                    g.DrawLine(katto, table(k), New PointF(cx + r * 0.95 * Math.Cos(kaku), cy + r * 0.95 * Math.Sin(kaku)))
                End If
            Next
            katto.Dispose()
        End If

        '縁取り
        If TrackBar2.Value > 0 Then
            ' The dark shade is used with a width in pixels. The pen is centered on the edge, so
            ' half of a thick border extends beyond the d box.
            Dim fuchi As New Pen(kurai, TrackBar2.Value)
            g.DrawEllipse(fuchi, x, y, d, d)
            fuchi.Dispose()
        End If
        ' The unshaded base color is returned, and s_stoneSample stores it.
        Return c
    End Function

    ''' <summary>
    ''' 整列モードで登録したばかりのストーンを、その位置に選択色で描きます。
    ''' </summary>
    Private Sub s_Stone1koyouji()
        Try
            ' The flag is cleared afterwards, so each registration draws exactly once.
            If TorokuFlug = True Then
                ' upnum 0 means there are no stones, because column 0 is unused.
                Dim upnum As Integer = sinDatas.GetUpperBound(1)
                If upnum = 0 Then
                    Exit Sub
                End If
                ' Drawing onto the existing image avoids a full redraw. Invalidate is still needed
                ' for the change to appear.
                Dim g As Graphics = Graphics.FromImage(PictureBox1.Image)
                g.SmoothingMode = SmoothingMode.AntiAlias
                ' The stone uses mystoneColor rather than the ID in row 4.
                f_ishiKaiga(g, (sinDatas(0, upnum) + offsetX) * GazouKakudai, (sinDatas(1, upnum) - offsetY) * GazouKakudai, sinDatas(2, upnum) * GazouKakudai, mystoneColor)
                g.Dispose()
                PictureBox1.Invalidate()
                ' The count is updated incrementally so it stays in step with kosuu from
                ' s_stonehyoji.
                Label7.Text = Int(Label7.Text) + 1
                TorokuFlug = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 選択色の RGB を mystoneColorArray に入れ、見本のストーンを PictureBox2 に描きます。
    ''' </summary>
    Sub s_stoneSample(ByVal size As Integer, ByVal colorID As Integer)
        Try
            Dim bmp As New Bitmap(PictureBox2.Width, PictureBox2.Height)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.Clear(Color.FromArgb(backrgbR, backrgbG, backrgbB))
            ' The diameter is 1.5 × size, capped at 4 px less than the box width. For example,
            ' size 20 gives 30, or 26 if the box is 30 wide.
            Dim d As Single = Math.Min(size * 1.5, bmp.Width - 4)
            Dim c As Color = f_ishiKaiga(g, (bmp.Width - d) / 2, (bmp.Height - d) / 2, d, colorID)
            g.Dispose()
            ' If the ID is not found, the stored RGB is the gray fallback.
            ReDim mystoneColorArray(2)
            mystoneColorArray(0) = c.R
            mystoneColorArray(1) = c.G
            mystoneColorArray(2) = c.B
            Dim oldImage As Image = PictureBox2.Image
            PictureBox2.Image = bmp
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' 色データの全色を、ファイル順に 20 px ずつ PictureBox3 に並べます。
    ''' </summary>
    Public Sub s_ZenStoneSample()
        Try
            If stoneColorDB Is Nothing Then Exit Sub
            ' Each color gets a 20-px cell.
            Dim bmp As New Bitmap(20 * (stoneColorDB.GetUpperBound(1) + 1), 20)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.Clear(Color.FromArgb(backrgbR, backrgbG, backrgbB))
            For i As Integer = 0 To stoneColorDB.GetUpperBound(1)
                ' A 16-px stone with a 2-px margin fills each cell. Because 16 ≥ 8, cut lines are
                ' drawn.
                f_ishiKaiga(g, 20 * i + 2, 2, 16, stoneColorDB(3, i))
            Next
            g.Dispose()
            Dim oldImage As Image = PictureBox3.Image
            PictureBox3.Size = bmp.Size
            PictureBox3.Image = bmp
            If oldImage IsNot Nothing Then oldImage.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Form8 が配置しようとしている下絵を、ポインタの位置に外形で下書きします。
    ''' </summary>
    Private Sub s_shiftIshi(ByVal myxp As Single, ByVal myyp As Single)
        ' CreateGraphics draws only on screen, not into the image. The next Refresh erases it,
        ' which is why the wheel handler refreshes before calling this.
        Dim g As Graphics = PictureBox1.CreateGraphics()
        g.SmoothingMode = SmoothingMode.AntiAlias
        Dim myPen As New Pen(Color.Red, 1)
        ' A red crosshair spans the whole scaled board.
        g.DrawLine(myPen, 0, myyp, sizeyoko * GazouKakudai, myyp)
        g.DrawLine(myPen, myxp, 0, myxp, sizetate * GazouKakudai)
        Dim zumei As String = Form8.f_Zumei()
        ' The tab is recognized by its caption text.
        If Form8.TabControl1.SelectedTab.Text = "画像入力" Then
            If Form8.gazou IsNot Nothing Then
                Dim bai As Single = Form8.TrackBar1.Value / 100 * GazouKakudai
                Dim w As Single = Form8.gazou.Width * bai
                Dim h As Single = Form8.gazou.Height * bai
                ' An outline of the image bounds is centered on the pointer.
                g.DrawRectangle(myPen, myxp - w / 2, myyp - h / 2, w, h)
            End If
        Else
            Dim d As Single = 20 / dodHenkann * Form8.TrackBar4.Value / 100 * GazouKakudai
            ' The outline uses Form8's chosen panel color.
            myPen.Color = Form8.Panel1.BackColor
            If zumei = "円" Then
                g.DrawEllipse(myPen, myxp - d / 2, myyp - d / 2, d, d)
            ElseIf zumei = "四角" Then
                g.DrawRectangle(myPen, myxp - d / 2, myyp - d / 2, d, d)
            Else
                g.DrawPolygon(myPen, New PointF() {New PointF(myxp, myyp - d / 2), New PointF(myxp + d / 2, myyp + d / 2), New PointF(myxp - d / 2, myyp + d / 2)})
            End If
        End If
        myPen.Dispose()
        g.Dispose()
    End Sub

End Class
