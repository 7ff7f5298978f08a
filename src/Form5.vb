''' <summary>
''' Shows a parts list of the design. Form5_Load counts each stone in Form1.sinDatas whose flag row
''' is 1, grouped by stone type and color name, fills a three-column list and shows the total.
''' f_StoneType maps each stone's diameter back to the nearest type in Form3's table, and closing
''' the window restores its owner.
''' </summary>
Public Class Form5

    ''' <summary>
    ''' 直径(mm)に一番近いストーン種類を返します（Form3 の表）。
    ''' </summary>
    Public Shared Function f_StoneType(ByVal stoneMM As Single) As String
        Dim near As Integer = 0
        For i As Integer = 1 To Form3.stoneMMs.Length - 1
            ' Strict < keeps the earlier type on a tie; 3.5 mm is 0.4 from SS12 and 0.5 from SS16,
            ' giving SS12, and sizes outside the table map to SS3 or SS40.
            If Math.Abs(Form3.stoneMMs(i) - stoneMM) < Math.Abs(Form3.stoneMMs(near) - stoneMM) Then near = i
        Next
        Return Form3.stoneTypes(near)
    End Function

    Private Sub Form5_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListView1.Columns.Add("ストーン", 80)
        ListView1.Columns.Add("色名称", 180)
        ListView1.Columns.Add("個数", 70, HorizontalAlignment.Right)
        'ストーン種類と色ごとに数える
        Dim kosuu As New Dictionary(Of String, Integer)
        Dim goukei As Integer = 0
        With Form1
            For i As Integer = 1 To .sinDatas.GetUpperBound(1)
                If .sinDatas(5, i) = 1 Then
                    Dim iro As String = .sinDatas(4, i)
                    For c As Integer = 0 To .stoneColorDB.GetUpperBound(1)
                        ' Row 3 of stoneColorDB holds the color ID and row 2 its name; an ID with
                        ' no entry is listed by the ID itself.
                        If .stoneColorDB(3, c) = .sinDatas(4, i) Then
                            iro = .stoneColorDB(2, c)
                            Exit For
                        End If
                    Next
                    ' Type and color are joined with a tab into one key, then split back apart for
                    ' the list columns.
                    Dim key As String = f_StoneType(.sinDatas(3, i)) & vbTab & iro
                    If kosuu.ContainsKey(key) Then
                        kosuu(key) = kosuu(key) + 1
                    Else
                        kosuu.Add(key, 1)
                    End If
                    goukei = goukei + 1
                End If
            Next
        End With
        For Each kv As KeyValuePair(Of String, Integer) In kosuu
            Dim item As ListViewItem = ListView1.Items.Add(kv.Key.Split(vbTab)(0))
            item.SubItems.Add(kv.Key.Split(vbTab)(1))
            item.SubItems.Add(kv.Value)
        Next
        Label1.Text = "合計：" & goukei & "個"
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Form5_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Me.Owner IsNot Nothing Then Me.Owner.WindowState = FormWindowState.Normal
    End Sub
End Class
