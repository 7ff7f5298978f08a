' Lists the design files kept in the stone folder under Form1.mPath and lets the user load,
' delete, import or export them. Each list row holds the bare file name, with the full path in
' sub-item 1, and every button reads that path back through the selected index. Loading parses a
' comma-separated Shift JIS text file whose first line must carry the BVSD2 tag in field 5. It
' writes the header, the background and grid settings and the data rows into Form1's shared fields
' and arrays, then has Form1 redraw and closes this dialog. Import and export check only that tag
' and copy the whole file.
Option Explicit On

Imports System.IO
Imports System.Text

Public Class Form4
    ''' <summary>
    ''' Runs Form1.s_DriveKakuninn before the folder is read. Dir on a full path returns just its
    ''' file name, and createcoll tracks the index of the item just added so its path can be
    ''' attached as sub-item 1.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListView1.Items.Clear()
        ListView1.Columns.Add("ファイル名", 160)
        ListView1.Columns.Add("パス付ファイル名", 60)
        Call Form1.s_DriveKakuninn()
        Dim file As String
        Dim createcoll As Integer = 0
        For Each file In Directory.GetFiles(Form1.mPath & "\stone")
            ListView1.Items.Add(Dir(file))
            ListView1.Items(createcoll).SubItems.Add(file)
            createcoll = createcoll + 1
        Next
    End Sub

    ''' <summary>
    ''' s_Fileopen runs first so that Form1.s_ZenStoneSample works on the newly loaded data.
    ''' s_ZenStoneSample is still called when the load is refused or fails.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call s_Fileopen()
        Call Form1.s_ZenStoneSample()

    End Sub
    Public Sub s_Fileopen()
        Dim sr As StreamReader = Nothing
        Try
            Dim fileindex As String = ""

            ' The selected indices are joined with commas. With one selection the result is just
            ' that index, and with none the empty string stops the load.
            For k As Integer = 0 To ListView1.SelectedItems.Count - 1
                If fileindex <> "" Then
                    fileindex = fileindex + ","
                End If
                fileindex = fileindex & ListView1.SelectedIndices(k).ToString
            Next
            If fileindex = "" Then
                MessageBox.Show("ファイルを選択してからボタンを押してください")
                Exit Sub
            End If

            ' If more than one item is selected, the text holds a comma, Short.Parse throws, and
            ' the Catch below shows its message.
            Dim openfselection As String = ListView1.Items(Short.Parse(fileindex)).SubItems(1).Text

            Dim i As Integer = 0
            Dim ZuIndex As Integer = 0
            sr = New StreamReader(openfselection, Encoding.GetEncoding("shift_jis"))

            Do While Not sr.EndOfStream
                Dim datab As String = sr.ReadLine()
                Dim point() As String = datab.Split(",")
                With Form1
                    If i = 0 Then
                        ' A header with fewer than six fields throws at point(5) and also ends in
                        ' the Catch.
                        If Not point(5) = "BVSD2" Then
                            MessageBox.Show("適合してないファイルです。")
                            ' Jumping to skipLoad skips the display calls, but the reader is still
                            ' closed and this dialog still closes. The design on the board is
                            ' kept, because the arrays are reset only below.
                            GoTo skipLoad
                        End If
                        ' Starting from one empty column means the ReDim Preserve calls below
                        ' rebuild the arrays for the new file only.
                        Form1.sinDatas = New Single(5, 0) {}
                        Form1.dataSaveFlug = False
                        Form1.ZuColorDB = New String(6, 0) {}
                        .pictureBwidth = point(0)
                        .pictureBhight = point(1)
                        .stoneType = point(2)
                        .setStoneType = point(2)
                        Form9.ComboBox1.Text = point(2)
                        ' This call runs before .stoneMM is read below, so the spacing follows any
                        ' change it makes to the stone size.
                        Call Form3.s_stoneSizeset(.stoneType)

                        .stoneTumi = point(3)
                        ' In the two staggered layouts, one spacing is the row pitch of touching
                        ' circles, stoneMM times √3/2. With stoneMM = 2 that gives about 1.732,
                        ' while the other spacing stays 2.
                        If .stoneTumi = "整列埋め" Then
                            .kobetuHeigh = .stoneMM
                            .kobetuWidth = .stoneMM
                        End If
                        If .stoneTumi = "並行埋め（横）" Then
                            .kobetuHeigh = .stoneMM * Math.Sqrt(3) / 2
                            .kobetuWidth = .stoneMM
                        End If
                        If .stoneTumi = "並行埋め（縦）" Then
                            .kobetuHeigh = .stoneMM
                            .kobetuWidth = .stoneMM * Math.Sqrt(3) / 2
                        End If
                        ' Field 4 holds the offset as "x/y". The labels show the raw numbers,
                        ' while offsetX and offsetY store them divided by Form1.dodHenkann. Any
                        ' value without a slash sets both to zero.
                        Dim tstOffset As Boolean = point(4).Contains("/")
                        If tstOffset = True Then
                            Dim tstpoint() As String = point(4).Split("/")
                            .offsetX = Convert.ToSingle(tstpoint(0)) / Form1.dodHenkann
                            .offsetY = Convert.ToSingle(tstpoint(1)) / Form1.dodHenkann
                            .Label20.Text = tstpoint(0)
                            .Label21.Text = tstpoint(1)
                        Else
                            .offsetX = 0
                            .offsetY = 0
                            .Label20.Text = 0
                            .Label21.Text = 0
                        End If
                    End If
                    If i = 1 Then
                        ' Convert.ToInt32 throws on a non-numeric field. The load then goes to the
                        ' Catch after the header values have already been written to Form1.
                        .backrgbR = Convert.ToInt32(point(0))
                        .backrgbG = Convert.ToInt32(point(1))
                        .backrgbB = Convert.ToInt32(point(2))
                        .tumisuuTate = Convert.ToInt32(point(3))
                        .tumisuuYoko = Convert.ToInt32(point(4))
                        .freeFlug = point(5)
                        ' A value of "99" in field 5 switches Form1 to free placement: Form9 is
                        ' shown, enModoshisuu is set to 0 and enModoshiData is cleared. Any other
                        ' value closes Form9.
                        If point(5) = "99" Then
                            .Button15.Text = "自由配置"
                            .Button15.BackColor = Color.Magenta
                            Form9.Show()
                            Form1.enModoshisuu = 0
                            Form1.enModoshiData = Nothing
                            .Label6.Text = "***"
                        Else
                            .Button15.Text = "開始"
                            .Button15.BackColor = Color.Cornsilk
                            Form9.Close()
                        End If
                    End If
                    If i > 1 Then
                        ' ZU entries go into ZuColorDB. The second part of point(0), "ZU/x", fills
                        ' row 0, and point(1), in the form "a/b", is split into rows 1 and 6.
                        Dim zuValue As Boolean = point(0).Contains("ZU/")
                        If zuValue = True Then
                            ' ZuIndex is raised before its first use, so the first ZU entry goes in
                            ' column 1 and column 0 stays empty.
                            ZuIndex = ZuIndex + 1
                            ReDim Preserve .ZuColorDB(6, ZuIndex)
                            Dim nnpoint() As String = point(0).Split("/")

                            .ZuColorDB(0, ZuIndex) = nnpoint(1)
                            Dim tsspoint() As String = point(1).Split("/")
                            .ZuColorDB(1, ZuIndex) = tsspoint(0)
                            .ZuColorDB(6, ZuIndex) = tsspoint(1)
                            .ZuColorDB(2, ZuIndex) = point(2)
                            .ZuColorDB(3, ZuIndex) = point(3)
                            .ZuColorDB(4, ZuIndex) = point(4)
                            .ZuColorDB(5, ZuIndex) = point(5)

                        Else
                            ReDim Preserve .sinDatas(5, i - 1 - ZuIndex)
                            .sinDatas(0, i - 1 - ZuIndex) = point(0)
                            .sinDatas(1, i - 1 - ZuIndex) = point(1)
                            .sinDatas(2, i - 1 - ZuIndex) = point(2)
                            .sinDatas(3, i - 1 - ZuIndex) = point(3)
                            .sinDatas(4, i - 1 - ZuIndex) = point(4)
                            .sinDatas(5, i - 1 - ZuIndex) = point(5)
                        End If
                    End If
                End With
                i = i + 1
            Loop
            ' This point is reached only when every line has parsed. Both openfilename and the
            ' window title use the bare file name.
            Form1.openfilename = Dir(openfselection)
            Form1.Text = Dir(openfselection) & " - Blink designer"

            ' The three Form1 display calls run only after all arrays are filled.
            Call Form1.s_mainhyoji()
            Call Form1.s_Yomikomitourok()
            Call Form1.s_stonehyoji()
skipLoad:
            If Not sr Is Nothing Then
                sr.Close()
                sr.Dispose()
            End If


            ' The dialog closes both after a load and after a refused header. It stays open only
            ' when an exception is caught.
            Me.Close()
        Catch ex As Exception
            If Not sr Is Nothing Then sr.Close()
            MessageBox.Show(ex.Message & "・適用不可のファイルを開いています")
        End Try
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The colour shows whether deletion is armed, because Button2 deletes only while this box
        ' is checked.
        If CheckBox1.Checked = True Then
            CheckBox1.BackColor = Color.HotPink
        Else
            CheckBox1.BackColor = Color.Silver
        End If
    End Sub

    ''' <summary>
    ''' Once CheckBox1 is checked, this deletes the selected file from disk with no further prompt.
    ''' It then rebuilds the list from the folder so the indices match the files again. With nothing
    ''' selected it returns silently.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '選択したコレクション削除
        Try
            If CheckBox1.Checked = True Then
                Dim fileindex As String = ""

                For i As Integer = 0 To ListView1.SelectedItems.Count - 1
                    If fileindex <> "" Then
                        fileindex = fileindex + ","
                    End If
                    fileindex = fileindex & ListView1.SelectedIndices(i).ToString
                Next
                If fileindex = "" Then
                    Exit Sub
                End If


                File.Delete(ListView1.Items(Short.Parse(fileindex)).SubItems(1).Text)

                ListView1.Items.Clear()
                Dim createindex = 0
                For Each file As String In Directory.GetFiles(Form1.mPath & "\stone")
                    ListView1.Items.Add(Dir(file))
                    ListView1.Items(createindex).SubItems.Add(file)
                    createindex = createindex + 1
                Next
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads only the first line of the chosen file to check for the BVSD2 tag in field 5. It then
    ''' copies the file under the same name into the stone folder, asking first when that name
    ''' already exists.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim sr As StreamReader = Nothing
        Try
            OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop '指定
            OpenFileDialog1.Filter = "テキストファイル(*.txt)|*.txt"
            OpenFileDialog1.Multiselect = False
            OpenFileDialog1.FileName = ""
            Dim dlgre As DialogResult = OpenFileDialog1.ShowDialog()

            Dim filetypename As String = ""
            If dlgre = Windows.Forms.DialogResult.OK Then
                Dim filematu As String = OpenFileDialog1.FileName
                sr = New StreamReader(filematu, Encoding.GetEncoding("shift_jis"))
                Dim sk As String = sr.ReadLine()
                Dim point() As String = sk.Split(",")
                ' An empty file makes sk Nothing, so Split throws, and a short line fails at
                ' point(5). Both cases go to the Catch.
                filetypename = point(5)

                ' The reader is closed before the tag check, so the early Exit Sub below leaves no
                ' file open.
                If Not sr Is Nothing Then
                    sr.Close()
                    sr.Dispose()
                End If
                If Not filetypename = "BVSD2" Then
                    MessageBox.Show("ファイルが適合してません。ファイルを再確認してください。")
                    Exit Sub
                End If
                Dim resultExport As Boolean = System.IO.File.Exists(Form1.mPath & "\stone\" & OpenFileDialog1.SafeFileName)
                'ファイルが存在していると"True"が返される 
                If resultExport = True Then
                    dlgre = MessageBox.Show("同じファイル名があります。ファイルが書き換えられますがよろしいですか？", "注意", MessageBoxButtons.OKCancel)
                    If dlgre = System.Windows.Forms.DialogResult.Cancel Then
                        Exit Sub
                    End If
                End If
                ' The final True lets the copy replace a file of the same name, which the user has
                ' just agreed to overwrite.
                My.Computer.FileSystem.CopyFile(OpenFileDialog1.FileName, Form1.mPath & "\stone\" & OpenFileDialog1.SafeFileName, True)
                MessageBox.Show("ファイルをインポートしました。" & vbCrLf & Form1.mPath & "\stone\" & OpenFileDialog1.SafeFileName)

            End If
            ' The list is rebuilt even when the open dialog was cancelled, and again holds
            ' sub-item 1 as the full path.
            ListView1.Items.Clear()
            Dim createindexb = 0
            For Each fileb As String In Directory.GetFiles(Form1.mPath & "\stone\")
                ListView1.Items.Add(Dir(fileb))
                ListView1.Items(createindexb).SubItems.Add(fileb)
                createindexb = createindexb + 1
            Next

        Catch ex As Exception
            If Not sr Is Nothing Then sr.Close()
            MessageBox.Show(ex.Message & "ファイルが適合してません。ファイルを確認ください。")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same single-selection rule as loading. The save dialog suggests the listed file
    ''' name, and the stored file is copied only if its first line carries the BVSD2 tag.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim fileindex As String = ""
        For i As Integer = 0 To ListView1.SelectedItems.Count - 1
            If fileindex <> "" Then
                fileindex = fileindex + ","
            End If
            fileindex = fileindex & ListView1.SelectedIndices(i).ToString
        Next
        If fileindex = "" Then
            MessageBox.Show("リスト表のファイルを選択してからボタンを押してください")
            Exit Sub
        End If

        Dim sr As StreamReader = Nothing
        Try
            SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop '指定
            SaveFileDialog1.Filter = "テキストファイル(*.txt)|*.txt"
            SaveFileDialog1.FileName = ListView1.Items(Short.Parse(fileindex)).SubItems(0).Text
            Dim dlgre As DialogResult = SaveFileDialog1.ShowDialog()

            Dim filetypename As String = ""
            If dlgre = Windows.Forms.DialogResult.OK Then
                ' The tag is read from the stored copy in the stone folder, not from the chosen
                ' save path.
                sr = New StreamReader(ListView1.Items(Short.Parse(fileindex)).SubItems(1).Text, Encoding.GetEncoding("shift_jis"))
                Dim sk As String = sr.ReadLine()
                Dim point() As String = sk.Split(",")
                filetypename = point(5)


                If Not sr Is Nothing Then
                    sr.Close()
                    sr.Dispose()
                End If
                If Not filetypename = "BVSD2" Then
                    MessageBox.Show("ファイルが適合してません。ファイルを再確認してください。")
                    Exit Sub
                End If


                ' Copies the whole stored file to the chosen path with overwrite on.
                My.Computer.FileSystem.CopyFile(ListView1.Items(Short.Parse(fileindex)).SubItems(1).Text, SaveFileDialog1.FileName, True)
                MessageBox.Show("ファイルをエクスポートしました。" & vbCrLf & SaveFileDialog1.FileName)

            End If
        Catch ex As Exception
            If Not sr Is Nothing Then sr.Close()
            MessageBox.Show(ex.Message & "ファイルが適合してません。ファイルを確認ください。")
        End Try
    End Sub

    ''' <summary>
    ''' Closes the dialog without loading anything.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub
End Class
