''' <summary>
''' Checks Form1 as a settings window that lives in the tray. It covers what a start sets up, how
''' Properties shows the form and closing hides it, and how Exit writes the settings with Save_INI
''' and releases both hooks. It also checks that Load_INI brings the settings back on the next
''' start, and covers the startup link, both folder and icon buttons, and keeping the form on
''' screen. ExitApp disposes the default instance, so the Loaded call after it runs a fresh start.
''' </summary>
Public Class SettingsWindowTests
    ''' <summary>
    ''' This is the same path Globals builds for the settings file, so tests can delete it or check
    ''' that it exists.
    ''' </summary>
    Private ReadOnly IniFile As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "FennoVan.ini")

    <Fact>
    Sub Start_SetsTitleTrayIconHooksAndTimer()
        OnUi(Sub()
                 Dim F = Loaded()
                 ' The title comes from AppTitleAndVersion: the assembly title followed by a
                 ' three-part version.
                 Assert.StartsWith("FennoVan 1.0.0", F.Text)
                 Dim Tray As NotifyIcon = Member(F, "sysTrayIcon")
                 Assert.Equal("Pribevel WatchDog", Tray.Text)
                 Assert.True(Tray.Visible)
                 ' The tray menu holds exactly these two items, in this order.
                 Assert.Equal({"Properties", "Exit"}, Tray.ContextMenuStrip.Items.Cast(Of ToolStripItem).Select(Function(I) I.Text))
                 Assert.NotEqual(IntPtr.Zero, HookHandle(F, "Mouse_OnOff"))
                 Assert.NotEqual(IntPtr.Zero, HookHandle(F, "Keyboard_OnOff"))
                 Assert.True(F.Timer1.Enabled)
                 Assert.Equal(100, F.Timer1.Interval)
                 Assert.True(EventsAreEnabled)
             End Sub)
    End Sub

    <Fact>
    Sub Properties_ShowsTheWindow_Closing_HidesItToTheTray_ButNotAtShutdown()
        OnUi(Sub()
                 Dim F = Loaded()
                 F.Hide()
                 CallPrivate(F, "OnProps", Nothing, EventArgs.Empty)
                 Assert.True(F.Visible)
                 ' OnProps shows the hidden form fully opaque.
                 Assert.Equal(1.0, F.Opacity)

                 ' A close by the user only hides the form to the tray. The form and its hooks
                 ' stay alive.
                 F.Close()
                 Assert.False(F.IsDisposed)
                 Assert.False(F.Visible)
                 Assert.NotEqual(IntPtr.Zero, HookHandle(F, "Mouse_OnOff"))

                 ' At a Windows shutdown the close is not cancelled, and both hooks are released,
                 ' with their handles reset to zero.
                 Dim Shutdown As New FormClosingEventArgs(CloseReason.WindowsShutDown, False)
                 CallPrivate(F, "Form1_FormClosing", F, Shutdown)
                 Assert.False(Shutdown.Cancel)
                 Assert.Equal(IntPtr.Zero, HookHandle(F, "Mouse_OnOff"))
                 Assert.Equal(IntPtr.Zero, HookHandle(F, "Keyboard_OnOff"))
                 ' Disposes this instance so that the next test starts with a fresh one.
                 ExitApp(F)
             End Sub)
    End Sub

    <Fact>
    Sub Exit_SavesReleasesHooksAndClosesAll()
        OnUi(Sub()
                 Dim F = Loaded()
                 Dim Lock = LockScreen()
                 ' The file is deleted first, so its existence afterwards shows that Exit wrote
                 ' it.
                 IO.File.Delete(IniFile)
                 CallPrivate(F, "OnProps", Nothing, EventArgs.Empty)
                 ' Lets the shown window finish its pending messages before Exit.
                 Application.DoEvents()
                 ExitApp(F)
                 Assert.True(F.IsDisposed)
                 Assert.True(Lock.IsDisposed)
                 Assert.Equal(IntPtr.Zero, HookHandle(F, "Mouse_OnOff"))
                 Assert.Equal(IntPtr.Zero, HookHandle(F, "Keyboard_OnOff"))
                 Assert.True(IO.File.Exists(IniFile))
             End Sub)
    End Sub

    <Fact>
    Sub Settings_AreKeptFromExitToStart_WithoutFileTheDefaultsStand()
        OnUi(Sub()
                 Dim F = Loaded()
                 F.txt_Password.Text = "ABC1"
                 F.txt_MouseSequence.Text = "RRM"
                 F.txt_CountTime.Text = "30"
                 F.chk_EnableNose.Checked = False
                 F.chk_ShowPasswords.Checked = True
                 F.chk_CoverEntireScreen.Checked = False
                 F.chk_NoMessages.Checked = True
                 ' Save_INI stores Left and Top from RestoreBounds, so this position is what the
                 ' next start reads.
                 F.Location = New Point(40, 50)
                 ExitApp(F)

                 ' The disposed default instance is replaced by a new one, whose load reads the
                 ' file that ExitApp just wrote.
                 F = Loaded()
                 Assert.Equal({"ABC1", "RRM", "30"}, {F.txt_Password.Text, F.txt_MouseSequence.Text, F.txt_CountTime.Text})
                 Assert.Equal({False, True, False, True}, {F.chk_EnableNose.Checked, F.chk_ShowPasswords.Checked, F.chk_CoverEntireScreen.Checked, F.chk_NoMessages.Checked})
                 Assert.Equal(New Point(40, 50), F.Location)
                 ExitApp(F)

                 ' Without the file, Load_INI returns early and the designer values stand: PASS,
                 ' LLR and 60, with nose and cover on and the other two options off.
                 IO.File.Delete(IniFile)
                 F = Loaded()
                 Assert.Equal({"PASS", "LLR", "60"}, {F.txt_Password.Text, F.txt_MouseSequence.Text, F.txt_CountTime.Text})
                 Assert.Equal({True, False, True, False}, {F.chk_EnableNose.Checked, F.chk_ShowPasswords.Checked, F.chk_CoverEntireScreen.Checked, F.chk_NoMessages.Checked})
             End Sub)
    End Sub

    <Fact>
    Sub StartAutomatically_CreatesTheStartupLink_ReadBackAtStart_UncheckedRemovesIt()
        ' This is the path StartupLink builds from the program's name.
        Dim Link As String = Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\FennoVan.lnk"
        OnUi(Sub()
                 Dim F = Loaded()
                 ' Checking the box writes the link at once. Save_INI does not store this option,
                 ' so on the next start only the link on disk can check the box again.
                 F.chk_StartAutomatically.Checked = True
                 Assert.True(IO.File.Exists(Link))
                 ExitApp(F)

                 F = Loaded()
                 Assert.True(F.chk_StartAutomatically.Checked)
                 F.chk_StartAutomatically.Checked = False
                 Assert.False(IO.File.Exists(Link))
             End Sub)
    End Sub

    <Fact>
    Sub OpenStartupFolder_StartsTheStartupFolder_WhichMonoHasNot()
        OnUi(Sub()
                 Dim F = Loaded()
                 ' Here the Startup special folder has no path, and opening it throws
                 ' InvalidOperationException. Reflection's Invoke wraps that exception in
                 ' TargetInvocationException.
                 Assert.Equal("", Environment.GetFolderPath(Environment.SpecialFolder.Startup))
                 Dim Failed = Assert.Throws(Of Reflection.TargetInvocationException)(Sub() CallPrivate(F, "btn_OpenStartupFolder_Click", Nothing, EventArgs.Empty))
                 Assert.IsType(Of InvalidOperationException)(Failed.InnerException)
             End Sub)
    End Sub

    <Fact>
    Sub ClearIconCache_RunsIe4uinitShow()
        ' A folder named after the process id keeps parallel runs from sharing it.
        Dim Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "FennoVan.Tests." & Process.GetCurrentProcess().Id)
        Dim Output As String = IO.Path.Combine(Folder, "args")
        IO.Directory.CreateDirectory(Folder)
        ' A shell script named ie4uinit.exe, placed first on PATH, writes its arguments to Output.
        ' The test can then read what the button ran it with.
        IO.File.WriteAllText(IO.Path.Combine(Folder, "ie4uinit.exe"), "#!/bin/sh" & vbLf & "echo ""$@"" > '" & Output & "'" & vbLf)
        Process.Start("chmod", "+x " & IO.Path.Combine(Folder, "ie4uinit.exe")).WaitForExit()
        Dim OldPath As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", Folder & ":" & OldPath)
        Try
            OnUi(Sub() CallPrivate(Loaded(), "btn_ClearIconCache_Click", Nothing, EventArgs.Empty))
            Dim Waited As Integer = 0
            ' The process runs on its own, so the test polls for up to ten seconds and then gives
            ' echo a moment to finish writing.
            Do While Not IO.File.Exists(Output) And Waited < 10000
                Threading.Thread.Sleep(100)
                Waited += 100
            Loop
            Threading.Thread.Sleep(200)
            Assert.Equal("-show", IO.File.ReadAllText(Output).Trim())
        Finally
            ' PATH and the folder are restored even when the assertion fails.
            Environment.SetEnvironmentVariable("PATH", OldPath)
            IO.Directory.Delete(Folder, True)
        End Try
    End Sub

    <Fact>
    Sub WindowMovedPastTheScreen_ComesBackInside()
        OnUi(Sub()
                 Dim F = Loaded()
                 CallPrivate(F, "OnProps", Nothing, EventArgs.Empty)
                 ' The test expects the move alone to pull the form back inside, as
                 ' LimitFormPosition clamps it: X = Max(Area.Left, Min(-3000, Area.Right - Width))
                 ' gives Area.Left, and Y is clamped to Area.Bottom - Height.
                 F.Location = New Point(-3000, 5000)
                 Assert.True(Screen.GetWorkingArea(F).Contains(F.Bounds), F.Bounds.ToString())
                 F.Hide()
             End Sub)
    End Sub
End Class
