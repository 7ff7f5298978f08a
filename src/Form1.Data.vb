' Holds the main form's layout, settings, colour-list and save logic. s_encalc lays stones out in
' a grid and appends their positions to sinKariDB. Form1_Load restores settings, makes sure
' stonecolor.txt exists before s_ColorDataIn reads it into stoneColorDB and ListView1, and checks
' the stored member ID. The save routines write the same text format from sinDatas and ZuColorDB.
' Both save routines need s_DriveKakuninn to create the stone folder first. Many fields are shared
' across the partial class, including dataSaveFlug, openfilename, mPath and dodHenkann, and the
' handlers do nothing until startUpFlug is set.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills sinKariDB with one column per stone position, looping rows j = 0..Tate and columns i =
    ''' 0..Yoko inclusive. With Tate=1 and Yoko=2, the plain grid mode gives 6 stones. The
    ''' row-offset mode gives 3 + 2 = 5, because odd rows lose their last slot. The resulting count
    ''' is shown in Label6.
    ''' </summary>
    Private Sub s_encalc(Tate As Single, tateyoyuu As Single, Yoko As Single, yokoyoyuu As Single)
        Dim s_Xzahyou, s_Yzahyou As Single
        Dim ChgYoko, ChgTate As Short
        Dim tumisuu As Integer
        Dim i, j As Short
        Dim S_Tumiai As Short
        Dim kariEn As Integer

        ' Column 0 of sinKariDB is a placeholder, so any earlier positions are dropped but that
        ' column is kept. New entries are appended from index 1.
        If sinKariDB.GetUpperBound(1) > 0 Then
            ReDim Preserve sinKariDB(3, 0)
        End If
        ' The margins are divided by dodHenkann and stored in Short variables, so they become
        ' whole numbers of units.
        ChgYoko = yokoyoyuu / dodHenkann
        ChgTate = tateyoyuu / dodHenkann
        tumisuu = 0
        ' sizeyoko and sizetate are class fields, so this call also updates the canvas size in
        ' units for other methods.
        sizeyoko = pictureBwidth / dodHenkann
        sizetate = pictureBhight / dodHenkann
        S_Tumiai = 0
        For j = 0 To Tate
            For i = 0 To Yoko
                Select Case stoneTumi
                    Case "整列埋め"
                        s_Xzahyou = ChgYoko + kobetuWidth / dodHenkann * i
                        s_Yzahyou = ChgTate + kobetuHeigh / dodHenkann * j
                        tumisuu = tumisuu + 1

                    ' Odd rows are shifted right by half a cell, rounded to the nearest unit with
                    ' Floor(x + 0.5). For example, a cell width of 7 units gives Floor(3.5 + 0.5)
                    ' = 4.
                    Case "並行埋め（横）"
                        S_Tumiai = 1
                        If j Mod 2 = S_Tumiai Then
                            ' On a shifted row, the last slot would stick out past the grid.
                            ' Jumping to loopX skips both the count and the append below.
                            If i <> Yoko Then
                                s_Xzahyou = ChgYoko + Math.Floor(kobetuWidth / dodHenkann / 2 + 0.5) + kobetuWidth / dodHenkann * i
                                s_Yzahyou = ChgTate + kobetuHeigh / dodHenkann * j
                                tumisuu = tumisuu + 1
                            Else
                                GoTo loopX
                            End If
                        Else
                            s_Xzahyou = ChgYoko + kobetuWidth / dodHenkann * i
                            s_Yzahyou = ChgTate + kobetuHeigh / dodHenkann * j
                            tumisuu = tumisuu + 1
                        End If

                    Case "並行埋め（縦）"
                        S_Tumiai = 1
                        ' This mirrors the row-offset case with the roles swapped. Odd columns
                        ' move down by half a cell height, and their last row is skipped.
                        If i Mod 2 = S_Tumiai Then
                            If j <> Tate Then
                                s_Xzahyou = ChgYoko + kobetuWidth / dodHenkann * i
                                s_Yzahyou = ChgTate + Math.Floor(kobetuHeigh / dodHenkann / 2 + 0.5) + kobetuHeigh / dodHenkann * j
                                tumisuu = tumisuu + 1
                            Else
                                GoTo loopX
                            End If
                        Else
                            s_Xzahyou = ChgYoko + kobetuWidth / dodHenkann * i
                            s_Yzahyou = ChgTate + kobetuHeigh / dodHenkann * j
                            tumisuu = tumisuu + 1
                        End If
                End Select
                ' Each accepted position grows the array by one column. It stores x and y rounded
                ' to 2 decimals, the current stoneSize, and a flag of 0.
                kariEn = sinKariDB.GetUpperBound(1) + 1
                ReDim Preserve sinKariDB(3, kariEn)
                sinKariDB(0, kariEn) = Math.Round(s_Xzahyou, 2)
                sinKariDB(1, kariEn) = Math.Round(s_Yzahyou, 2)
                sinKariDB(2, kariEn) = stoneSize
                sinKariDB(3, kariEn) = 0
loopX:
            Next
        Next
        Label6.Text = tumisuu
        ' When freeFlug is "99", the stone count is hidden and "***" is shown instead.
        If freeFlug = "99" Then
            Label6.Text = "***"
        End If
        ToolStripStatusLabel1.Text = "StoneSize：" & stoneTypemm
        Label10.Text = stoneType
        Label3.Text = pictureBhight & "×" & pictureBwidth
    End Sub


    ''' <summary>
    ''' The checkbox and trackbar values are copied into My.Settings before the unsaved-data prompt.
    ''' They are updated even if the user cancels closing.
    ''' </summary>
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.C_kosa = TrackBar3.Value
        My.Settings.extra = CheckBox5.Checked
        My.Settings.kari_En = CheckBox2.Checked
        My.Settings.mytop = CheckBox9.Checked
        If dataSaveFlug = True Then
            Dim answer As DialogResult = _
                MessageBox.Show("データが保存されてません。現状の変更データが破棄されますがよろしいですか？", "注意", _
                MessageBoxButtons.OKCancel)

            ' Setting e.Cancel keeps the form open when the user declines to discard unsaved
            ' changes.
            If answer = DialogResult.Cancel Then e.Cancel = True
        End If
    End Sub

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' mPath is the process's current directory. Both stonecolor.txt and the stone save
            ' folder are resolved against it.
            mPath = Directory.GetCurrentDirectory()
            Select Case My.Settings.haikeireg
                Case "White"
                    CheckBox3.Checked = True
                    Panel2.BackgroundImage = My.Resources.BlinkWhite
                    CheckBox3.BackColor = Color.White
                    CheckBox3.ForeColor = Color.Black
                    CheckBox3.Text = "白ロゴ"
                Case Else
                    CheckBox3.Checked = False
                    Panel2.BackgroundImage = My.Resources.BLINK12
                    CheckBox3.BackColor = Color.Black
                    CheckBox3.ForeColor = Color.White
                    CheckBox3.Text = "黒ロゴ"
            End Select
            ListView1.Columns.Add("色分類", 70, HorizontalAlignment.Left)
            ListView1.Columns.Add("色名称", 100, HorizontalAlignment.Left)
            ListView1.Columns.Add(" ID", 40, HorizontalAlignment.Left)
            ' The colour file must exist before s_ColorDataIn runs further down. If it is missing,
            ' it is regenerated from the embedded resource.
            If File.Exists(mPath & "\stonecolor.txt") = False Then
                s_Stonecolor()
            End If
            ToolStripStatusLabel1.Text = "StoneSize：" & stoneTypemm
            Label3.Text = pictureBhight & "×" & pictureBwidth
            Label6.Text = 0
            Label7.Text = 0
            backrgbR = 0
            backrgbG = 0
            backrgbB = 0
            kariEnhyoji = True
            s_mainhyoji()

            Label3.BackColor = Color.Transparent
            Label4.BackColor = Color.Transparent
            Label6.BackColor = Color.Transparent
            Label7.BackColor = Color.Transparent
            Label8.BackColor = Color.Transparent
            Label9.BackColor = Color.Transparent
            Label12.BackColor = Color.Transparent
            RadioButton6.BackColor = Color.Transparent
            RadioButton7.BackColor = Color.Transparent
            RadioButton8.BackColor = Color.Transparent

            s_ColorDataIn()
            s_ZenStoneSample()
            s_stoneSample(stoneSize, 1)
            mystoneColor = 1
            Label1.Text = "クリスタル"

            ' startUpFlug is set before the saved checkbox states are restored, so the
            ' CheckedChanged handlers run for real from this point on.
            startUpFlug = True

            KeyPreview = True
            TrackBar3.Value = My.Settings.C_kosa
            CheckBox5.Checked = My.Settings.extra
            CheckBox2.Checked = My.Settings.kari_En
            CheckBox9.Checked = My.Settings.mytop
            ' Called directly because CheckedChanged does not fire when the restored value equals
            ' the current one. Without it, CheckBox2's caption could stay at the designer default.
            s_Ch2Buttan()


            ' A member ID is accepted when it is 4 digits, or 4 digits followed by one non-digit
            ' character. If the setting is empty, f1 stays 0 and the check fails.
            Dim f1 As Short = 0
            If My.Settings.password <> "" Then
                f1 = My.Settings.password.Length
            End If
            If f1 = 4 Or f1 = 5 Then
                For c1 As Short = 0 To 3
                    If IsNumeric(My.Settings.password.Chars(c1)) = False Then GoTo passwordNG
                Next

                If f1 = 5 Then
                    If IsNumeric(My.Settings.password.Chars(4)) = True Then GoTo passwordNG
                End If

                ' Exit Try skips the Form6 prompt and the failure message below.
                Button8.Enabled = True
                Exit Try
            End If

passwordNG:
            ' Form6 is shown modally as the owned dialog, and the stored ID is then checked once
            ' more with the same rule. A second failure disables Button8.
            Dim f As New Form6
            f.Owner = Me
            f.ShowDialog()

            If My.Settings.password <> "" Then
                f1 = My.Settings.password.Length
            End If
            If f1 = 4 Or f1 = 5 Then
                For c2 As Short = 0 To 3
                    If IsNumeric(My.Settings.password.Chars(c2)) = False Then GoTo passwordNG2
                Next

                If f1 = 5 Then
                    If IsNumeric(My.Settings.password.Chars(4)) = True Then GoTo passwordNG2
                End If

                Button8.Enabled = True
                Exit Try
            End If
passwordNG2:
            MessageBox.Show("会員ＩＤが違います。一部機能が使えません")
            Button8.Enabled = False

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads stonecolor.txt as Shift_JIS, one comma-separated record per line. All 8 fields of each
    ''' record go into column i of stoneColorDB, starting at index 0 with no placeholder column.
    ''' </summary>
    Sub s_ColorDataIn()
        Dim objSr As StreamReader = Nothing
        Try
            objSr = New StreamReader(mPath & "\stonecolor.txt", System.Text.Encoding.GetEncoding("shift_jis"))
            Dim i As Integer = 0
            Dim wstone() As String
            ListView1.Items.Clear()
            Do While objSr.EndOfStream = False
                ' A line with fewer than 8 fields throws inside this loop. The catch then shows
                ' the import message, and the rows already read stay in stoneColorDB and the list.
                wstone = objSr.ReadLine().Split(",")
                ReDim Preserve stoneColorDB(7, i)
                stoneColorDB(0, i) = wstone(0)
                stoneColorDB(1, i) = wstone(1)
                stoneColorDB(2, i) = wstone(2)
                stoneColorDB(3, i) = wstone(3)
                stoneColorDB(4, i) = wstone(4)
                stoneColorDB(5, i) = wstone(5)
                stoneColorDB(6, i) = wstone(6)
                stoneColorDB(7, i) = wstone(7)

                ' Fields 1 and 2 are shown as text columns. Field 3 goes in the ID column, which
                ' ListView1_SelectedIndexChanged later parses as the colour number.
                ListView1.Items.Add(wstone(1))
                ListView1.Items(i).SubItems.Add(wstone(2))
                ListView1.Items(i).SubItems.Add(wstone(3))
                i = i + 1
            Loop
            If objSr IsNot Nothing Then
                objSr.Close()
                objSr.Dispose()
            End If
        Catch ex As Exception
            If objSr IsNot Nothing Then objSr.Close()
            MessageBox.Show("stonecolor.txtをインポートしてください")
        End Try
    End Sub

    Private Sub s_Stonecolor()
        Try
            Dim mystring As String
            Dim objSw As StreamWriter = Nothing
            ' Passing False as the append argument overwrites any existing file with the embedded
            ' colordata text.
            objSw = New StreamWriter(mPath & "\stonecolor.txt", False, System.Text.Encoding.GetEncoding("shift_jis"))
            mystring = My.Resources.colordata
            objSw.Write(mystring)
            If objSw IsNot Nothing Then
                objSw.Close()
                objSw.Dispose()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        If dataSaveFlug = True Then
            Dim answer As DialogResult = _
                MessageBox.Show("データが保存されてません。現状の変更データが破棄されますがよろしいですか？", "注意", _
                MessageBoxButtons.OKCancel)

            If answer = DialogResult.Cancel Then GoTo PassSinryou
        End If

        ' An upper bound above 0 means ZuColorDB holds entries beyond its placeholder column 0.
        ' Answering Yes resets it to only that placeholder.
        If ZuColorDB.GetUpperBound(1) > 0 Then
            Dim answer As DialogResult = _
            MessageBox.Show("下絵を削除しますか？", "注意", _
            MessageBoxButtons.YesNo)
            If answer = DialogResult.Yes Then
                ReDim ZuColorDB(6, 0)
            End If
        End If
        Dim f As New Form3
        f.Owner = Me
        f.ShowDialog()
PassSinryou:
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        Dim f As New Form2
        f.Owner = Me
        ' Form2 is opened modeless with Show, unlike the other dialogs in this form, so the main
        ' form stays usable.
        f.Show()
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If startUpFlug = False Then Exit Sub
        If CheckBox1.Checked = True Then
            ' The zoom factor is the trackbar value divided by 10. For example, a value of 25
            ' gives ×2.5, while unchecked always means ×1.
            GazouKakudai = TrackBar1.Value / 10
            CheckBox1.Text = "拡大ON：×" & GazouKakudai
            CheckBox1.BackColor = Color.Tomato
        Else
            GazouKakudai = 1
            CheckBox1.Text = "拡大OFF：×" & GazouKakudai
            CheckBox1.BackColor = Color.Gold
        End If
        s_stonehyoji()
    End Sub

    Private Sub TrackBar1_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar1.Scroll
        If startUpFlug = False Then Exit Sub
        If CheckBox1.Checked = False Then Exit Sub
        GazouKakudai = TrackBar1.Value / 10
        CheckBox1.Text = "拡大ON：×" & GazouKakudai
        s_stonehyoji()
    End Sub

    Private Sub ListView1_ColumnWidthChanging(sender As Object, e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ListView1.ColumnWidthChanging
        ' Restoring the current width and cancelling keeps every ListView1 column at the width set
        ' in Form1_Load.
        e.NewWidth = ListView1.Columns.Item(e.ColumnIndex).Width
        e.Cancel = True
    End Sub

    Private Sub ListView1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Dim mystr As String = ""
        ' The selected indices are joined with commas. With a single selection such as row 3,
        ' mystr is just "3", which the lines below parse as the row index.
        For i As Integer = 0 To ListView1.SelectedItems.Count - 1
            If mystr <> "" Then mystr = mystr & ","
            mystr = mystr & ListView1.SelectedIndices(i).ToString
        Next
        ' SelectedIndexChanged also fires when the selection is cleared. In that case mystr is
        ' empty and nothing changes.
        If mystr = "" Then Exit Sub

        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items(i).BackColor = Color.White
        Next

        Label1.Text = ListView1.Items(Short.Parse(mystr)).SubItems.Item(1).Text
        ListView1.Items(Short.Parse(mystr)).BackColor = Color.Aqua
        ' The ID column, filled from field 3 of stonecolor.txt, becomes the current stone colour
        ' and is used to redraw the sample.
        mystoneColor = Short.Parse(ListView1.Items(Short.Parse(mystr)).SubItems.Item(2).Text)
        s_stoneSample(stoneSize, mystoneColor)
        Beep()
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If startUpFlug = False Then Exit Sub
        s_Ch2Buttan()
        s_stonehyoji()
    End Sub

    Private Sub s_Ch2Buttan()
        If CheckBox2.Checked = True Then
            CheckBox2.Text = "自動仮円"
            CheckBox2.BackColor = Color.LightBlue
        Else
            CheckBox2.Text = "常時仮円"
            CheckBox2.BackColor = Color.Gold
        End If
    End Sub

    Private Sub TrackBar2_Scroll(sender As System.Object, e As System.EventArgs) Handles TrackBar2.Scroll
        If startUpFlug = False Then Exit Sub
        s_stonehyoji()
    End Sub


    ''' <summary>
    ''' Creates the stone subfolder under mPath if needed. Both save routines write into or default
    ''' to it, and StreamWriter does not create folders.
    ''' </summary>
    Sub s_DriveKakuninn()
        Try
            Dim myFilderName As String
            myFilderName = mPath & "\stone"
            If Directory.Exists(myFilderName) = False Then
                Directory.CreateDirectory(myFilderName)
                MessageBox.Show("デ－タ保存用ホルダ＜\Stone>を作成しました")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Quick save to mPath\stone\openfilename, where openfilename is a bare file name. The user
    ''' confirms either an overwrite or a new file before anything is written.
    ''' </summary>
    Private Sub s_datahozon()
        Try
            Dim myfile As Boolean
            myfile = File.Exists(mPath & "\stone\" & openfilename)
            If myfile = True Then
                Dim myans As DialogResult
                myans = MessageBox.Show("上書きしますか？" & vbCrLf & "ﾌｧｲﾙ名称:" & openfilename, "保存", _
                MessageBoxButtons.OKCancel)

                If myans = DialogResult.Cancel Then Exit Sub
            ElseIf myfile = False Then
                Dim myans As DialogResult
                myans = MessageBox.Show("保存しますか？" & vbCrLf & "ﾌｧｲﾙ名称:" & openfilename, "保存", MessageBoxButtons.OKCancel)
                If myans = DialogResult.Cancel Then Exit Sub
            End If
            Dim objSw As StreamWriter = Nothing
            Dim myString As String = ""
            objSw = New StreamWriter(mPath & "\stone\" & openfilename, False, System.Text.Encoding.GetEncoding("shift_jis"))
            ' The first header line holds the canvas width and height, the stone type, the fill
            ' mode and both offsets, ending with the BVSD2 tag. The offsets are written multiplied
            ' by dodHenkann, the same factor s_encalc divides by.
            myString = pictureBwidth & "," & pictureBhight & "," & setStoneType & "," & stoneTumi & "," & offsetX * dodHenkann & "/" & offsetY * dodHenkann & ",BVSD2" & vbCrLf
            myString = myString & backrgbR & "," & backrgbG & "," & backrgbB & "," & tumisuuTate & "," & tumisuuYoko & "," & freeFlug & vbCrLf
            ' Only sinDatas columns whose field 5 equals 1 are written, and the loop starts at 1
            ' to skip the placeholder column.
            For i As Short = 1 To sinDatas.GetUpperBound(1)
                If sinDatas(5, i) = 1 Then
                    myString = myString & sinDatas(0, i) & "," & sinDatas(1, i) & "," & sinDatas(2, i) & "," & sinDatas(3, i) & "," & sinDatas(4, i) & "," & sinDatas(5, i) & vbCrLf
                End If
            Next
            ' Each ZU line writes ZuColorDB fields in the order 0, 1, 6, 2, 3, 4, 5. Field 6 is
            ' joined to field 1 with a slash, not a comma.
            For i As Integer = 1 To ZuColorDB.GetUpperBound(1)
                myString = myString & "ZU/" & ZuColorDB(0, i) & "," & ZuColorDB(1, i) & "/" & ZuColorDB(6, i) & "," & ZuColorDB(2, i) & "," & ZuColorDB(3, i) & "," _
                    & ZuColorDB(4, i) & "," & ZuColorDB(5, i) & vbCrLf
            Next
            ' The whole file is built in memory and written in one call. dataSaveFlug is cleared
            ' only after that write succeeds.
            objSw.Write(myString)
            If objSw IsNot Nothing Then
                objSw.Close()
                objSw.Dispose()
            End If
            myString = ""
            dataSaveFlug = False
            Me.Text = openfilename & " - Special Blink designer"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        s_DriveKakuninn()

        ' When no file name has been chosen yet, saving falls through to the Save As dialog.
        If openfilename = "" Then
            s_sinkidatahozon()
        Else
            s_datahozon()
        End If

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        s_DriveKakuninn()
        s_sinkidatahozon()
    End Sub

    ''' <summary>
    ''' Save As: the dialog returns a full path, and the file is written there in the same format as
    ''' s_datahozon.
    ''' </summary>
    Private Sub s_sinkidatahozon()
        Try
            SaveFileDialog1.InitialDirectory = mPath & "\stone\"
            SaveFileDialog1.Filter = "テキスト形式(*.txt)|*.txt"
            SaveFileDialog1.FileName = ""
            'ダイアログを表示する
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                openfilename = SaveFileDialog1.FileName
            Else
                Exit Sub
            End If
            Dim objSw As StreamWriter = Nothing
            Dim myString As String = ""
            objSw = New StreamWriter(openfilename, False, System.Text.Encoding.GetEncoding("shift_jis"))
            myString = pictureBwidth & "," & pictureBhight & "," & setStoneType & "," & stoneTumi & "," & offsetX * dodHenkann & "/" & offsetY * dodHenkann & ",BVSD2" & vbCrLf
            myString = myString & backrgbR & "," & backrgbG & "," & backrgbB & "," & tumisuuTate & "," & tumisuuYoko & "," & freeFlug & vbCrLf
            For i As Short = 1 To sinDatas.GetUpperBound(1)
                If sinDatas(5, i) = 1 Then
                    myString = myString & sinDatas(0, i) & "," & sinDatas(1, i) & "," & sinDatas(2, i) & "," & sinDatas(3, i) & "," & sinDatas(4, i) & "," & sinDatas(5, i) & vbCrLf
                End If
            Next
            For i As Integer = 1 To ZuColorDB.GetUpperBound(1)
                myString = myString & "ZU/" & ZuColorDB(0, i) & "," & ZuColorDB(1, i) & "/" & ZuColorDB(6, i) & "," & ZuColorDB(2, i) & "," & ZuColorDB(3, i) & "," _
                    & ZuColorDB(4, i) & "," & ZuColorDB(5, i) & vbCrLf
            Next
            objSw.Write(myString)

            If objSw IsNot Nothing Then
                objSw.Close()
                objSw.Dispose()
            End If

            myString = ""
            dataSaveFlug = False
            ' Dir reduces the full path to just the file name. Later quick saves combine this name
            ' with the stone folder under mPath.
            openfilename = Dir(openfilename)
            Me.Text = openfilename & " - Special Blink designer"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        ' Here the discard prompt uses Yes/No, where No aborts, unlike the OK/Cancel prompts
        ' elsewhere. Form4 is then shown modally as an owned dialog.
        If dataSaveFlug = True Then
            Dim answer As DialogResult = _
            MessageBox.Show("ファイルを開く。作成中のデータは破棄されますがよろしいですか？", "注意", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation)

            If answer = DialogResult.No Then
                Exit Sub
            End If
        End If
        Dim f As New Form4
        f.Owner = Me
        f.ShowDialog()
    End Sub


End Class
