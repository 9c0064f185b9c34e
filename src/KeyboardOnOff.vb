''' <summary>
''' Global low-level keyboard hook: while the keyboard is enabled every key restarts the countdown;
''' while it is disabled keys are swallowed, and the password typed in order is the unlock signal.
''' </summary>
Public Class KeyboardOnOff
    Private Const WH_KEYBOARD_LL As Integer = 13
    Private Const WM_KEYDOWN As Integer = &H100
    Private Const WM_SYSKEYDOWN As Integer = &H104

    Private HookHandle As IntPtr = IntPtr.Zero
    Private HookProcedure As HookProc
    Private Password As String = ""
    Private Typed As String = ""

    Public Sub SetKeyboardHook()
        HookProcedure = AddressOf KeyboardProc
        HookHandle = SetHook(WH_KEYBOARD_LL, HookProcedure)
    End Sub

    Public Sub ReleaseKeyboardHook()
        If HookHandle <> IntPtr.Zero Then UnhookWindowsHookEx(HookHandle)
        HookHandle = IntPtr.Zero
    End Sub

    Public Sub SetPassword(Text As String)
        Password = Text
        Typed = ""
    End Sub

    ' lParam points to a KBDLLHOOKSTRUCT, whose first member is the virtual-key code.
    Private Function KeyboardProc(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
        If nCode >= 0 Then
            If KeyboardEnabled Then
                DisableCounter = 0
                Typed = ""
            Else
                If wParam.ToInt32 = WM_KEYDOWN Or wParam.ToInt32 = WM_SYSKEYDOWN Then
                    ' Letters and digits, as in the upper-case txt_Password.
                    Dim Key As String = ChrW(Marshal.ReadInt32(lParam))
                    If Key Like "[A-Z0-9]" Then Typed = Right(Typed & Key, Len(Password))
                    If Password <> "" And Typed = Password Then DisableCounter = -1
                End If
                Return New IntPtr(1)
            End If
        End If
        Return CallNextHookEx(HookHandle, nCode, wParam, lParam)
    End Function
End Class
