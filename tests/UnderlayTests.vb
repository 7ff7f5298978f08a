Imports Special_Blink_desiner

Public Class UnderlayTests

    Private Function Iro(f1 As Form1, x As Integer, y As Integer) As Color
        Dim c = CType(f1.PictureBox1.Image, Bitmap).GetPixel(x, y)
        ' Rebuilding the colour from R, G and B alone drops alpha and any colour name, so Color
        ' equality compares only the channels.
        Return Color.FromArgb(c.R, c.G, c.B)
    End Function

    ''' <summary>A green square at (20, 20) mm placed by typed coordinates, a 40 x 20 px red picture placed by a click at (50, 30) mm.</summary>
    Private Function Shitae() As Form1
        Dim f1 = Hajime()
        ' Guide circles hidden (自動仮円 with the pointer away), so the board shows the underlay alone.
        f1.kariEnhyoji = False
        f1.CheckBox2.Checked = True
        Dim f8 = Forms.Form8
        f8.Show()
        Assert.True(f1.ZukeikaigaFlug)
        f8.TabControl1.SelectedTab = f8.TabPage2
        f8.RadioButton2.Checked = True
        f8.Panel1.BackColor = Color.FromArgb(10, 200, 30)
        f8.TrackBar4.Value = 120
        f8.RadioButton12.Checked = True
        f8.TextBox2.Text = "20"
        f8.TextBox1.Text = "20"
        ' Both typed coordinates are 20 mm, which puts the square's centre at 80 units on each
        ' axis.
        f8.Button3.PerformClick()

        Dim gazou As String = Path.GetFullPath("e.png")
        Using bmp As New Bitmap(40, 20)
            Graphics.FromImage(bmp).Clear(Color.Red)
            bmp.Save(gazou)
        End Using
        f8.gazouFile = gazou.Replace("/", "\")
        f8.gazou = Image.FromFile(gazou)
        f8.TabControl1.SelectedTab = f8.TabPage1
        f8.RadioButton11.Checked = True
        ' The click at (200, 120) units is the (50, 30) mm point in the summary.
        Kurikku(f1, 200, 120)
        Return f1
    End Function

    <Fact>
    Public Sub Zutouroku_AddsShapeAndPictureUnderTheDesign()
        RunUI(Sub()
                  Dim f1 = Shitae()
                  ' Entry 1 is the square. It holds the shape name, x mm, the track bar value, R,
                  ' G and B, then y mm.
                  Assert.Equal({"四角", "20", "120", "10", "200", "30", "20"}, Enumerable.Range(0, 7).Select(Function(r) CStr(f1.ZuColorDB(r, 1))).ToArray())
                  ' Entry 2 is the picture. Its x and y, 50 and 30 mm, sit in the same rows as the
                  ' square's.
                  Assert.Equal({"50", "100", "0", "0", "0", "30"}, Enumerable.Range(1, 6).Select(Function(r) CStr(f1.ZuColorDB(r, 2))).ToArray())
                  Assert.True(f1.dataSaveFlug)
                  ' The square is 24 mm across (96 units) around (80, 80); the picture 40 x 20 units around (200, 120).
                  Assert.Equal(Color.FromArgb(10, 200, 30), Iro(f1, 80 - 47, 80 + 47))
                  Assert.Equal(Color.FromArgb(0, 0, 0), Iro(f1, 80 - 47, 80 + 49))
                  ' The picture's half size is 20 by 10 units, so (219, 111) is inside and 221 is
                  ' just past its right edge.
                  Assert.Equal(Color.FromArgb(255, 0, 0), Iro(f1, 200 + 19, 120 - 9))
                  Assert.Equal(Color.FromArgb(0, 0, 0), Iro(f1, 200 + 21, 120))

                  f1.CheckBox7.Checked = True
                  ' With CheckBox7 ticked, the square's centre reads black.
                  Assert.Equal(Color.FromArgb(0, 0, 0), Iro(f1, 80, 80))
                  f1.CheckBox7.Checked = False
                  f1.modeFlug = True
                  f1.s_stonehyoji()
                  ' With modeFlug set and the board redrawn, the picture is not shown either.
                  Assert.Equal(Color.FromArgb(0, 0, 0), Iro(f1, 200, 120))
                  f1.modeFlug = False

                  Forms.Form8.Close()
                  ' Closing Form8 clears the flag that opening it set.
                  Assert.False(f1.ZukeikaigaFlug)
              End Sub)
    End Sub

    <Fact>
    Public Sub SaveAndOpen_KeepTheUnderlay()
        RunUI(Sub()
                  Dim f1 = Shitae()
                  Dim mae = CType(f1.ZuColorDB.Clone(), String(,))
                  f1.openfilename = "zu.txt"
                  ' The handler closes whatever form the save brings up.
                  Kotae.Enqueue(Sub(f) f.Close())
                  Ans(DialogResult.OK)
                  f1.Button5.PerformClick()
                  ' The underlay table is emptied and redrawn, so only reopening the file can
                  ' bring the picture back.
                  ReDim f1.ZuColorDB(6, 0)
                  f1.s_stonehyoji()
                  Dim f4 As New Form4
                  f4.Show()
                  f4.ListView1.Items(0).Selected = True
                  f4.Button1.PerformClick()
                  ' Reopening restores every cell of the table, and the picture is redrawn at its
                  ' place.
                  Assert.Equal(mae, f1.ZuColorDB)
                  Assert.Equal(Color.FromArgb(255, 0, 0), Iro(f1, 200, 120))
              End Sub)
    End Sub
End Class
