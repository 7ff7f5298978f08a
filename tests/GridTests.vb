Imports Special_Blink_desiner

Public Class GridTests

    <Fact>
    Public Sub Gyousuu_CountsStonesThatFitInALength()
        ' Each case is the length divided by the stone size with the fraction dropped: 100 / 2.8 =
        ' 35.7 gives 35, and 39.9 / 4 = 9.975 gives 9, not 10. A length of exactly one stone still
        ' counts 1.
        Assert.Equal(35, Form3.f_Gyousuu(100, 2.8, 2.8))
        Assert.Equal(10, Form3.f_Gyousuu(40, 4, 4))
        Assert.Equal(9, Form3.f_Gyousuu(39.9, 4, 4))
        Assert.Equal(1, Form3.f_Gyousuu(4, 4, 4))
    End Sub

    <Fact>
    Public Sub StoneSizeset_SetsSizeOfKnownTypeAndIgnoresUnknown()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  ' SS16 sets three things together: 4 mm in stoneMM, 16 in stoneSize and the
                  ' label text in stoneTypemm.
                  Form3.s_stoneSizeset("SS16")
                  Assert.Equal(4.0F, f1.stoneMM)
                  Assert.Equal(16S, f1.stoneSize)
                  Assert.Equal("SS16(4mm)", f1.stoneTypemm)
                  ' An unknown type changes nothing, so the SS16 values set above must still be
                  ' there afterwards.
                  Form3.s_stoneSizeset("SS99")
                  Assert.Equal(4.0F, f1.stoneMM)
                  Assert.Equal("SS16(4mm)", f1.stoneTypemm)
              End Sub)
    End Sub

    ''' <summary>A 22 x 22 mm board of SS16 stones in the given fill pattern.</summary>
    Private Function Ban(tumi As String) As Form1
        Dim f1 = Hajime()
        f1.pictureBwidth = 22
        f1.pictureBhight = 22
        f1.stoneType = "SS16"
        Form3.s_stoneSizeset("SS16")
        f1.stoneTumi = tumi
        ' 4 × √3 / 2 ≈ 3.46 mm is the height of an equilateral triangle with 4 mm sides. With that
        ' pitch, rows (for 横) or columns (for 縦) of stones 4 mm apart nest into each other. The
        ' other axis keeps the full 4 mm pitch.
        f1.kobetuWidth = If(tumi = "並行埋め（縦）", 4 * Math.Sqrt(3) / 2, 4)
        f1.kobetuHeigh = If(tumi = "並行埋め（横）", 4 * Math.Sqrt(3) / 2, 4)
        f1.tumisuuTate = 0
        f1.tumisuuYoko = 0
        f1.s_mainhyoji()
        Return f1
    End Function

    <Fact>
    Public Sub Encalc_LaysOutTheThreeFillPatterns()
        RunUI(Sub()
                  Dim f1 = Ban("整列埋め")
                  ' 22 / 4 = 5.5 gives 5 per side, so there are 25 slots. They start at index 1,
                  ' so column 0 of sinKariDB is unused and the upper bound equals the slot count.
                  Assert.Equal(25, f1.sinKariDB.GetUpperBound(1))
                  ' A slot's rows hold x, y, diameter and a fill flag, in board units of four per
                  ' millimetre. The 4 mm stone is 16 units across. The flag is 0 while the slot is
                  ' empty.
                  Assert.Equal({4.0F, 4.0F, 16.0F, 0F}, {f1.sinKariDB(0, 1), f1.sinKariDB(1, 1), f1.sinKariDB(2, 1), f1.sinKariDB(3, 1)})
                  ' Slot 25 is the fifth column and fifth row: 4 + 4 × 16 = 68 on both axes.
                  Assert.Equal({68.0F, 68.0F}, {f1.sinKariDB(0, 25), f1.sinKariDB(1, 25)})

                  ' Six rows 3.46 mm apart; odd rows shift right by half a stone and lose their last slot.
                  f1 = Ban("並行埋め（横）")
                  ' 22 / 3.46 = 6.35 gives 6 rows. Three rows have 5 stones and three have 4,
                  ' which makes 27.
                  Assert.Equal(3 * 5 + 3 * 4, f1.sinKariDB.GetUpperBound(1))
                  Assert.Equal("27", f1.Label6.Text)
                  ' Slot 6 opens the second row. Its x is 4 + 8, shifted half of the 16-unit
                  ' stone.
                  Assert.Equal({12.0F, 14.86F}, {f1.sinKariDB(0, 6), f1.sinKariDB(1, 6)})
                  ' Slot 10 opens the third row. It is back at x = 4 and sits 13.86 units (3.46 mm
                  ' × 4) below slot 6.
                  Assert.Equal({4.0F, 28.71F}, {f1.sinKariDB(0, 10), f1.sinKariDB(1, 10)})

                  f1 = Ban("並行埋め（縦）")
                  ' This is the same 27-slot count with the axes swapped. Columns are 13.86 units
                  ' apart, and every other column is pushed down 8 units.
                  Assert.Equal(27, f1.sinKariDB.GetUpperBound(1))
                  ' Slot 2 is already in the second column. Slots are therefore numbered across
                  ' the columns, with y alternating between 4 and 12.
                  Assert.Equal({14.86F, 12.0F}, {f1.sinKariDB(0, 2), f1.sinKariDB(1, 2)})
                  Assert.Equal({28.71F, 4.0F}, {f1.sinKariDB(0, 3), f1.sinKariDB(1, 3)})
              End Sub)
    End Sub

    <Fact>
    Public Sub Stoneichi_FillsTheFreeSlotUnderThePointOnce()
        RunUI(Sub()
                  Dim f1 = Ban("整列埋め")
                  f1.mystoneColor = 3
                  ' The point (12, 12) lies inside slot 1, which covers 4 to 20 on both axes.
                  f1.s_stoneichi(4 + 8, 4 + 8)
                  Assert.Equal(1, f1.sinDatas.GetUpperBound(1))
                  ' The new stone records x, y, the 16-unit diameter, the size in mm, the colour
                  ' code from mystoneColor and a live flag of 1.
                  Assert.Equal({4.0F, 4.0F, 16.0F, 4.0F, 3.0F, 1.0F}, Enumerable.Range(0, 6).Select(Function(r) f1.sinDatas(r, 1)).ToArray())
                  ' Placing a stone also marks the slot as filled, and that mark is what stops the
                  ' next click from adding a second stone.
                  Assert.Equal(1.0F, f1.sinKariDB(3, 1))
                  ' A second click inside the same, now filled, slot adds no entry.
                  f1.s_stoneichi(4 + 10, 4 + 10)
                  Assert.Equal(1, f1.sinDatas.GetUpperBound(1))
                  ' The seam 1 unit inside the slot's edge belongs to no slot.
                  f1.s_stoneichi(20 + 1, 4 + 8)
                  Assert.Equal(1, f1.sinDatas.GetUpperBound(1))
                  ' With an offset the slots are hit where they are drawn.
                  f1.offsetX = 4
                  ' 26 minus the offset of 4 is 22, two units inside slot 2 (x from 20 to 36), so
                  ' this click lands. The new entry keeps the slot's own x of 20, not its drawn
                  ' position.
                  f1.s_stoneichi(20 + 4 + 2, 4 + 8)
                  Assert.Equal(2, f1.sinDatas.GetUpperBound(1))
                  Assert.Equal(20.0F, f1.sinDatas(0, 2))
              End Sub)
    End Sub

    <Fact>
    Public Sub Drag_PlacesStonesInTheChosenColour()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  f1.ListView1.Items(2).Selected = True
                  Mouse(f1.PictureBox1, "MouseMove", 30, 30)
                  Mouse(f1.PictureBox1, "MouseDown", 30, 30)
                  Matsu(100)
                  Mouse(f1.PictureBox1, "MouseMove", 65, 30)
                  Matsu(100)
                  Mouse(f1.PictureBox1, "MouseUp", 65, 30)
                  ' The drag adds two stones. Each takes colour code 3, from the third list item.
                  Assert.Equal(2, f1.sinDatas.GetUpperBound(1))
                  Assert.Equal(3.0F, f1.sinDatas(4, 1))
                  Assert.Equal("2", f1.Label7.Text)
                  ' The board shows the stone in ライトシャム (210, 30, 60) at its slot.
                  Dim c As Color = CType(f1.PictureBox1.Image, Bitmap).GetPixel(f1.sinDatas(0, 1) + 5, f1.sinDatas(1, 1) + 5)
                  Assert.True(c.R > c.G + 60, c.ToString())
              End Sub)
    End Sub

    <Fact>
    Public Sub Henshu_DeletesEveryLiveStoneOfTheClickedColour()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  f1.Button11.PerformClick()
                  f1.CheckBox10.Checked = True
                  f1.RadioButton7.Checked = True
                  Kurikku(f1, 12, 12)
                  ' A blue stone takes the slot of the deleted red one.
                  f1.CheckBox10.Checked = False
                  f1.ListView1.Items(12).Selected = True
                  f1.s_stoneichi(12, 12)
                  ' dataSaveFlug is cleared here, so the True read at the end can only come from
                  ' the deletion.
                  f1.dataSaveFlug = False

                  f1.CheckBox10.Checked = True
                  f1.CheckBox4.Checked = True
                  Ans(DialogResult.OK)
                  Kurikku(f1, 28, 12)
                  ' The last entry in Mieta must be this confirmation text.
                  Assert.Equal("同色の全ストーンを削除しますがよろしいですか？", Mieta.Last())
                  ' Label7 holds the stone count, so 9 stones remain after the deletion.
                  Assert.Equal("9", f1.Label7.Text)
                  Assert.True(f1.dataSaveFlug)
                  ' Slot 1 is still flagged as filled, because the blue stone placed there
                  ' survives the deletion.
                  Assert.Equal(1.0F, f1.sinKariDB(3, 1))
              End Sub)
    End Sub
End Class
