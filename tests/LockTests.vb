''' <summary>
''' Drives Form1's countdown by calling Timer1_Tick directly with DisableCounter set by hand. It
''' then checks what locking and unlocking change: the input flags, Form2's visibility and layout,
''' the tray icon, and the nose-click path through NoseArea. Lock sets the counter to the full count
''' time and Unlock sets the negative unlock signal, each followed by one tick. Tests change options
''' on the shared default Form1 and restore the designer defaults before leaving, because later
''' tests load that same form.
''' </summary>
Public Class LockTests
    ''' <summary>
    ''' Samples one pixel at 8,8 of the tray icon, which is enough to tell the locked and unlocked
    ''' icons apart.
    ''' </summary>
    Private Function TrayColor(F As Form1) As Color
        Dim Tray As NotifyIcon = Member(F, "sysTrayIcon")
        Return Tray.Icon.ToBitmap().GetPixel(8, 8)
    End Function

    Private Sub Lock(F As Form1)
        ' With a count time of 60, a counter of 60 leaves no time, so one tick locks.
        DisableCounter = 60
        Tick(F)
    End Sub

    Private Sub Unlock(F As Form1)
        ' This is the value the hook procedures write on a matching password, sequence or nose
        ' click.
        DisableCounter = -1
        Tick(F)
    End Sub

    <Fact>
    Sub CountdownAtZero_Locks_UnlockSignal_UnlocksOnTheNextTick()
        OnUi(Sub()
                 Dim F = Loaded()
                 F.txt_CountTime.Text = "60"
                 Dim Unlocked As Color = TrayColor(F)
                 DisableCounter = 10
                 Tick(F)
                 ' Ten of sixty seconds spent leaves 50 on the label, and input stays enabled.
                 Assert.Equal("50", F.lbl_CountdownShow.Text)
                 Assert.True(KeyboardEnabled)

                 Lock(F)
                 Assert.False(KeyboardEnabled)
                 Assert.False(MouseEnabled)
                 Assert.True(LockScreen().Visible)
                 Assert.NotEqual(Unlocked, TrayColor(F))

                 Unlock(F)
                 Assert.True(KeyboardEnabled)
                 Assert.True(MouseEnabled)
                 Assert.False(LockScreen().Visible)
                 Assert.Equal(Unlocked, TrayColor(F))
                 ' After unlocking, the countdown starts again from the full 60.
                 Assert.Equal("60", F.lbl_CountdownShow.Text)
             End Sub)
    End Sub

    <Fact>
    Sub Countdown_IsOffUnder5Seconds_OrWithoutUnlockMethod()
        OnUi(Sub()
                 Dim F = Loaded()
                 ' Under five seconds the countdown shows OFF and never locks, even with the
                 ' counter far past the count time.
                 F.txt_CountTime.Text = "4"
                 DisableCounter = 100
                 Tick(F)
                 Assert.Equal("OFF", F.lbl_CountdownShow.Text)
                 Assert.True(KeyboardEnabled)

                 F.txt_CountTime.Text = "60"
                 F.txt_Password.Text = ""
                 F.txt_MouseSequence.Text = ""
                 F.chk_EnableNose.Checked = False
                 ' With no password, no sequence and the nose disabled there would be no way to
                 ' unlock, so the countdown is OFF here as well.
                 Tick(F)
                 Assert.Equal("OFF", F.lbl_CountdownShow.Text)
                 Assert.True(KeyboardEnabled)

                 ' Any one unlock method is enough: the nose alone turns the countdown back on.
                 F.chk_EnableNose.Checked = True
                 DisableCounter = 0
                 Tick(F)
                 Assert.Equal("60", F.lbl_CountdownShow.Text)
                 F.txt_Password.Text = "PASS"
                 F.txt_MouseSequence.Text = "LLR"
             End Sub)
    End Sub

    <Fact>
    Sub TrayLeftClick_LocksAtOnce_OnlyWithAnUnlockMethod()
        OnUi(Sub()
                 Dim F = Loaded()
                 F.txt_CountTime.Text = "60"
                 DisableCounter = 0
                 ' A left button press on the tray icon locks at once without waiting for the
                 ' count, and the tick that follows does not undo it.
                 CallPrivate(F, "sysTrayIcon_MouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                 Assert.False(KeyboardEnabled)
                 Assert.True(LockScreen().Visible)
                 Tick(F)
                 Assert.False(KeyboardEnabled)
                 Unlock(F)

                 ' No unlock method: the click does not lock.
                 F.txt_Password.Text = ""
                 F.txt_MouseSequence.Text = ""
                 F.chk_EnableNose.Checked = False
                 ' Without any unlock method the tray click leaves input enabled and the lock
                 ' screen hidden.
                 CallPrivate(F, "sysTrayIcon_MouseDown", Nothing, New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                 Assert.True(KeyboardEnabled)
                 Assert.False(LockScreen().Visible)
                 F.txt_Password.Text = "PASS"
                 F.txt_MouseSequence.Text = "LLR"
                 F.chk_EnableNose.Checked = True
             End Sub)
    End Sub

    <Fact>
    Sub LockScreen_CoversTheScreenOrIsAWindow_ShowsPasswordsOnlyWhenAsked()
        OnUi(Sub()
                 Dim F = Loaded()
                 F.txt_CountTime.Text = "60"
                 F.chk_CoverEntireScreen.Checked = True
                 F.chk_ShowPasswords.Checked = True
                 ' Covering the screen makes Form2 borderless at the primary screen's bounds. The
                 ' reminder label carries both secrets because ShowPasswords is checked.
                 Lock(F)
                 Assert.Equal(FormBorderStyle.None, LockScreen().FormBorderStyle)
                 Assert.Equal(Screen.PrimaryScreen.Bounds, LockScreen().Bounds)
                 Assert.True(LockScreen().lbl_Reminder.Visible)
                 Assert.Contains(F.txt_Password.Text, LockScreen().lbl_Reminder.Text)
                 Assert.Contains(F.txt_MouseSequence.Text, LockScreen().lbl_Reminder.Text)
                 Unlock(F)

                 F.chk_CoverEntireScreen.Checked = False
                 F.chk_ShowPasswords.Checked = False
                 Lock(F)
                 ' Windowed, Form2 is sized to the dog picture and centred. The ±2 range allows
                 ' for halving odd widths and for the border.
                 Dim Bounds As Rectangle = LockScreen().Bounds, Whole As Rectangle = Screen.PrimaryScreen.Bounds
                 Assert.True(Bounds.Width < Whole.Width And Bounds.Height < Whole.Height)
                 Assert.InRange(Bounds.Left + Bounds.Width \ 2 - Whole.Width \ 2, -2, 2)
                 Assert.InRange(Bounds.Top + Bounds.Height \ 2 - Whole.Height \ 2, -2, 2)
                 Assert.False(LockScreen().lbl_Reminder.Visible)
                 Unlock(F)
                 F.chk_CoverEntireScreen.Checked = True
             End Sub)
    End Sub

    <Fact>
    Sub DogNoseClick_UnlocksOnlyWhenEnabled()
        OnUi(Sub()
                 Dim F = Loaded()
                 F.txt_CountTime.Text = "60"
                 F.chk_EnableNose.Checked = True
                 Lock(F)
                 ' Form2_VisibleChanged has published the nose's screen rectangle, because
                 ' EnableNose is checked.
                 Dim Nose As Rectangle = NoseArea
                 Dim Locked As Single = DisableCounter
                 Dim Center As New Point(Nose.X + Nose.Width \ 2, Nose.Y + Nose.Height \ 2)
                 ' Confirms that Center is the middle of pic_Nose in screen coordinates, so the
                 ' click below lands inside NoseArea.
                 Assert.Equal(Center, LockScreen().pic_Nose.PointToScreen(New Point(Nose.Width \ 2, Nose.Height \ 2)))
                 ' A click 5 pixels past the bottom-right corner is outside NoseArea, and a lone L
                 ' is not the sequence LLR, so the counter is unchanged.
                 Clicks(F, "L", New Point(Nose.Right + 5, Nose.Bottom + 5))
                 Assert.Equal(Locked, DisableCounter)
                 Clicks(F, "L", Center)
                 Assert.Equal(-1.0F, DisableCounter)
                 Tick(F)
                 Assert.True(KeyboardEnabled)

                 F.chk_EnableNose.Checked = False
                 Lock(F)
                 ' With the option off, VisibleChanged leaves NoseArea empty, so the same point no
                 ' longer unlocks. The clicks so far, LLL, do not match LLR either.
                 Clicks(F, "L", Center)
                 Assert.NotEqual(-1.0F, DisableCounter)
                 Unlock(F)
                 F.chk_EnableNose.Checked = True
             End Sub)
    End Sub
End Class
