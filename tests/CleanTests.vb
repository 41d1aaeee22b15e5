''' <summary>The clean that the window runs, read from the suite tools' stand-in log.</summary>
Public Class CleanTests
    ReadOnly Cleaners As String() = {"JunkFileCleaner.exe /auto", "RegistryCleaner.exe /auto"}

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts registered, with all options
    ''' off and an empty log. Turning off the finish box keeps the finish popup out of every test
    ''' but the one that checks it.
    ''' </summary>
    Sub New()
        ResetOptions()
        CleanerSettings.DisableFinishBox = True
    End Sub

    ''' <summary>Presses Start now and lets the clean run until the window closes.</summary>
    Private Function Clean(Optional onDialog As Action(Of Form) = Nothing) As String()
        ' RunWindow returns once the program's Sub Main returns, so the log is read after the
        ' window has closed. Dialogs go to onDialog when it is given, and are closed otherwise.
        RunWindow(Sub(form) form.btnXStartNow.PerformClick(), onDialog)
        Return LoggedTools()
    End Function

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Sub Clean_RunsToolsInOrder_PrivacyOnlyWhenSaved(cleanPrivacy As Boolean)
        CleanerSettings.CleanPrivacy = cleanPrivacy
        Dim expected As New List(Of String)(Cleaners)
        ' With privacy on, PrivacyProtector comes first, and its argument has no slash. For True
        ' the expected log is three lines, and for False it is just the two cleaners.
        If cleanPrivacy Then expected.Insert(0, "PrivacyProtector.exe auto")
        Assert.Equal(expected, Clean())
    End Sub

    <Fact>
    Sub Clean_MissingToolShowsErrorAndNextStillRuns()
        ' The junk cleaner is renamed aside so that starting it fails. The Finally block puts it
        ' back even when the assertion throws, so later tests still find it.
        Dim tool As String = IO.Path.Combine(Application.StartupPath, "JunkFileCleaner.exe")
        Dim errors As Integer
        IO.File.Move(tool, tool & ".away")
        Try
            ' The error dialog is closed at once. The log must still hold the registry cleaner
            ' alone, which shows the run went on past the missing tool.
            Assert.Equal({Cleaners(1)}, Clean(Sub(dialog)
                                                  errors += 1
                                                  dialog.Close()
                                              End Sub))
        Finally
            IO.File.Move(tool & ".away", tool)
        End Try
        ' Exactly one dialog appears, so the failure is reported once and nothing else asks
        ' anything.
        Assert.Equal(1, errors)
    End Sub

    <Theory>
    <InlineData(0, True)>
    <InlineData(1, False)>
    Sub Defrag_AsksFirst_FirstButtonRunsIt_CancelSkipsIt(button As Integer, runs As Boolean)
        CleanerSettings.DefragRegistry = True
        ' Descendants returns controls in the order they were added, so index 0 is the first
        ' defined button. Clicking it (button 0) logs the defrag, while index 1 skips it.
        Dim log As String() = Clean(Sub(dialog) Descendants(Of Button)(dialog)(button).PerformClick())
        Assert.Equal(runs, log.Contains("RegistryDefrag.exe /auto"))
    End Sub

    <Fact>
    Sub Defrag_RunsWhenTheWaitEnds_BarFilledOver15Seconds()
        CleanerSettings.DefragRegistry = True
        Dim bar As ProgressBar = Nothing
        ' The handler only keeps the bar and does not close the dialog, so the dialog stays open
        ' until its own wait ends. Single also checks that the dialog has exactly one progress
        ' bar.
        Dim log As String() = Clean(Sub(dialog) bar = Descendants(Of ProgressBar)(dialog).Single())
        Assert.Equal(Cleaners.Concat({"RegistryDefrag.exe /auto"}), log)
        ' A range ending at 15 with the value at 15 means the bar was full when the wait ran out
        ' and the defrag started.
        Assert.Equal(15, bar.Maximum)
        Assert.Equal(15, bar.Value)
    End Sub

    <Fact>
    Sub Shutdown_DefragsWithoutAskingThenPowersOff()
        CleanerSettings.DefragRegistry = True
        CleanerSettings.ShutdownAfterClean = True
        Dim dialogs As Integer
        Clean(Sub(dialog) dialogs += 1)
        ' These last tools can log after Sub Main has returned. WaitFor pumps messages until all
        ' four lines are there, and fails after 10 seconds.
        WaitFor(Function() LoggedTools().Length = 4)
        ' On shutdown the defrag is logged with ", 0" after "/auto", then the power-off command.
        ' The dialog count of zero shows the defrag question is skipped.
        Assert.Equal(Cleaners.Concat({"RegistryDefrag.exe /auto, 0", "LaunchTaskCommand.exe PowerOff"}), LoggedTools())
        Assert.Equal(0, dialogs)
    End Sub

    <Fact>
    Sub FinishBalloon_ShowsBottomRightWithSuiteCaption_ClosesAfter5Seconds()
        CleanerSettings.DisableFinishBox = False
        Dim shown As Date
        Dim closed As Date
        RunWindow(Sub(form) form.btnXStartNow.PerformClick(),
                  Sub(dialog)
                      shown = Now
                      Dim popup As frmFinishPopWindow = Assert.IsType(Of frmFinishPopWindow)(dialog)
                      Dim area As Rectangle = Screen.GetWorkingArea(popup)
                      ' The popup must sit flush with the bottom-right corner of the working area
                      ' of the screen it is on. The expected caption keeps its trailing space.
                      Assert.Equal(New Point(area.Right - popup.Width, area.Bottom - popup.Height), popup.Location)
                      Assert.Equal("Sample Suite ", popup.CaptionText)
                      ' Its own close ends the whole program; the test host has to outlive it.
                      Dim ending As [Delegate] = [Delegate].CreateDelegate(GetType(FormClosedEventHandler), popup, "frmFinishPopWindow_FormClosed")
                      ' CreateDelegate binds the popup's own handler method to this popup. That
                      ' makes a delegate equal to the one registered, so RemoveEventHandler can
                      ' take it off.
                      GetType(Form).GetEvent("FormClosed").RemoveEventHandler(popup, ending)
                      AddHandler popup.FormClosed, Sub() closed = Now
                  End Sub)
        ' The popup starts its 5-second timer when shown, but the poll can hand it over up to
        ' about 100 ms later, and the close is timed from there. That is why the range is 4 to 6.5
        ' seconds.
        Assert.InRange((closed - shown).TotalSeconds, 4, 6.5)
    End Sub

    <Fact>
    Sub CreateTaskAndPrivacyOptions_PauseAndStartTheirTools()
        CleanerSettings.CleanPrivacy = True
        CleanerSettings.DefragRegistry = True
        Dim tips As Integer
        RunWindow(Sub(form)
                      form.btnXCreateTask.PerformClick()
                      ' This count can already be 1 right after PerformClick only because the tip
                      ' is shown modally inside the click. The queued onDialog runs in that modal
                      ' loop and closes the tip.
                      Assert.Equal(1, tips)
                      Assert.Equal("0", form.PBPause.Tag)
                      ' Creating the task left the countdown paused ("0"). This click resumes it,
                      ' and opening the privacy options pauses it again, so the tag reads "0" once
                      ' more.
                      Click(form.PBPause)
                      Click(form.LLCleanPrivacyOptions)
                      Assert.Equal("0", form.PBPause.Tag)
                      form.Close()
                  End Sub,
                  Sub(dialog)
                      tips += 1
                      dialog.Close()
                  End Sub)
        ' MyTask receives the window's title and then the program's full path. PrivacyProtector is
        ' opened on its options.
        Assert.Equal({"MyTask.exe Sample Suite - 1-Click Cleaner " & Application.StartupPath & "\1-ClickCleaner.exe",
                      "PrivacyProtector.exe SetCleanPrivacyOptions"}, LoggedTools())
    End Sub
End Class
