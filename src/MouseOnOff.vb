''' <summary>
''' Global low-level mouse hook: while the mouse is enabled every mouse event restarts the countdown;
''' while it is disabled events are swallowed, and the mouse sequence (L, R, M: left, right, middle
''' button) or a left click on the dog's nose is the unlock signal.
''' </summary>
Public Class MouseOnOff
    Private Const WH_MOUSE_LL As Integer = 14
    Private Const WM_LBUTTONDOWN As Integer = &H201
    Private Const WM_RBUTTONDOWN As Integer = &H204
    Private Const WM_MBUTTONDOWN As Integer = &H207

    Private HookHandle As IntPtr = IntPtr.Zero
    Private HookProcedure As HookProc
    Private Sequence As String = ""
    Private Clicked As String = ""

    Public Sub SetMouseHook()
        HookProcedure = AddressOf MouseProc
        HookHandle = SetHook(WH_MOUSE_LL, HookProcedure)
    End Sub

    Public Sub ReleaseMouseHook()
        If HookHandle <> IntPtr.Zero Then UnhookWindowsHookEx(HookHandle)
        HookHandle = IntPtr.Zero
    End Sub

    Public Sub SetMouseSequence(Text As String)
        Sequence = Text
        Clicked = ""
    End Sub

    ' lParam points to a MSLLHOOKSTRUCT, whose first member is the point in screen coordinates.
    Private Function MouseProc(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
        If nCode >= 0 Then
            If MouseEnabled Then
                DisableCounter = 0
                Clicked = ""
            Else
                Dim Button As String = ""
                Select Case wParam.ToInt32
                    Case WM_LBUTTONDOWN : Button = "L"
                    Case WM_RBUTTONDOWN : Button = "R"
                    Case WM_MBUTTONDOWN : Button = "M"
                End Select
                If Button <> "" Then
                    Clicked = Right(Clicked & Button, Len(Sequence))
                    If Sequence <> "" And Clicked = Sequence Then DisableCounter = -1
                    If Button = "L" And NoseArea.Contains(Marshal.ReadInt32(lParam), Marshal.ReadInt32(lParam, 4)) Then DisableCounter = -1
                End If
                Return New IntPtr(1)
            End If
        End If
        Return CallNextHookEx(HookHandle, nCode, wParam, lParam)
    End Function
End Class
