Imports Special_Blink_desiner

Public Class FreeTests

    ''' <summary>The default board in free placement (Button15), Form9 open with SS16 stones.</summary>
    Private Function Jiyuu() As Form1
        Dim f1 = Hajime()
        ' The free-placement prompt is answered Yes; SS16 must give stoneSize 16, so a stone spans
        ' 16 board units.
        Ans(DialogResult.Yes)
        f1.Button15.PerformClick()
        Assert.Equal("99", f1.freeFlug)
        Assert.True(f1.enFlug)
        Forms.Form9.ComboBox1.Text = "SS16"
        Assert.Equal(16S, f1.stoneSize)
        Return f1
    End Function

    Private Function Chuushin(f1 As Form1) As PointF()
        ' Rows 0 and 1 of sinDatas hold a stone's top-left corner; adding half of 16 gives its
        ' centre.
        Return Enumerable.Range(1, f1.sinDatas.GetUpperBound(1)).Select(Function(i) New PointF(f1.sinDatas(0, i) + 8, f1.sinDatas(1, i) + 8)).ToArray()
    End Function

    ''' <summary>
    ''' A 64-unit line at 16 per stone gives 64 / 16 + 1 = 5, and a zero-length line gives 1; a 48
    ''' by 32 box holds 4 × 3 = 12 filled or 4 + 4 + 1 + 1 = 10 as an outline; the staggered fill
    ''' has rows 16·√3/2 ≈ 13.86 apart, holding 5 + 4 + 5 = 14 stones and reaching 227.7; the
    ''' circles have radius 48, and 18 outline stones 20° apart reach 200 + 48·sin 80° ≈ 247.3.
    ''' </summary>
    <Theory>
    <InlineData("RadioButton5", 64, 0, 5, 200, 264, 200, 200)>
    <InlineData("RadioButton5", 0, 0, 1, 200, 200, 200, 200)>
    <InlineData("RadioButton2", 48, 32, 12, 200, 248, 200, 232)>
    <InlineData("RadioButton4", 48, 32, 10, 200, 248, 200, 232)>
    <InlineData("RadioButton7", 64, 28, 14, 200, 264, 200, 227.7)>
    <InlineData("RadioButton3", 48, 0, 18, 152, 248, 152.7, 247.3)>
    <InlineData("RadioButton1", 48, 0, 36, 152, 248, 152.7, 247.3)>
    Public Sub Shape_PlacesStonesBetweenStartAndEnd(radio As String, dx As Single, dy As Single, count As Integer, x0 As Single, x1 As Single, y0 As Single, y1 As Single)
        RunUI(Sub()
                  Dim f1 = Jiyuu()
                  CType(Forms.Form9.Controls(radio), RadioButton).Checked = True
                  Kurikku(f1, 200, 200)
                  Kurikku(f1, 200 + dx, 200 + dy)
                  Dim c = Chuushin(f1)
                  Assert.Equal(count, c.Length)
                  ' The whole shape is one undo entry holding its stone count.
                  Assert.Equal(count, f1.enModoshiData(1))
                  Assert.Equal({x0, x1, y0, y1}, {c.Min(Function(p) p.X), c.Max(Function(p) p.X), c.Min(Function(p) p.Y), c.Max(Function(p) p.Y)}.Select(Function(v) CSng(Math.Round(v, 1))).ToArray())
              End Sub)
    End Sub

    <Fact>
    Public Sub Tegaki_PlacesAStoneWhereThePointerGoes()
        RunUI(Sub()
                  Dim f1 = Jiyuu()
                  Mouse(f1.PictureBox1, "MouseMove", 100, 100)
                  Mouse(f1.PictureBox1, "MouseDown", 100, 100)
                  ' The waits let the window's pending messages run between pointer moves.
                  Matsu(60)
                  Mouse(f1.PictureBox1, "MouseMove", 130, 100)
                  Matsu(60)
                  Mouse(f1.PictureBox1, "MouseUp", 130, 100)
                  Assert.Equal({New PointF(100, 100), New PointF(130, 100)}, Chuushin(f1))
                  ' Each hand-placed stone is its own undo entry, and slot 0 stays 0.
                  Assert.Equal({0, 1, 1}, f1.enModoshiData)
              End Sub)
    End Sub

    <Fact>
    Public Sub FreeOverlap_AllowsOneUnitExceptWhenDrawingByHand()
        RunUI(Sub()
                  Dim f1 = Jiyuu()
                  Forms.Form9.RadioButton1.Checked = True
                  ' In shape mode, centres 15 apart are refused but 15.5 accepted, so up to one
                  ' unit of overlap is allowed; 8.0 is also expected to be refused and 8.5 kept.
                  For Each x In {100.0F, 115.0F, 115.5F, 8.0F, 8.5F}
                      f1.s_stoneichi(x, 100)
                  Next
                  Assert.Equal({100.0F, 115.5F, 8.5F}, Chuushin(f1).Select(Function(p) p.X).ToArray())

                  ' Drawing by hand needs a full stone between centres: 16 is refused and 16.5
                  ' accepted.
                  Forms.Form9.RadioButton6.Checked = True
                  For Each x In {200.0F, 216.0F, 216.5F}
                      f1.s_stoneichi(x, 300)
                  Next
                  Assert.Equal({200.0F, 216.5F}, Chuushin(f1).Skip(3).Select(Function(p) p.X).ToArray())
              End Sub)
    End Sub

    <Fact>
    Public Sub Modosu_TakesBackTheLastShapeOnly()
        RunUI(Sub()
                  Dim f1 = Jiyuu()
                  Forms.Form9.RadioButton5.Checked = True
                  Kurikku(f1, 100, 100)
                  Kurikku(f1, 164, 100)
                  Forms.Form9.RadioButton2.Checked = True
                  Kurikku(f1, 100, 200)
                  Kurikku(f1, 148, 232)
                  ' 5 line stones plus 12 box stones; one undo removes only the box, and two more
                  ' empty the board, the last finding no entry left.
                  Assert.Equal(17, f1.sinDatas.GetUpperBound(1))
                  Forms.Form9.Button1.PerformClick()
                  Assert.Equal(5, f1.sinDatas.GetUpperBound(1))
                  Assert.Equal("5", f1.Label7.Text)
                  Forms.Form9.Button1.PerformClick()
                  Forms.Form9.Button1.PerformClick()
                  Assert.Equal(0, f1.sinDatas.GetUpperBound(1))
              End Sub)
    End Sub

    <Fact>
    Public Sub ClearAll_LeavesFreeMode()
        RunUI(Sub()
                  Dim f1 = Jiyuu()
                  f1.s_stoneichi(100, 100)
                  Ans(DialogResult.OK)
                  ' Clearing after an OK answer leaves free mode: the flags reset, the stone size
                  ' returns to 11, and Button15 reads 開始 again.
                  f1.Button13.PerformClick()
                  Assert.Equal("0", f1.freeFlug)
                  Assert.False(f1.enFlug)
                  Assert.Equal(11S, f1.stoneSize)
                  Assert.Equal("1225", f1.Label6.Text)
                  Assert.Equal("開始", f1.Button15.Text)
              End Sub)
    End Sub
End Class
