Imports Special_Blink_desiner

Public Class NewDesignTests

    ''' <summary>
    ''' The form is returned, so callers can check whether it closed after Button1.
    ''' </summary>
    Private Function Shinki(f1 As Form1, w As String, h As String, type As String, tumi As String) As Form3
        Dim f3 As New Form3
        f3.Owner = f1
        f3.Show()
        f3.TextBox1.Text = w
        f3.TextBox2.Text = h
        f3.ComboBox1.Text = type
        f3.ComboBox2.Text = tumi
        f3.Button1.PerformClick()
        Return f3
    End Function

    <Fact>
    Public Sub NewDesign_SetsUpTheBoardAndItsGrid()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  f1.Button11.PerformClick()
                  ' 30 / 3.46 = 8.66 gives 8 rows, and 50 / 4 = 12.5 gives 12 per row. Four full
                  ' rows of 12 and four shifted rows of 11 give the 92 slots.
                  Dim f3 = Shinki(f1, "50", "30", "SS16", "並行埋め（横）")
                  ' Accepted input hides the form.
                  Assert.False(f3.Visible)
                  ' Both counts are stored one below the real number of rows and columns.
                  Assert.Equal({8, 12}, {f1.tumisuuTate + 1, f1.tumisuuYoko + 1})
                  Assert.Equal("92", f1.Label6.Text)
                  Assert.Equal("0", f1.Label7.Text)
                  ' A new design starts with no stones, so sinDatas has only its unused column 0.
                  Assert.Equal(0, f1.sinDatas.GetUpperBound(1))
                  Assert.Equal("SS16", f1.setStoneType)
                  Assert.Equal("", f1.openfilename)
                  Assert.Equal("行数：8", f1.ToolStripStatusLabel3.Text)
                  ' 50 × 30 mm at 4 pixels per millimetre gives 200 × 120.
                  Assert.Equal(New Size(200, 120), f1.PictureBox1.Image.Size)
              End Sub)
    End Sub

    <Fact>
    Public Sub NewDesign_RefusesABadSize()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  ' A decimal width is refused, as are empty and non-numeric ones.
                  For Each w In {"", "abc", "2.3"}
                      Dim f3 = Shinki(f1, w, "30", "SS7", "整列埋め")
                      Assert.True(f3.Visible)
                      f3.Close()
                  Next
                  Assert.Equal(3, Mieta.Where(Function(m) m.StartsWith("幅と高さ")).Count())
                  ' After refusals the default 100 mm board and its 1225 slots are left as they
                  ' were.
                  Assert.Equal(100, f1.pictureBwidth)
                  Assert.Equal("1225", f1.Label6.Text)
              End Sub)
    End Sub

    <Fact>
    Public Sub CountList_CountsStonesByTypeAndColour()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  ' Stones of SS10 in colours 1 and 3, SS16 in colour 3, and one of a colour that is gone.
                  Dim ishi = {({2.8F, 1.0F}), ({2.8F, 1.0F}), ({2.8F, 3.0F}), ({4.0F, 3.0F}), ({4.0F, 99.0F})}
                  ' Stones start at column 1. Row 3 holds the size in mm, row 4 the colour code
                  ' and row 5 the live flag.
                  ReDim f1.sinDatas(5, ishi.Length)
                  For i = 1 To ishi.Length
                      f1.sinDatas(3, i) = ishi(i - 1)(0)
                      f1.sinDatas(4, i) = ishi(i - 1)(1)
                      f1.sinDatas(5, i) = 1
                  Next
                  f1.WindowState = FormWindowState.Minimized
                  Dim f5 As New Form5
                  f5.Owner = f1
                  f5.Show()
                  Dim rows = f5.ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) r.Text & "/" & r.SubItems(1).Text & "/" & r.SubItems(2).Text).ToArray()
                  ' 2.8 mm is listed as SS10 and 4.0 mm as SS16. The two SS10 stones of colour 1
                  ' share a row. Code 99 has no colour entry, so the code itself is shown.
                  Assert.Equal({"SS10/クリスタル/2", "SS10/ライトシャム/1", "SS16/ライトシャム/1", "SS16/99/1"}, rows)
                  Assert.Equal("合計：5個", f5.Label1.Text)
                  f5.Button1.PerformClick()
                  ' Button1 restores the owner window that was minimised.
                  Assert.Equal(FormWindowState.Normal, f1.WindowState)
              End Sub)
    End Sub
End Class
