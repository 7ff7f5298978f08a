Imports System.IO

Public Class Form2

    'インポート：8項目そろった色データファイルで stonecolor.txt を置き換えます
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            OpenFileDialog1.Filter = "テキストファイル(*.txt)|*.txt"
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() = DialogResult.OK Then s_Iroimport(OpenFileDialog1.FileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub s_Iroimport(ByVal fileName As String)
        Try
            ' Each line is read as Shift_JIS, and the whole file is checked before anything is
            ' replaced, so a bad line leaves the current color data untouched.
            Dim gyou() As String = File.ReadAllLines(fileName, System.Text.Encoding.GetEncoding("shift_jis"))
            For i As Integer = 0 To gyou.Length - 1
                ' A line passes with eight or more comma-separated items; an empty line splits
                ' into one item and stops the import with its 1-based line number.
                If gyou(i).Split(",").Length < 8 Then
                    MessageBox.Show((i + 1) & "行目の項目が8個ありません。色データファイルを確認してください。")
                    Exit Sub
                End If
            Next
            If MessageBox.Show("現在の色データを置き換えますがよろしいですか？", "注意", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then
                Exit Sub
            End If
            ' The chosen file overwrites stonecolor.txt in Form1.mPath, and Form1 then reloads its
            ' color table from that copy.
            File.Copy(fileName, Form1.mPath & "\stonecolor.txt", True)
            Form1.s_ColorDataIn()
            '今の色の ID の行を選び直します。新しい表にその ID がない時は先頭の行を選びます
            Dim gyouNo As Integer = 0
            ' A color ID is matched by the numeric value of each row's third column.
            For i As Integer = 0 To Form1.ListView1.Items.Count - 1
                If Val(Form1.ListView1.Items(i).SubItems(2).Text) = Form1.mystoneColor Then
                    gyouNo = i
                    Exit For
                End If
            Next
            Form1.ListView1.Items(gyouNo).Selected = True
            ' Both redraws run after the reselection so they use the chosen color row.
            Form1.s_ZenStoneSample()
            Form1.s_stonehyoji()
            MessageBox.Show("色データをインポートしました")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
