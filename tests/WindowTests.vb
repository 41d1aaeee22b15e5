''' <summary>The countdown window's own jobs.</summary>
Public Class WindowTests
    ''' <summary>
    ''' xUnit makes a new instance per test, so each test starts with every option off, silent mode
    ''' off and an empty log.
    ''' </summary>
    Sub New()
        ResetOptions()
    End Sub

    <Fact>
    Sub Load_ShowsSavedOptionsAndLastCleanDate()
        CleanerSettings.CleanPrivacy = True
        CleanerSettings.ShutdownAfterClean = True
        ' The date is stored as plain text and shown unchanged after the label's prefix. The
        ' countdown is expected to start at 15, with the window on the taskbar.
        CleanerSettings.LastCleanDate = "01.02.2026"
        RunWindow(Sub(form)
                      Assert.Equal("Sample Suite - 1-Click Cleaner v2.0", form.Text)
                      Assert.True(form.chkCleanPrivacy.Checked)
                      Assert.True(form.LLCleanPrivacyOptions.Enabled)
                      Assert.False(form.chkDefragRegistry.Checked)
                      Assert.True(form.chkShutdownAfterClean.Checked)
                      Assert.False(form.chkDisableFinishBox.Checked)
                      Assert.EndsWith(" 01.02.2026", form.lblLastCleanDate.Text)
                      Assert.Equal("15", form.lblRemainSecond.Text)
                      Assert.True(form.ShowInTaskbar)
                      form.Close()
                  End Sub)
    End Sub

    <Fact>
    Sub StartByTask_InSilentMode_KeepsWindowOffTaskbar()
        ' Silent mode in the registry together with the STARTBYTASK argument is expected to keep
        ' the window off the taskbar. Without the argument, the load test expects it on.
        SetSilentMode(True)
        RunWindow(Sub(form)
                      Assert.False(form.ShowInTaskbar)
                      form.Close()
                  End Sub, args:={"STARTBYTASK"})
    End Sub

    <Fact>
    Sub OptionChange_AfterFirstTick_IsSavedAndPausesCountdown()
        RunWindow(Sub(form)
                      ' Before the first tick the loaded values are still settling: nothing is saved.
                      form.chkShutdownAfterClean.Checked = True
                      Assert.False(CleanerSettings.ShutdownAfterClean)
                      Assert.True(form.CountdownTimer.Enabled)
                      ' Once the label reads "14", the first tick has passed, and option changes
                      ' now count. This waits up to 10 seconds.
                      WaitFor(Function() form.lblRemainSecond.Text = "14")
                      form.chkDefragRegistry.Checked = True
                      ' After this change both options are saved, including the shutdown box
                      ' ticked before the first tick. The finish box is disabled while shutdown is
                      ' on, and the countdown is paused and stopped.
                      Assert.True(CleanerSettings.DefragRegistry)
                      Assert.True(CleanerSettings.ShutdownAfterClean)
                      Assert.False(form.chkDisableFinishBox.Enabled)
                      Assert.Equal("0", form.PBPause.Tag)
                      Assert.False(form.CountdownTimer.Enabled)
                      form.Close()
                  End Sub)
    End Sub

    <Fact>
    Sub PausePicture_PausesAndResumesCountdown()
        RunWindow(Sub(form)
                      Assert.NotNull(form.PBPause.Image)
                      Click(form.PBPause)
                      Assert.Equal("0", form.PBPause.Tag)
                      Dim paused As String = form.lblRemainSecond.Text
                      ' The sleep blocks the UI thread, and DoEvents then runs any tick that came
                      ' due. A paused countdown must leave the label unchanged.
                      Threading.Thread.Sleep(1500)
                      Application.DoEvents()
                      Assert.Equal(paused, form.lblRemainSecond.Text)
                      Click(form.PBPause)
                      ' A tag of "1" marks a running countdown, and the label must move again
                      ' within 10 seconds.
                      Assert.Equal("1", form.PBPause.Tag)
                      WaitFor(Function() form.lblRemainSecond.Text <> paused)
                      form.Close()
                  End Sub)
    End Sub

    <Fact>
    Sub StartNow_RecordsTodayAndEndsCountdown()
        RunWindow(Sub(form)
                      form.btnXStartNow.PerformClick()
                      ' The date is saved in the current culture's short format. The label shows 0
                      ' at once, without waiting for the countdown.
                      Assert.Equal(Today.ToShortDateString, CleanerSettings.LastCleanDate)
                      Assert.Equal("0", form.lblRemainSecond.Text)
                      form.Close()
                  End Sub)
    End Sub

    <Fact>
    Sub Cancel_ClosesWithoutCleaning()
        ' Cancel is expected to end Sub Main without starting any tool, so the log stays absent.
        RunWindow(Sub(form) form.btnXCancel.PerformClick())
        Assert.Empty(LoggedTools())
    End Sub
End Class
