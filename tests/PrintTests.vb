Imports System.Drawing.Printing
Imports System.Reflection
Imports Special_Blink_desiner

Public Class PrintTests

    Private Function Insatsu(f1 As Form1) As Form7
        f1.Button11.PerformClick()
        f1.Button12.PerformClick()
        ' Single fails unless exactly one Form7 is open after the two clicks.
        Return Application.OpenForms.OfType(Of Form7)().Single()
    End Function

    <Fact>
    Public Sub Page_ShowsTheStonesAtRealSize()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  Dim f7 = Insatsu(f1)
                  Assert.Same(f1, f7.Opener)
                  ' 10 px a millimetre: the 42 mm sample fills 420 px from the 10 mm margin.
                  Dim page As New Bitmap(1000, 1000)
                  ' 254 dpi is 10 pixels per millimetre, so mm positions on the page read directly
                  ' as tens of pixels.
                  page.SetResolution(254, 254)
                  Dim g = Graphics.FromImage(page)
                  g.Clear(Color.White)
                  Dim doc = f7.PrintDocument1
                  ' OnPrintPage is protected, so it is called through reflection to draw the page
                  ' onto the bitmap instead of a printer.
                  doc.GetType().GetMethod("OnPrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(doc, {New PrintPageEventArgs(g, New Rectangle(0, 0, 1000, 1000), New Rectangle(0, 0, 1000, 1000), doc.DefaultPageSettings)})
                  g.Dispose()
                  Dim hoka = Function(x As Integer, y As Integer) page.GetPixel(x, y).GetBrightness()
                  ' The margin ends at 100 px and the sample at 520 px. Pixels 4 outside either
                  ' edge are white, and pixels 3 inside (103, 517) are black.
                  Assert.Equal(1.0F, hoka(96, 300))
                  Assert.Equal(1.0F, hoka(524, 300))
                  Assert.Equal(1.0F, hoka(300, 524))
                  Assert.Equal(0F, hoka(103, 103))
                  Assert.Equal(0F, hoka(517, 517))
                  ' No underlay at the board's centre (21, 21) mm, no guide circle at the empty slot's edge (11, 9) mm.
                  Assert.Equal(0F, hoka(310, 310))
                  ' The board's (11, 9) mm point is pixel (210, 190). Every pixel from y 186 to
                  ' 193 must stay dark.
                  Assert.True(Enumerable.Range(186, 8).All(Function(y) hoka(210, y) < 0.1), "guide circle printed")
              End Sub)
    End Sub

    <Fact>
    Public Sub Closing_GivesTheWindowBack()
        RunUI(Sub()
                  Dim f1 = Hajime()
                  Dim f7 = Insatsu(f1)
                  Assert.True(f1.CheckBox2.Checked)
                  f7.Button2.PerformClick()
                  Assert.Equal(FormWindowState.Normal, f1.WindowState)
                  Assert.False(f1.CheckBox2.Checked)
                  Dim c = CType(f1.PictureBox1.Image, Bitmap).GetPixel(84, 84)
                  ' CInt makes the array Integer, so it compares with the Integer literals. G and
                  ' B widen to match.
                  Assert.Equal({80, 80, 80}, {CInt(c.R), c.G, c.B})
              End Sub)
    End Sub
End Class
