''' <summary>
''' Calls the keyboard and mouse hook procedures directly through Helpers.Hook, with structs built
''' by hand, and checks how the shared flags in Globals steer them. Enabled input resets
''' DisableCounter and is passed on. Disabled input is swallowed, and only a complete password or
''' mouse sequence writes the unlock signal -1. Each test sets KeyboardEnabled or MouseEnabled back
''' to True at its end, because every later test shares that state.
''' </summary>
Public Class HookTests
    <Fact>
    Sub Password_TypedInOrderUnlocks_WrongOrPartialDoesNot()
        OnUi(Sub()
                 Dim F = Loaded()
                 F.txt_Password.Text = "PASS"
                 KeyboardEnabled = False
                 DisableCounter = 3
                 Keys(F, "PAS")
                 ' After PAS, each key of XPASX shifts the four-key window: PASX, ASXP, SXPA,
                 ' XPAS, PASX. None of these equals PASS, so the counter stays 3.
                 Keys(F, "XPASX")
                 Assert.Equal(3.0F, DisableCounter)
                 ' The window goes ASXP, SXPA, XPAS and then PASS, so the last key matches.
                 Keys(F, "PASS")
                 Assert.Equal(-1.0F, DisableCounter)
                 KeyboardEnabled = True
             End Sub)
    End Sub

    <Fact>
    Sub MouseSequence_ClickedInOrderUnlocks()
        OnUi(Sub()
                 Dim F = Loaded()
                 F.txt_MouseSequence.Text = "LRM"
                 MouseEnabled = False
                 DisableCounter = 3
                 ' The last three clicks go L, LR, LRL, RLM, LMR, MRM, and none of these is LRM.
                 Clicks(F, "LRLMRM")
                 Assert.Equal(3.0F, DisableCounter)
                 Clicks(F, "LRM")
                 Assert.Equal(-1.0F, DisableCounter)
                 MouseEnabled = True
                 ' Puts back the designer's default sequence, which later tests expect.
                 F.txt_MouseSequence.Text = "LLR"
             End Sub)
    End Sub

    <Fact>
    Sub Input_WhileEnabledRestartsTheCountdown_WhileDisabledIsSwallowed()
        OnUi(Sub()
                 Dim F = Loaded()
                 DisableCounter = 3
                 ' &H100 is WM_KEYDOWN and &H200 is a mouse move; while enabled, the event reaches
                 ' CallNextHookEx and the counter goes to 0.
                 Assert.Equal(IntPtr.Zero, Hook(F, False, &H100, AscW("Q"c)))
                 Assert.Equal(0.0F, DisableCounter)
                 DisableCounter = 3
                 Assert.Equal(IntPtr.Zero, Hook(F, True, &H200, 10, 10))
                 Assert.Equal(0.0F, DisableCounter)

                 KeyboardEnabled = False
                 MouseEnabled = False
                 DisableCounter = 3
                 ' While disabled, both procedures return 1 to swallow the event. A mouse move is
                 ' no button press, so the counter keeps its 3.
                 Assert.NotEqual(IntPtr.Zero, Hook(F, False, &H100, AscW("Q"c)))
                 Assert.NotEqual(IntPtr.Zero, Hook(F, True, &H200, 10, 10))
                 Assert.Equal(3.0F, DisableCounter)
                 KeyboardEnabled = True
                 MouseEnabled = True
             End Sub)
    End Sub
End Class
