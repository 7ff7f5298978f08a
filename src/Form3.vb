''' <summary>
''' Holds the stone type/diameter table that other forms read, and a dialog that starts a new board.
''' s_stoneSizeset turns a type name into Form1's size fields, and f_Gyousuu counts stones along a
''' length. Button1_Click validates width and height, writes the board settings into Form1, empties
''' the stones, leaves free placement if it was on, and redraws through s_mainhyoji.
''' </summary>
Public Class Form3

    ''' <summary>
    ''' ストーン種類とその直径(mm)の表。Form3、Form5、Form9 はこの表を読みます。
    ''' </summary>
    Public Shared ReadOnly stoneTypes() As String = {"SS3", "SS4", "SS5", "SS6", "SS7", "SS8", "SS9", "SS10", "SS12", "SS16", "SS20", "SS30", "SS34", "SS40"}
    Public Shared ReadOnly stoneMMs() As Single = {1.3, 1.5, 1.8, 2.0, 2.2, 2.4, 2.6, 2.8, 3.1, 4.0, 4.8, 6.4, 7.2, 8.6}

    ''' <summary>
    ''' ストーン種類から Form1 の stoneMM、stoneSize、stoneTypemm を設定します。知らない種類は何も変えません。
    ''' Form1 の生成中（Sub New）は、その Form1 を f に渡します。
    ''' </summary>
    Public Shared Sub s_stoneSizeset(ByVal type As String, Optional ByVal f As Form1 = Nothing)
        ' stoneTypes and stoneMMs are parallel arrays, so the index found here picks the diameter;
        ' "SS16" is index 9 and gives 4.0 mm.
        Dim i As Integer = Array.IndexOf(stoneTypes, type)
        If i < 0 Then Exit Sub
        If f Is Nothing Then f = Form1
        f.stoneMM = stoneMMs(i)
        f.stoneSize = stoneMMs(i) / Form1.dodHenkann
        f.stoneTypemm = type & "(" & stoneMMs(i) & "mm)"
    End Sub

    ''' <summary>
    ''' 長さ(mm)の中に、ピッチ(mm)で何個のストーンが並ぶかを返します。
    ''' </summary>
    Public Shared Function f_Gyousuu(ByVal length As Single, ByVal pitch As Single, ByVal stoneMM As Single) As Integer
        ' Example: length 10, pitch 2, stone 2 gives Int(8 / 2) + 1 = 5; a length equal to the
        ' stone gives 1, and a shorter one gives Int of a negative value, so 0 or less.
        Return Int((length - stoneMM) / pitch) + 1
    End Function

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBox1.Items.AddRange(stoneTypes)
        ComboBox1.Text = Form1.setStoneType
        ComboBox2.Text = Form1.stoneTumi
        TextBox1.Text = Form1.pictureBwidth
        TextBox2.Text = Form1.pictureBhight
    End Sub

    '作成
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            ' A type must be selected; with SelectedIndex -1 this lookup throws and the Catch
            ' shows the message.
            Dim mm As Single = stoneMMs(ComboBox1.SelectedIndex)
            If IsNumeric(TextBox1.Text) = False OrElse IsNumeric(TextBox2.Text) = False Then
                MessageBox.Show("幅と高さを数字で入力してください")
                Exit Sub
            End If
            'Form1 は幅と高さを整数(mm)で持つので、丸めた値で比べます
            If CShort(TextBox1.Text) < mm OrElse CShort(TextBox2.Text) < mm Then
                MessageBox.Show("幅と高さはストーン1個(" & mm & "mm)以上にしてください")
                Exit Sub
            End If
            With Form1
                .pictureBwidth = CSng(TextBox1.Text)
                .pictureBhight = CSng(TextBox2.Text)
                .stoneType = ComboBox1.Text
                .setStoneType = ComboBox1.Text
                s_stoneSizeset(.stoneType)
                .stoneTumi = ComboBox2.Text
                If .stoneTumi = "整列埋め" Then
                    .kobetuHeigh = .stoneMM
                    .kobetuWidth = .stoneMM
                End If
                ' √3/2 of a diameter is the row spacing of touching stones in a hexagonal pattern;
                ' for 4.0 mm it is about 3.46 mm, applied to height here and to width for the
                ' vertical style.
                If .stoneTumi = "並行埋め（横）" Then
                    .kobetuHeigh = .stoneMM * Math.Sqrt(3) / 2
                    .kobetuWidth = .stoneMM
                End If
                If .stoneTumi = "並行埋め（縦）" Then
                    .kobetuHeigh = .stoneMM
                    .kobetuWidth = .stoneMM * Math.Sqrt(3) / 2
                End If
                .offsetX = 0
                .offsetY = 0
                .Label20.Text = 0
                .Label21.Text = 0
                ' Only column 0 remains, so the new board has no stones; stone loops elsewhere
                ' start at column 1.
                .sinDatas = New Single(5, 0) {}
                .tumisuuTate = 0
                .tumisuuYoko = 0
                ' Leaving free placement also closes Form9 and clears the undo counts, so they
                ' cannot trim stones on the new board.
                If .freeFlug = "99" Then
                    .freeFlug = "0"
                    .Button15.Text = "開始"
                    .Button15.BackColor = Color.Cornsilk
                    Form9.Close()
                    .enModoshisuu = 0
                    .enModoshiData = Nothing
                End If
                .kariEnhyoji = True
                .openfilename = ""
                .Text = "Special Blink designer"
                .dataSaveFlug = False
                .s_mainhyoji()
            End With
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
