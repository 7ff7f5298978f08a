Imports Special_Blink_desiner

Public Class StartTests

    <Fact>
    Public Sub Start_LaysOutDefaultBoardAndAsksForMemberID()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  ' 100 / 2.8 = 35.7 gives 35 per side, and 35 × 35 = 1225 slots.
                  Assert.Equal(35 * 35, f1.sinKariDB.GetUpperBound(1))
                  Assert.Equal("1225", f1.Label6.Text)
                  ' 100 mm at 4 pixels per millimetre gives 400.
                  Assert.Equal(New Size(400, 400), f1.PictureBox1.Image.Size)
                  Assert.True(File.Exists("stonecolor.txt"))
                  Assert.Equal("クリスタル", f1.Label1.Text)
                  Assert.Equal(20, f1.ListView1.Items.Count)
                  Assert.Contains("会員ＩＤが違います。一部機能が使えません", Mieta)
                  Assert.False(f1.Button8.Enabled)
              End Sub)
    End Sub
End Class
