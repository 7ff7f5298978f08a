Imports System.Text
Imports Special_Blink_desiner

Public Class MemberTests

    <Fact>
    Public Sub MemberID_StoredByForm6_IsWhatTheCheckReads()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  ' The handler casts what it receives to Form6, types the ID and confirms it. It
                  ' is queued before the click that opens the form.
                  Kotae.Enqueue(Sub(f)
                                    Dim f6 = CType(f, Form6)
                                    f6.TextBox1.Text = "12a4"
                                    f6.Button1.PerformClick()
                                End Sub)
                  f1.Button3.PerformClick()
                  ' The typed ID ends up in the stored setting, and the check then rejects it:
                  ' Button8 stays disabled.
                  Assert.Equal("12a4", Special_Blink_desiner.My.MySettings.Default.password)
                  Assert.False(f1.Button8.Enabled)
                  Assert.Equal("会員ＩＤが違います。一部機能が使えません", Mieta.Last())

                  ' Cancel keeps the stored ID, which the prompt shows.
                  Dim hyouji As String = Nothing
                  ' This handler records what the form shows before cancelling it.
                  Kotae.Enqueue(Sub(f)
                                    hyouji = CType(f, Form6).TextBox1.Text
                                    f.DialogResult = DialogResult.Cancel
                                End Sub)
                  f1.Button3.PerformClick()
                  ' The prompt opens with the stored ID already filled in.
                  Assert.Equal("12a4", hyouji)
                  Assert.Equal("12a4", Special_Blink_desiner.My.MySettings.Default.password)
                  ' The setting is saved to disk, so it is reset here and saved again, which keeps
                  ' this ID out of later runs.
                  Special_Blink_desiner.My.MySettings.Default.password = ""
                  Special_Blink_desiner.My.MySettings.Default.Save()
              End Sub)
    End Sub

    <Fact>
    Public Sub ColourImport_ReplacesTheTableOnlyWithAGoodFile()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  ' The colour file is read and written as Shift-JIS throughout.
                  Dim sjis = Encoding.GetEncoding("shift_jis")
                  Dim mae = File.ReadAllText("stonecolor.txt", sjis)
                  File.WriteAllText("bad.txt", "001,クリア,クリスタル,1,235,240,245," & vbCrLf & "002,クリア,AB,2,1,2,3" & vbCrLf, sjis)
                  Dim f2 As New Form2
                  f2.Show()
                  f2.s_Iroimport("bad.txt")
                  Assert.Equal("2行目の項目が8個ありません。色データファイルを確認してください。", Mieta.Last())
                  ' A rejected file leaves stonecolor.txt exactly as it was.
                  Assert.Equal(mae, File.ReadAllText("stonecolor.txt", sjis))

                  ' Each line has a code, two names, a second code, R, G, B and a last field that
                  ' may be empty. The codes used are 1, 2 and 7.
                  Dim yoi = "1,レッド,赤,1,255,0,0," & vbCrLf & "2,ブルー,青,2,0,0,255,濃い" & vbCrLf & "3,グリーン,緑,7,0,255,0," & vbCrLf
                  File.WriteAllText("good.txt", yoi, sjis)
                  ' Selecting the seventh list item sets the current colour code to 7.
                  f1.ListView1.Items(6).Selected = True
                  Assert.Equal(7S, f1.mystoneColor)
                  Ans(DialogResult.OK)
                  f2.s_Iroimport("good.txt")
                  ' Code 7 exists in the new table, so it stays current and Label1 shows its name,
                  ' 緑.
                  Assert.Equal({"緑", "7"}, {f1.Label1.Text, f1.mystoneColor.ToString()})
                  Dim mihon = CType(f1.PictureBox2.Image, Bitmap).GetPixel(f1.PictureBox2.Width \ 2, f1.PictureBox2.Height \ 2)
                  Assert.True(mihon.G > mihon.R + 100 AndAlso mihon.G > mihon.B + 100, mihon.ToString())
                  ' A good file is copied in as stonecolor.txt unchanged.
                  Assert.Equal(yoi, File.ReadAllText("stonecolor.txt", sjis))
                  Assert.Equal({"赤", "青", "緑"}, f1.ListView1.Items.Cast(Of ListViewItem)().Select(Function(r) r.SubItems(1).Text).ToArray())
                  ' The image is 60 pixels wide for three colours, 20 pixels each. x = 50 falls in
                  ' the third band, which is green.
                  Assert.Equal(New Size(60, 20), f1.PictureBox3.Image.Size)
                  Dim midori = CType(f1.PictureBox3.Image, Bitmap).GetPixel(50, 10)
                  Assert.True(midori.G > midori.R + 100 AndAlso midori.G > midori.B + 100, midori.ToString())

                  ' This file has no code 7, so the current colour falls back to the first row: 赤
                  ' with code 1.
                  File.WriteAllText("nashi.txt", yoi.Replace(",7,", ",8,"), sjis)
                  Ans(DialogResult.OK)
                  f2.s_Iroimport("nashi.txt")
                  Assert.Equal({"赤", "1"}, {f1.Label1.Text, f1.mystoneColor.ToString()})
              End Sub)
    End Sub
End Class
