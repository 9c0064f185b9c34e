<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Helpers
    Private Marshaler As Control

    ''' <summary>
    ''' Runs Body on one thread that pumps messages for the whole run, as the program's UI thread does.
    ''' </summary>
    Sub OnUi(Body As Action)
        If Marshaler Is Nothing Then
            Dim Ready As New Threading.ManualResetEvent(False)
            Dim UiThread As New Threading.Thread(Sub()
                                                     Marshaler = New Control()
                                                     Marshaler.CreateControl()
                                                     Ready.Set()
                                                     Application.Run()
                                                 End Sub)
            UiThread.IsBackground = True
            UiThread.SetApartmentState(Threading.ApartmentState.STA)
            UiThread.Start()
            Ready.WaitOne()
        End If
        Marshaler.Invoke(Body)
    End Sub

    ''' <summary>
    ''' Form1 as the program uses it: My.Forms' default instance; a new one is loaded as at a new start.
    ''' </summary>
    Function Loaded() As Form1
        Loaded = Global.FennoVan.My.MyProject.Forms.Form1
        If Not Loaded.IsHandleCreated Then
            EventsAreEnabled = False
            Loaded.Show()
        End If
    End Function

    Function LockScreen() As Form2
        Return Global.FennoVan.My.MyProject.Forms.Form2
    End Function

    Function Member(Target As Object, Name As String) As Object
        Dim Flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim Field = Target.GetType().GetField(Name, Flags)
        If Field IsNot Nothing Then Return Field.GetValue(Target)
        Return Target.GetType().GetProperty(Name, Flags).GetValue(Target)
    End Function

    Function CallPrivate(Target As Object, Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, Args)
    End Function

    Function HookHandle(F As Form1, OnOff As String) As IntPtr
        Return Member(Member(F, OnOff), "HookHandle")
    End Function

    Sub Tick(F As Form1)
        CallPrivate(F, "Timer1_Tick", F.Timer1, EventArgs.Empty)
    End Sub

    Sub ExitApp(F As Form1)
        CallPrivate(F, "OnExit", Nothing, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Calls a hook procedure as Windows does: lParam points to its struct, which starts with X and Y
    ''' (MSLLHOOKSTRUCT's point) or the virtual-key code (KBDLLHOOKSTRUCT). Returns what the hook returns.
    ''' </summary>
    Function Hook(F As Form1, Mouse As Boolean, Message As Integer, X As Integer, Optional Y As Integer = 0) As IntPtr
        Dim LParam As IntPtr = Marshal.AllocHGlobal(24)
        Marshal.WriteInt32(LParam, X)
        Marshal.WriteInt32(LParam, 4, Y)
        If Mouse Then
            Hook = CallPrivate(Member(F, "Mouse_OnOff"), "MouseProc", 0, New IntPtr(Message), LParam)
        Else
            Hook = CallPrivate(Member(F, "Keyboard_OnOff"), "KeyboardProc", 0, New IntPtr(Message), LParam)
        End If
        Marshal.FreeHGlobal(LParam)
    End Function

    Sub Keys(F As Form1, Text As String)
        For Each C As Char In Text
            Hook(F, False, &H100, AscW(C))
        Next
    End Sub

    ' L, R, M: WM_LBUTTONDOWN, WM_RBUTTONDOWN, WM_MBUTTONDOWN at one point.
    Sub Clicks(F As Form1, Buttons As String, Optional At As Point = Nothing)
        For Each B As Char In Buttons
            Hook(F, True, Choose(InStr("LRM", B), &H201, &H204, &H207), At.X, At.Y)
        Next
    End Sub
End Module
