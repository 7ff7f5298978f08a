Imports System.IO

Public Class Form8

    '選んだ画像のファイルと画像
    Public gazouFile As String = ""
    Public gazou As Image

    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ZukeikaigaFlug is True only while this window is open; closing clears it and refreshes
        ' the board.
        Form1.ZukeikaigaFlug = True
    End Sub

    Private Sub Form8_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.ZukeikaigaFlug = False
        Form1.PictureBox1.Refresh()
    End Sub

    ''' <summary>
    ''' 配置する下絵の名前：画像入力なら画像ファイル、図形入力なら図形名（円、四角、三角）。
    ''' </summary>
    Public Function f_Zumei() As String
        ' On the image tab the file path is returned, empty until an image is picked; otherwise
        ' the checked shape button decides, with 円 when neither square nor triangle is checked.
        If TabControl1.SelectedTab Is TabPage1 Then Return gazouFile
        If RadioButton2.Checked Then Return "四角"
        If RadioButton3.Checked Then Return "三角"
        Return "円"
    End Function

    ''' <summary>
    ''' TextBox2(X mm)、TextBox1(Y mm) を中心に下絵を1つ Form1.ZuColorDB に登録します。
    ''' </summary>
    Public Sub s_Zutouroku()
        Try
            Dim zumei As String = f_Zumei()
            If zumei = "" Then
                MessageBox.Show("画像を選択してください")
                Exit Sub
            End If
            ' Both numbers are parsed before the table grows, so bad input throws into the Catch
            ' without adding a column.
            Dim x As Single = Single.Parse(TextBox2.Text)
            Dim y As Single = Single.Parse(TextBox1.Text)
            With Form1
                ' Each registration appends one column to the seven-row ZuColorDB: row 0 name, row
                ' 1 X, row 6 Y, row 2 the slider value, rows 3 to 5 the color; after ReDim
                ' ZuColorDB(6, 0) the first shape goes to column 1.
                Dim n As Integer = .ZuColorDB.GetUpperBound(1) + 1
                ReDim Preserve .ZuColorDB(6, n)
                .ZuColorDB(0, n) = zumei
                .ZuColorDB(1, n) = x
                .ZuColorDB(6, n) = y
                If TabControl1.SelectedTab Is TabPage1 Then
                    ' Images take no color, so rows 3 to 5 are zero.
                    .ZuColorDB(2, n) = TrackBar1.Value
                    .ZuColorDB(3, n) = 0
                    .ZuColorDB(4, n) = 0
                    .ZuColorDB(5, n) = 0
                Else
                    .ZuColorDB(2, n) = TrackBar4.Value
                    .ZuColorDB(3, n) = Panel1.BackColor.R
                    .ZuColorDB(4, n) = Panel1.BackColor.G
                    .ZuColorDB(5, n) = Panel1.BackColor.B
                End If
                ' Marks the design as unsaved and redraws it.
                .dataSaveFlug = True
                .s_stonehyoji()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '画像を選択
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            OpenFileDialog1.Filter = "画像ファイル(*.png;*.jpg;*.bmp;*.gif)|*.png;*.jpg;*.bmp;*.gif"
            OpenFileDialog1.FileName = ""
            If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            ' The picture is decoded from an in-memory copy of the bytes, so the image file is not
            ' kept open; the MemoryStream stays undisposed because an Image from FromStream needs
            ' its stream while in use.
            gazou = Image.FromStream(New MemoryStream(File.ReadAllBytes(OpenFileDialog1.FileName)))
            '保存形式（ZU/…）の区切り "/" を避けるため "\" で持ちます
            gazouFile = OpenFileDialog1.FileName.Replace("/", "\")
            Label1.Text = Path.GetFileName(OpenFileDialog1.FileName)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '図形の色
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ColorDialog1.Color = Panel1.BackColor
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            Panel1.BackColor = ColorDialog1.Color
        End If
    End Sub

    '登録
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        s_Zutouroku()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub
End Class
