' Turns mouse-wheel notches over PictureBox1 into stepped changes of controls on other forms, and
' restyles the edit-mode checkbox when it is toggled. In custom-shift mode the wheel moves the
' selection of Form9.ComboBox1. In figure mode it moves Form8's TrackBar1 or TrackBar4, depending
' on the open tab. After each change the picture is redrawn and the matching routine is called
' with the stored mouse position.
Imports System.Math

Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrackBar1 As System.Windows.Forms.TrackBar
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox10 As System.Windows.Forms.CheckBox

    Private Sub PictureBox1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseWheel

        Dim items As Short


        Dim deltaData As Integer

        Try
            ' SelectedIndex is -1 when nothing is selected, so items can be -1 here.
            items = Form9.ComboBox1.SelectedIndex

            deltaData = e.Delta

            If freeFlug = "99" And ZukeikaigaFlug = False And enFlug = True Then

                'カスタムシフトの時
                ' One standard notch is ±120, so ±100 ignores smaller partial deltas. A downward
                ' notch selects the next item, and the index stops at 13. With nothing selected
                ' (-1), it goes to 0.
                If deltaData < -100 And items < 13 Then
                    Form9.ComboBox1.SelectedIndex = items + 1

                    PictureBox1.Refresh()

                    Call s_enStartIshi(mouseIchiX, mouseIchiY)
                    Beep()
                End If

                ' An upward notch selects the previous item and stops at 0. At -1 it does nothing.
                If deltaData > 100 And items > 0 Then
                    Form9.ComboBox1.SelectedIndex = items - 1
                    PictureBox1.Refresh()
                    Call s_enStartIshi(mouseIchiX, mouseIchiY)
                    Beep()
                End If

            ElseIf ZukeikaigaFlug = True Then

                ' The tab is chosen by its caption text. Wheel input on any other tab is ignored.
                If Form8.TabControl1.SelectedTab.Text = "画像入力" Then
                    items = Form8.TrackBar1.Value

                    ' Steps are 4 wide and limited to 40–160. For example, 44 becomes 40, and 43
                    ' or less does not change. Likewise 156 becomes 160, and 157 or more does not
                    ' change.
                    If deltaData < -100 And items >= 44 Then

                        ' If the new value is outside the trackbar's Minimum–Maximum, the
                        ' assignment throws and control goes to the Catch block.
                        Form8.TrackBar1.Value = Form8.TrackBar1.Value - 4
                        PictureBox1.Refresh()

                        Call s_shiftIshi(mouseIchiX, mouseIchiY)
                        Beep()
                    End If

                    If deltaData > 100 And items <= 156 Then

                        Form8.TrackBar1.Value = Form8.TrackBar1.Value + 4
                        PictureBox1.Refresh()

                        Call s_shiftIshi(mouseIchiX, mouseIchiY)
                        Beep()
                    End If

                ElseIf Form8.TabControl1.SelectedTab.Text = "図形入力" Then
                    ' This uses the same bounds and steps as the image tab, applied to TrackBar4.
                    items = Form8.TrackBar4.Value
                    If deltaData < -100 And items >= 44 Then

                        Form8.TrackBar4.Value = Form8.TrackBar4.Value - 4
                        PictureBox1.Refresh()

                        Call s_shiftIshi(mouseIchiX, mouseIchiY)
                        Beep()
                    End If

                    If deltaData > 100 And items <= 156 Then

                        Form8.TrackBar4.Value = Form8.TrackBar4.Value + 4
                        PictureBox1.Refresh()

                        Call s_shiftIshi(mouseIchiX, mouseIchiY)
                        Beep()
                    End If


                End If

            End If


        Catch ex As Exception

            ' Any exception inside the handler, including one from the called routines, ends here.
            ' A value already changed before the failure stays changed.
            MessageBox.Show("マウススクロールエラー")
        End Try

    End Sub


    Private Sub CheckBox10_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox10.CheckedChanged
        ' The caption and colors of the checkbox and its group box show whether edit mode is on.
        If CheckBox10.Checked = True Then
            CheckBox10.Text = "編集モード　ＯＮ"
            CheckBox10.BackColor = Color.Red
            GroupBox3.BackColor = Color.Pink
        Else
            CheckBox10.Text = "編集モード　ＯＦＦ"
            CheckBox10.BackColor = Color.Gold
            GroupBox3.BackColor = Color.Moccasin
        End If

    End Sub


End Class
