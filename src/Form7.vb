Imports System.Drawing.Printing

Public Class Form7

    ''' <summary>
    ''' Opener must be set before the form is shown, since printing and closing both read and update
    ''' it.
    ''' </summary>
    Public Property Opener As Form1

    '原寸（ボードの幅 x 高さ mm）で印刷します
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' In millimetre page units, the board's width and height in mm print at real size, 10 mm
        ' from the page's drawing origin.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        e.Graphics.DrawImage(Opener.PictureBox1.Image, 10, 10, CSng(Opener.pictureBwidth), CSng(Opener.pictureBhight))
        ' The whole board goes on a single page.
        e.HasMorePages = False
    End Sub

    '印刷
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            PrintDialog1.Document = PrintDocument1
            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                'プレビューが差し替えた PrintController を、プリンタへ出すものに戻します
                PrintDocument1.PrintController = New StandardPrintController()
                PrintDocument1.Print()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Form7_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' On closing, the main window is restored, its CheckBox2 is reset from the kari_En
        ' setting, and the board is redrawn.
        Opener.WindowState = FormWindowState.Normal
        Opener.CheckBox2.Checked = My.Settings.kari_En
        Opener.s_stonehyoji()
    End Sub
End Class
