''' <summary>
''' Tool window for free placement on Form1's board. While it is open, Form1.enFlug stays set. The
''' combo box sets the size of new stones, and changing the drawing mode drops a pending start
''' point. Button1 undoes the last shape from the per-shape stone counts in Form1.enModoshiData.
''' </summary>
Public Class Form9

    Public Sub New()
        InitializeComponent()
        ComboBox1.Items.AddRange(Form3.stoneTypes)
    End Sub

    Private Sub Form9_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Items are added in New, so setting Text here selects a listed type and raises
        ' SelectedIndexChanged to size the stones; an existing selection is kept.
        If ComboBox1.SelectedIndex < 0 Then ComboBox1.Text = Form1.stoneType
        RadioButton6.Checked = True
        Form1.enFlug = True
    End Sub

    Private Sub Form9_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Form1.enFlug = False
        Form1.enStartFlug = False
    End Sub

    'ストーン種類の変更：自由配置のストーンの大きさ
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        With Form1
            .stoneType = ComboBox1.Text
            Form3.s_stoneSizeset(.stoneType)
            .s_stoneSample(.stoneSize, .mystoneColor)
            .ToolStripStatusLabel1.Text = "StoneSize：" & .stoneTypemm
        End With
    End Sub

    '描き方を変えると始点を取り消します
    Private Sub RadioButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged, RadioButton5.CheckedChanged, RadioButton6.CheckedChanged, RadioButton7.CheckedChanged
        Form1.enStartFlug = False
        Label5.Text = ""
    End Sub

    '戻す：最後の図形のストーンを取り除きます
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        With Form1
            If .enModoshisuu < 1 Then Exit Sub
            ' enModoshiData(k) is how many stones the k-th shape added; a 5-stone line then a
            ' 12-stone box gives upper bound 17, one undo trims it to 5, and it never goes below
            ' 0.
            ReDim Preserve .sinDatas(5, Math.Max(0, .sinDatas.GetUpperBound(1) - .enModoshiData(.enModoshisuu)))
            .enModoshisuu = .enModoshisuu - 1
            ReDim Preserve .enModoshiData(.enModoshisuu)
            .dataSaveFlug = True
            .s_stonehyoji()
        End With
    End Sub
End Class
