Module Globals

#Region "Shared state"
    ' Set and read by Form1 and by the hook procedures, which may run on another thread than the UI's.
    Public KeyboardEnabled As Boolean = True
    Public MouseEnabled As Boolean = True
    ' Seconds without input; a negative value is Form1's unlock signal.
    Public DisableCounter As Single = 0
    Public EventsAreEnabled As Boolean = False
    ' The dog's nose in screen coordinates, published by Form2; empty when a click on it does not unlock.
    Public NoseArea As Rectangle = Rectangle.Empty
#End Region

#Region "user32"
    Public Delegate Function HookProc(nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr

    Private Declare Function SetWindowsHookEx Lib "user32" (idHook As Integer, lpfn As HookProc, hMod As IntPtr, dwThreadId As Integer) As IntPtr
    Public Declare Function CallNextHookEx Lib "user32" (hhk As IntPtr, nCode As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
    Public Declare Function UnhookWindowsHookEx Lib "user32" (hhk As IntPtr) As Boolean

    ''' <summary>
    ''' Sets a global low-level hook; the caller keeps Proc alive while hooked.
    ''' </summary>
    Public Function SetHook(idHook As Integer, Proc As HookProc) As IntPtr
        Return SetWindowsHookEx(idHook, Proc, Marshal.GetHINSTANCE(Proc.Method.Module), 0)
    End Function
#End Region

#Region "Window"
    Public Function AppTitleAndVersion(Text As String) As String
        Dim Info As New ApplicationServices.AssemblyInfo(Reflection.Assembly.GetExecutingAssembly())
        AppTitleAndVersion = Info.Title & " " & Info.Version.ToString(3)
        If Text <> "" Then AppTitleAndVersion &= " - " & Text
    End Function

    ''' <summary>
    ''' Puts a form moved past the screen's working area back inside it.
    ''' </summary>
    Public Sub LimitFormPosition(F As Form)
        Dim Area As Rectangle = Screen.GetWorkingArea(F)
        Dim X As Integer = Math.Max(Area.Left, Math.Min(F.Left, Area.Right - F.Width))
        Dim Y As Integer = Math.Max(Area.Top, Math.Min(F.Top, Area.Bottom - F.Height))
        If X <> F.Left Or Y <> F.Top Then F.Location = New Point(X, Y)
    End Sub
#End Region

#Region "INI"
    Private ReadOnly IniFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FennoVan.ini")

    Public Sub Save_INI()
        With Form1
            IO.File.WriteAllLines(IniFile, {
                "Password=" & .txt_Password.Text,
                "MouseSequence=" & .txt_MouseSequence.Text,
                "CountTime=" & .txt_CountTime.Text,
                "EnableNose=" & .chk_EnableNose.Checked,
                "ShowPasswords=" & .chk_ShowPasswords.Checked,
                "CoverEntireScreen=" & .chk_CoverEntireScreen.Checked,
                "NoMessages=" & .chk_NoMessages.Checked,
                "Left=" & .RestoreBounds.Left,
                "Top=" & .RestoreBounds.Top})
        End With
    End Sub

    ''' <summary>
    ''' Without a settings file the designer's defaults stand.
    ''' </summary>
    Public Sub Load_INI()
        If Not IO.File.Exists(IniFile) Then Exit Sub
        Dim Values As New Dictionary(Of String, String)
        For Each Line As String In IO.File.ReadAllLines(IniFile)
            Dim Parts() As String = Line.Split({"="c}, 2)
            If Parts.Length = 2 Then Values(Parts(0)) = Parts(1)
        Next
        With Form1
            .txt_Password.Text = Values("Password")
            .txt_MouseSequence.Text = Values("MouseSequence")
            .txt_CountTime.Text = Values("CountTime")
            .chk_EnableNose.Checked = CBool(Values("EnableNose"))
            .chk_ShowPasswords.Checked = CBool(Values("ShowPasswords"))
            .chk_CoverEntireScreen.Checked = CBool(Values("CoverEntireScreen"))
            .chk_NoMessages.Checked = CBool(Values("NoMessages"))
            .Location = New Point(CInt(Values("Left")), CInt(Values("Top")))
        End With
    End Sub
#End Region

#Region "Startup folder"
    Public Function StartupLink(Name As String) As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & Name & ".lnk"
    End Function

    Public Sub CreateShortcutInStartUpFolder(Name As String)
        Dim Link As Object = CreateObject("WScript.Shell").CreateShortcut(StartupLink(Name))
        Link.TargetPath = Application.ExecutablePath
        Link.Save()
    End Sub

    Public Sub RemoveShortcutFromStartUpFolder(Name As String)
        IO.File.Delete(StartupLink(Name))
    End Sub
#End Region

End Module
