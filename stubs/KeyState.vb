' Stand-in for the Windows API function GetAsyncKeyState (user32.dll), which Mono lacks.
' It answers from the key messages the program's own message loop sees: a message filter
' notes WM_KEYDOWN / WM_KEYUP, and the answer is negative while the key is down.
Imports System.Collections.Generic
Imports System.Windows.Forms

Public Module KeyState

    Private Class KeyFilter
        Implements IMessageFilter

        Public ReadOnly Down As New HashSet(Of Integer)

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            Select Case m.Msg
                Case &H100, &H104 'WM_KEYDOWN, WM_SYSKEYDOWN
                    Down.Add(m.WParam.ToInt32() And &HFFFF)
                Case &H101, &H105 'WM_KEYUP, WM_SYSKEYUP
                    Down.Remove(m.WParam.ToInt32() And &HFFFF)
            End Select
            Return False
        End Function
    End Class

    Private ReadOnly filter As KeyFilter = f_Register()

    Private Function f_Register() As KeyFilter
        Dim f As New KeyFilter()
        Application.AddMessageFilter(f)
        Return f
    End Function

    Public Function GetAsyncKeyState(ByVal vKey As Keys) As Short
        Return If(filter.Down.Contains(CInt(vKey)), Short.MinValue, CShort(0))
    End Function

End Module
