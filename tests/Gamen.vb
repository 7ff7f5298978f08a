Imports System.Reflection
Imports System.Threading
Imports Special_Blink_desiner

''' <summary>
''' Runs each test on its own UI thread (so it gets its own default form instances, as the
''' program's My.Forms gives them) in a fresh data folder, and answers every modal dialog that
''' comes up: with the next queued answer, or by closing it. The texts of the message boxes
''' closed so far are kept in Mieta.
''' </summary>
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module Gamen

    Public Kotae As New Queue(Of Action(Of Form))
    Public Mieta As New List(Of String)

    Public Sub RunUI(body As Action)
        Dim err As Exception = Nothing
        Dim t As New Thread(
            Sub()
                Dim dir As String = Path.Combine(Path.GetTempPath(), "sbd_" & Guid.NewGuid().ToString("N"))
                Directory.CreateDirectory(dir)
                Directory.SetCurrentDirectory(dir)
                Kotae.Clear()
                Mieta.Clear()
                Dim timer As New Windows.Forms.Timer With {.Interval = 50}
                AddHandler timer.Tick, AddressOf s_Kotaeru
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    err = ex
                Finally
                    timer.Stop()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        f.Dispose()
                    Next
                End Try
            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If err IsNot Nothing Then Throw New Exception(err.ToString())
    End Sub

    Private Sub s_Kotaeru(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible Then
                Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If msg IsNot Nothing Then Mieta.Add(msg.GetValue(f))
                If Kotae.Count > 0 Then
                    Kotae.Dequeue()(f)
                Else
                    f.DialogResult = DialogResult.Cancel
                End If
            End If
        Next
    End Sub

    ''' <summary>Answers the next dialog with r.</summary>
    Public Sub Ans(r As DialogResult)
        Kotae.Enqueue(Sub(f) f.DialogResult = r)
    End Sub

    ''' <summary>The running main window, after its Load (member-ID prompt and message closed).</summary>
    Public Function Hajime() As Form1
        Dim f1 As Form1 = Special_Blink_desiner.My.MyProject.Forms.Form1
        ' The real pointer stays off the window, so only the test's own mouse events reach the board.
        Cursor.Position = New Point(0, 0)
        f1.Show()
        Application.DoEvents()
        Return f1
    End Function

    Friend Function Forms() As Special_Blink_desiner.My.MyProject.MyForms
        Return Special_Blink_desiner.My.MyProject.Forms
    End Function

    ''' <summary>Raises a control's mouse events as a real pointer would, through its protected On... methods.</summary>
    Public Sub Mouse(c As Control, kind As String, x As Single, y As Single, Optional button As MouseButtons = MouseButtons.Left)
        c.GetType().GetMethod("On" & kind, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {New MouseEventArgs(button, 1, x, y, 0)})
    End Sub

    ''' <summary>Moves the pointer to (x, y) on the board and clicks there.</summary>
    Public Sub Kurikku(f1 As Form1, x As Single, y As Single)
        Mouse(f1.PictureBox1, "MouseMove", x, y)
        Mouse(f1.PictureBox1, "MouseDown", x, y)
        Mouse(f1.PictureBox1, "MouseUp", x, y)
    End Sub

    Public Sub Matsu(ms As Integer)
        Dim owari As Date = Now.AddMilliseconds(ms)
        While Now < owari
            Application.DoEvents()
            Thread.Sleep(5)
        End While
    End Sub
End Module
