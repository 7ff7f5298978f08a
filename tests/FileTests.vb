Imports Special_Blink_desiner

Public Class FileTests

    <Fact>
    Public Sub Sample_OpensTheBuiltInDesign()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  ' Button11 loads the built-in sample; Label7 shows its 44 stones, which are the
                  ' sinKariDB columns with flag 1 in row 3.
                  f1.Button11.PerformClick()
                  Assert.Equal("Sample_1.txt", f1.openfilename)
                  Assert.Equal("44", f1.Label7.Text)
                  Assert.Equal(44, Enumerable.Range(1, f1.sinKariDB.GetUpperBound(1)).Count(Function(k) f1.sinKariDB(3, k) = 1))
                  Assert.Equal("円", f1.ZuColorDB(0, 1))
                  Assert.Equal(New Size(168, 168), f1.PictureBox1.Image.Size)
              End Sub)
    End Sub

    <Fact>
    Public Sub SaveAndOpen_KeepTheDesign()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  f1.Button11.PerformClick()
                  ' The save's first dialog is closed and the second answered OK; the file must
                  ' match the sample resource plus a final CRLF, and saving clears dataSaveFlug.
                  Kotae.Enqueue(Sub(f) f.Close())
                  Ans(DialogResult.OK)
                  f1.Button5.PerformClick()
                  Assert.Equal(Special_Blink_desiner.My.Resources.SampleTextFile1 & vbCrLf,
                               File.ReadAllText(Path.Combine("stone", "Sample_1.txt"), Text.Encoding.GetEncoding("shift_jis")))
                  Assert.False(f1.dataSaveFlug)

                  f1.Button13.PerformClick()
                  ' With stones and shapes both cleared, reopening through Form4 shows that each
                  ' comes back from the file.
                  ReDim f1.ZuColorDB(6, 0)
                  Assert.Equal("0", f1.Label7.Text)
                  Dim f4 As New Form4
                  f4.Owner = f1
                  f4.Show()
                  f4.ListView1.Items(0).Selected = True
                  f4.Button1.PerformClick()
                  Assert.Equal("44", f1.Label7.Text)
                  Assert.Equal("Sample_1.txt", f1.openfilename)
                  ' The circle is read back with X 21 (row 1), Y 21 (row 6) and slider value 100
                  ' (row 2).
                  Assert.Equal({"円", "21", "21", "100"}, {f1.ZuColorDB(0, 1), f1.ZuColorDB(1, 1), f1.ZuColorDB(6, 1), f1.ZuColorDB(2, 1)})

                  ' A ZU line before the stone lines leaves no empty column among the stones.
                  Dim sjis = Text.Encoding.GetEncoding("shift_jis")
                  Dim gyou = File.ReadAllLines(Path.Combine("stone", "Sample_1.txt"), sjis)
                  ' zu.txt keeps the first two lines, then the last (shape) line, then the 44
                  ' stone lines; stone column 1 must still be a real stone at (4, 4) with flag 1.
                  File.WriteAllLines(Path.Combine("stone", "zu.txt"), gyou.Take(2).Append(gyou.Last()).Concat(gyou.Skip(2).Take(44)), sjis)
                  f4 = New Form4 With {.Owner = f1}
                  f4.Show()
                  f4.ListView1.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "zu.txt").Selected = True
                  f4.Button1.PerformClick()
                  Assert.Equal(44, f1.sinDatas.GetUpperBound(1))
                  Assert.Equal({4.0F, 4.0F, 1.0F}, {f1.sinDatas(0, 1), f1.sinDatas(1, 1), f1.sinDatas(5, 1)})
                  Assert.Equal("円", f1.ZuColorDB(0, 1))

                  File.WriteAllText(Path.Combine("stone", "bad.txt"), "1,2,3,4,5,X")
                  Dim ishi = f1.sinDatas.GetUpperBound(1)
                  f1.dataSaveFlug = True
                  f4 = New Form4 With {.Owner = f1}
                  f4.Show()
                  ' The first click has nothing selected; the second opens bad.txt, which is
                  ' rejected.
                  f4.Button1.PerformClick()
                  f4.ListView1.Items.Cast(Of ListViewItem)().First(Function(r) r.Text = "bad.txt").Selected = True
                  f4.Button1.PerformClick()
                  Assert.Equal({"ファイルを選択してからボタンを押してください", "適合してないファイルです。"}, Mieta.Skip(Mieta.Count - 2))
                  ' A rejected file leaves the stones, the shapes and the unsaved flag as they
                  ' were.
                  Assert.Equal(ishi, f1.sinDatas.GetUpperBound(1))
                  Assert.Equal("円", f1.ZuColorDB(0, 1))
                  Assert.True(f1.dataSaveFlug)
              End Sub)
    End Sub
End Class
