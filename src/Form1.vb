''' <summary>
''' Runs a tray-resident input lock that, once it has counted for the configured number of seconds,
''' clears the KeyboardEnabled and MouseEnabled flags, shows Form2 and swaps the tray icon to the
''' locked one. Load reads saved settings, pushes them into the keyboard and mouse hook objects,
''' installs both hooks and starts a 100 ms timer. The timer advances DisableCounter and compares it
''' with DisableTime. A negative DisableCounter makes the next tick restore input. Text box edits
''' re-push settings at once. Closing saves settings and either hides to the tray or releases the
''' hooks.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        Text = AppTitleAndVersion("")

        ' Settings must be loaded before SetParams so the hooks receive the saved password,
        ' sequence and time rather than empty fields.
        Load_INI()

        Visible = False

        SetParams()

        ' Setting the checkbox here fires its CheckedChanged handler, which only acts once
        ' EventsAreEnabled is set further down, so reflecting the existing link does not create or
        ' delete the shortcut.
        TestIfStartupLinkExists()

        'Set Hook for Mouse/Keyboard
        Mouse_OnOff.SetMouseHook()
        Keyboard_OnOff.SetKeyboardHook()

        ShowInTaskbar = False
        InitTrayIcon()

        Refresh()
        Opacity = 1

        EventsAreEnabled = True

        ' Start timer for handling 'disable timeout'
        Timer1.Interval = 100
        Timer1.Start()

    End Sub
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Save_INI()

        ' Only a minimized form, the close that OnExit asks for, or a logoff or shutdown really
        ' closes: OnExit minimizes first, but under Mono WindowState reads back what the window
        ' manager last reported. The hooks are released only on this path; any other close just
        ' hides to the tray.
        If WindowState = FormWindowState.Minimized Or ExitRequested Or e.CloseReason = CloseReason.WindowsShutDown Then

            Form2.Close()
            sysTrayIcon.Dispose()

            'Release Hook for Mouse/Keyboard
            Mouse_OnOff.ReleaseMouseHook()
            Keyboard_OnOff.ReleaseKeyboardHook()
        Else
            ' Cancelling keeps the hooks installed and the timer running while the window is
            ' hidden.
            e.Cancel = True
            WindowState = FormWindowState.Minimized
            Me.Hide()
            If chk_NoMessages.Checked = False Then
                sysTrayIcon.ShowBalloonTip(6000, "The application is not closed,", "it has been moved to the tray area." & vbCr & "Right click the Icon to exit.", ToolTipIcon.Info)
            End If
        End If
    End Sub
    Private Sub Form_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        If EventsAreEnabled = False Then Exit Sub
        LimitFormPosition(Me)
    End Sub


    Private Sub btn_ClearIconCache_Click(sender As Object, e As EventArgs) Handles btn_ClearIconCache.Click
        Try
            Process.Start("ie4uinit.exe", "-show")
        Catch
            MsgBox("Can not find the file ""ie4uinit.exe""" & vbCrLf & "Maybe this command is working on Windows10 only.")
        End Try
    End Sub


    Private Sub btn_OpenStartupFolder_Click(sender As Object, e As EventArgs) Handles btn_OpenStartupFolder.Click
        Process.Start(System.Environment.GetFolderPath(Environment.SpecialFolder.Startup))
    End Sub


    Private Sub chk_StartAutomatically_CheckedChanged(sender As Object, e As EventArgs) Handles chk_StartAutomatically.CheckedChanged
        If EventsAreEnabled = False Then Exit Sub
        If chk_StartAutomatically.Checked = True Then
            ' create the link on Startup fold
            CreateShortcutInStartUpFolder("FennoVan")
        Else
            RemoveShortcutFromStartUpFolder("FennoVan")
        End If
    End Sub


    Private Sub TestIfStartupLinkExists()
        If System.IO.File.Exists(StartupLink("FennoVan")) Then
            chk_StartAutomatically.Checked = True
        Else
            chk_StartAutomatically.Checked = False
        End If
    End Sub


    Private Sub txt_CountTime_TextChanged(sender As Object, e As EventArgs) Handles txt_CountTime.TextChanged
        SetParams()
    End Sub


    Private Sub txt_Password_TextChanged(sender As Object, e As EventArgs) Handles txt_Password.TextChanged
        SetParams()
    End Sub
    Private Sub txt_MouseSequence_TextChanged(sender As Object, e As EventArgs) Handles txt_MouseSequence.TextChanged
        SetParams()
    End Sub


#Region "Params"
    Dim Mouse_OnOff As New MouseOnOff
    Dim Keyboard_OnOff As New KeyboardOnOff
    ''' <summary>
    ''' Seconds of counting before input is disabled; values under 5 turn the lock off in
    ''' Timer1_Tick.
    ''' </summary>
    Private DisableTime As Single = 60

    Private Sub SetParams()
        ' Val reads the leading number, so "30s" gives 30 and "abc" gives 0, which switches the
        ' lock off.
        DisableTime = Val(txt_CountTime.Text)
        Keyboard_OnOff.SetPassword(txt_Password.Text)
        Mouse_OnOff.SetMouseSequence(txt_MouseSequence.Text)
    End Sub
#End Region

#Region "TaskBar"
    Private WithEvents sysTrayIcon As NotifyIcon
    Private WithEvents sysTrayMenu As ContextMenuStrip
    ''' <summary>
    ''' Lets FormClosing tell an Exit menu request apart from a user closing the window.
    ''' </summary>
    Private ExitRequested As Boolean = False

    Private Sub InitTrayIcon()
        ' -------------- Popup Menu

        sysTrayMenu = New ContextMenuStrip
        With sysTrayMenu
            .Items.Add("Properties", Nothing, AddressOf OnProps)
            .Items.Add("Exit", Nothing, AddressOf OnExit)
        End With


        ' ------------- System Tray Icon

        sysTrayIcon = New NotifyIcon
        With sysTrayIcon
            .Text = "Pribevel WatchDog"
            .ContextMenuStrip = sysTrayMenu
            .Icon = My.Resources.Watchdog3
            .Visible = True
        End With
    End Sub
    Private Sub OnProps(sender As Object, e As EventArgs)
        Opacity = 0
        Me.Show()
        WindowState = FormWindowState.Normal
        Opacity = 1
        Focus()
    End Sub
    Private Sub OnExit(sender As Object, e As EventArgs)
        ExitRequested = True
        WindowState = FormWindowState.Minimized
        Me.Close()
    End Sub
    Private Sub sysTrayIcon_MouseDown(sender As Object, e As MouseEventArgs) Handles sysTrayIcon.MouseDown
        ' A left click locks immediately by jumping the counter to the limit, but only when some
        ' unlock method is configured.
        If e.Button = Windows.Forms.MouseButtons.Left And TestEnableMethods() Then
            DisableCounter = DisableTime
            DisableAll()
        End If
    End Sub

#End Region

#Region "Timer"

    ''' <summary>
    ''' True when a password, a mouse sequence or the nose option is set; without one, a lock could
    ''' not be undone this way.
    ''' </summary>
    Private Function TestEnableMethods() As Boolean
        TestEnableMethods = (txt_Password.Text <> "") Or
                            (txt_MouseSequence.Text <> "") Or
                            (chk_EnableNose.Checked = True)
    End Function



    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' A negative counter signals that input should be restored; it is reset to 0 so counting
        ' starts over.
        If DisableCounter < 0 Then
            DisableCounter = 0
            EnableAll()
        End If

        If DisableTime < 5 Or TestEnableMethods() = False Then
            If lbl_CountdownShow.Text <> "OFF" Then
                lbl_CountdownShow.Text = "OFF"
            End If
        Else

            ' Clamping keeps the counter at the limit while locked, so the label stays at 0
            ' instead of going negative.
            If DisableCounter >= DisableTime Then
                DisableCounter = DisableTime
                Call DisableAll()
            End If

            lbl_CountdownShow.Text = (DisableTime - DisableCounter).ToString("0")
            ' Each 100 ms tick adds 0.1, so the counter tracks seconds: with DisableTime 30 the
            ' lock engages after about 300 ticks.
            DisableCounter += 0.1
        End If

    End Sub

    ''' <summary>
    ''' Checks KeyboardEnabled so repeated calls do not reset the icon or hide Form2 again;
    ''' MouseEnabled is assumed to move with it.
    ''' </summary>
    Private Sub EnableAll()
        If KeyboardEnabled = False Then
            KeyboardEnabled = True
            MouseEnabled = True

            sysTrayIcon.Icon = My.Resources.Watchdog3
            Form2.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Guarded the same way, so the tray click and the timer can both call this without showing
    ''' Form2 twice.
    ''' </summary>
    Private Sub DisableAll()
        If KeyboardEnabled = True Then
            KeyboardEnabled = False
            MouseEnabled = False

            sysTrayIcon.Icon = My.Resources.Watchdog3_Locked
            Form2.Show()
        End If
    End Sub

#End Region
End Class
