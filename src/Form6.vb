''' <summary>
''' Edits the member ID kept in My.Settings.password: the box is filled on load, and OK saves it and
''' closes the dialog with DialogResult.OK.
''' </summary>
Public Class Form6

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = My.Settings.password
    End Sub

    'OK：会員IDを保存します（確認は Form1 が行います）
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Settings.password = TextBox1.Text
        My.Settings.Save()
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
