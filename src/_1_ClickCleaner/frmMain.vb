' Counts down from SecondCountDown seconds and then runs a chain of external cleaning programs,
' each started and waited on before the next. Load copies saved settings into the checkboxes and
' starts the timer. Each tick lowers the number held in lblRemainSecond's text, and RunTask starts
' once that number reaches 1 or below. After the first tick, checkbox changes write straight back
' to CleanerSettings. RunTask ends by powering off, showing a finish window, or neither, and then
' closes the form.
Imports DevComponents.DotNetBar
Imports W7MPCL
Imports AppHost

Namespace _1_ClickCleaner
Public Class frmMain
    ''' <summary>
    ''' Starting value of the countdown label and also the top of the task dialog's progress bar
    ''' range.
    ''' </summary>
    Const SecondCountDown As Integer = 15
    ''' <summary>
    ''' Stays False until the first timer tick, so CheckedChanged events raised while Load assigns
    ''' saved values neither pause the countdown nor write settings back.
    ''' </summary>
    Private FirstLoadingDone As Boolean = False
    
    Const WaitingMilliseconds As Integer = 15000
    ''' <summary>
    ''' Set only by TimerElapsed when the wait runs out; RunTask reads it after the dialog closes,
    ''' so the defrag still runs although the dialog reports the Cancel button.
    ''' </summary>
    Dim DefragRegistryNow As Boolean = False
    ''' <summary>
    ''' Shown as a balloon when the defrag box gets checked and as a message box before a scheduled
    ''' task is created.
    ''' </summary>
    Dim DefragRegistryTip As String = "Пожалуйста, отключите дефрагментацию реестра, когда Вы создадите запланированную задачу, которую выполнит чистильщик 1 кликом при входе в систему, потому что после завершенной дефрагментации Вашего реестра требуется перезагрузка (т.е. в противном случае одна и та же задача выполнится дважды)!"

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form stays hidden until the checks and settings below are done.
        Visible = False
        Text = My.Application.Info.Title & " v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor

        ' A failed check ends the whole process through End, before any settings are read or the
        ' timer starts.
        If Not DetectWindowsVersion.WindowsVersionOK OrElse InstanceRunning.InstanceRunning OrElse Not RegisterPWDOK.RegisteredAndPasswordOK(Me) Then
            End
        End If

        Dim mStyle As New StyleManager
        DotNetBarColorSchemeType.SetDotNetBarColorSchemeStyle(mStyle)

        AddHandler HelpBalloon.BalloonDisplaying, AddressOf ShowHelpTip.BalloonTip_BalloonDisplaying

        chkCleanPrivacy.Checked = CleanerSettings.CleanPrivacy
        LLCleanPrivacyOptions.Enabled = chkCleanPrivacy.Checked
        chkDefragRegistry.Checked = CleanerSettings.DefragRegistry
        chkShutdownAfterClean.Checked = CleanerSettings.ShutdownAfterClean
        chkDisableFinishBox.Checked = CleanerSettings.DisableFinishBox
        ' The finish window is only shown when no shutdown follows, so its checkbox is disabled
        ' while shutdown is chosen.
        chkDisableFinishBox.Enabled = Not chkShutdownAfterClean.Checked
        lblLastCleanDate.Text = "Последняя очистка: " & CleanerSettings.LastCleanDate


        ' The label text is the countdown state itself; each tick parses it back with CInt.
        lblRemainSecond.Text = SecondCountDown.ToString

        PauseCountdown(False)
        Visible = True
    End Sub
   
    Private Sub CountdownTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles CountdownTimer.Tick
        ' Disabled first so no tick fires while RunTask's dialogs pump messages; it is re-enabled
        ' only on the branch that keeps counting.
        CountdownTimer.Enabled = False
        ' From 15, ticks show 14 down to 1, and the fifteenth tick runs the tasks. A label of "0",
        ' set by Start now, runs them on the next tick.
        If CInt(lblRemainSecond.Text) <= 1 Then
            Hide()
            Call RunTask()
        Else
            lblRemainSecond.Text = (CInt(lblRemainSecond.Text) - 1).ToString
            CountdownTimer.Enabled = True
        End If
        FirstLoadingDone = True
    End Sub
    Private Sub RunTask()
        Try
            If CleanerSettings.CleanPrivacy Then
                ' The privacy cleaner runs only when enabled and gets "auto" without a slash,
                ' while the other programs get "/auto".
                RunCleanTasks(Application.StartupPath + "\PrivacyProtector.exe", "auto")
            End If

            RunCleanTasks(Application.StartupPath + "\JunkFileCleaner.exe", "/auto")
            ' Fixed pauses separate steps, on top of waiting for each program to exit.
            System.Threading.Thread.Sleep(1000)
            RunCleanTasks(Application.StartupPath + "\RegistryCleaner.exe", "/auto")
            System.Threading.Thread.Sleep(3000)

            If chkDefragRegistry.Checked Then
                ' When shutdown follows, defrag runs at once without asking. Otherwise the user
                ' gets WaitingMilliseconds to cancel.
                If Not chkShutdownAfterClean.Checked Then
                    Dim td As New Microsoft.Samples.TaskDialog()
                    td.Width = 200
                    td.MainIcon = Microsoft.Samples.TaskDialogIcon.Warning
                    td.WindowTitle = System.Windows.Forms.Application.ProductName
                    ' WaitingMilliseconds / 1000 is a floating division, so the text shows 15.
                    td.MainInstruction = "После " & WaitingMilliseconds / 1000 & " секунд выполнится дефрагментация реестра, затем, в случае необходимости система перезагрузится, чтобы дефрагментировать Ваш реестр!"
                    Dim defragRegistryButton As New Microsoft.Samples.TaskDialogButton
                    Dim CancelButton As New Microsoft.Samples.TaskDialogButton
                    ' These ids are compared with td.Show's result. Only 101, or a timeout through
                    ' DefragRegistryNow, starts the defrag, so Cancel or closing the dialog skips
                    ' it.
                    defragRegistryButton.ButtonId = 101
                    defragRegistryButton.ButtonText = "Выполнить дефрагментацию реестра сейчас"
                    CancelButton.ButtonId = 102
                    CancelButton.ButtonText = "Отменить"
                    td.Buttons = New Microsoft.Samples.TaskDialogButton() {defragRegistryButton, CancelButton}
                    ' The timer callback sends periodic notifications to TimerElapsed, which moves
                    ' the progress bar and closes the dialog once the wait is over.
                    td.CallbackTimer = True
                    td.AllowDialogCancellation = True
                    td.ShowProgressBar = True
                    td.Callback = AddressOf Me.TimerElapsed

                    Dim result As Integer = td.Show()
                    If result = defragRegistryButton.ButtonId OrElse DefragRegistryNow Then
                        RunCleanTasks(Application.StartupPath + "\RegistryDefrag.exe", "/auto")
                        
                    End If

                Else
                    ' The shutdown branch passes "/auto, 0" rather than "/auto".
                    RunCleanTasks(Application.StartupPath + "\RegistryDefrag.exe", "/auto, 0")

                End If

               

            End If
            
        Catch
        End Try

        ' Reached even after an exception in the steps above, because the empty Catch absorbs it.
        If chkShutdownAfterClean.Checked Then
            ' Power-off goes to a separate program, with the enum member's name as its argument,
            ' and is not waited on.
            Process.Start(Application.StartupPath + "\LaunchTaskCommand.exe", CleanerSettings.EnumActionType.PowerOff.ToString)

        Else
            If Not chkDisableFinishBox.Checked Then
                Dim mFinishPopWindow As New frmFinishPopWindow
                mFinishPopWindow.ShowDialog()
            End If
        End If

        ' Every path closes the form here, after the modal finish window if one was shown.
        Close()
    End Sub

    ''' <summary>
    ''' Starts one program and blocks the UI thread until it exits. A start failure shows its
    ''' message and returns, so the caller carries on with the next step. An empty argument leaves
    ''' Arguments unset.
    ''' </summary>
    Private Sub RunCleanTasks(ByVal TaskPath As String, ByVal TaskArgument As String)
        Try
            Dim mProcess As New Process
            mProcess.StartInfo.FileName = TaskPath
            If TaskArgument <> "" Then
                mProcess.StartInfo.Arguments = TaskArgument
            End If
            mProcess.Start()
            mProcess.WaitForExit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Runs on every task-dialog notification. Only timer notifications matter: the bar spans 0 to
    ''' SecondCountDown and shows elapsed whole seconds, e.g. 9000 ms gives position 9. The bar
    ''' fills exactly when the wait ends only while SecondCountDown equals
    ''' WaitingMilliseconds / 1000 (15 and 15).
    ''' </summary>
    Private Function TimerElapsed(ByVal activeTaskDialog As Microsoft.Samples.ActiveTaskDialog, ByVal taskDialogNotificationArgs As Microsoft.Samples.TaskDialogNotificationArgs, ByVal state As Object) As Boolean

        If taskDialogNotificationArgs.Notification = Microsoft.Samples.TaskDialogNotification.Timer Then
            activeTaskDialog.SetProgressBarRange(0, SecondCountDown)

            activeTaskDialog.SetProgressBarPosition(CInt(taskDialogNotificationArgs.TimerTickCount / 1000))
            ' After WaitingMilliseconds the dialog is closed by clicking Cancel. DefragRegistryNow,
            ' not the returned button id, is what makes the defrag run in this case.
            If taskDialogNotificationArgs.TimerTickCount > WaitingMilliseconds Then
                DefragRegistryNow = True
                activeTaskDialog.ClickButton(DialogResult.Cancel)

            End If
        End If

    End Function
   
    Private Sub btnXCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXCancel.Click
        ' Closes without running any cleaning.
        Close()
    End Sub

    Private Sub btnXStartNow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXStartNow.Click
        ' The date is saved here, before any task runs. A label of "0" makes the next tick hide
        ' the form and call RunTask, even when the countdown was paused.
        CleanerSettings.LastCleanDate = (Now).Date.ToShortDateString
        System.Windows.Forms.Application.DoEvents()
        lblRemainSecond.Text = "0"
        CountdownTimer.Enabled = True
    End Sub
    Private Sub btnXCreateTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXCreateTask.Click
        ' The countdown stays paused afterwards, so cleaning cannot start while the task program
        ' is open.
        PauseCountdown(True)
        If chkDefragRegistry.Checked Then
            MessageBox.Show(DefragRegistryTip, My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Try
            Dim myProcess As New Process
            myProcess.StartInfo.FileName = Application.StartupPath + "\MyTask.exe"
            ' The title and this program's path are each wrapped in quotes, so spaces inside them
            ' stay within one argument.
            myProcess.StartInfo.Arguments = """" & My.Application.Info.Title & """ """ & Application.StartupPath + "\1-ClickCleaner.exe"""
            myProcess.Start()
            myProcess.WaitForExit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LLCleanPrivacyOptions_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LLCleanPrivacyOptions.LinkClicked
        ' Waits for the options program to close; the countdown stays paused afterwards.
        PauseCountdown(True)

        Try
            Dim myProcess As New Process
            myProcess.StartInfo.FileName = Application.StartupPath + "\PrivacyProtector.exe"
            myProcess.StartInfo.Arguments = "SetCleanPrivacyOptions"
            myProcess.Start()
            myProcess.WaitForExit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all four checkboxes and rewrites every setting from the current state, so
    ''' it does not matter which box raised the event. Any change pauses the countdown.
    ''' </summary>
    Private Sub chkDefragRegistry_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDefragRegistry.CheckedChanged, chkShutdownAfterClean.CheckedChanged, chkCleanPrivacy.CheckedChanged, chkDisableFinishBox.CheckedChanged
        If Not FirstLoadingDone Then Return
        PauseCountdown(True)
        CleanerSettings.CleanPrivacy = chkCleanPrivacy.Checked
        LLCleanPrivacyOptions.Enabled = chkCleanPrivacy.Checked
        CleanerSettings.DefragRegistry = chkDefragRegistry.Checked
        If chkDefragRegistry.Checked Then

            HelpBalloon.SetBalloonText(chkDefragRegistry, DefragRegistryTip)
            HelpBalloon.ShowBalloon(chkDefragRegistry)

        End If
        CleanerSettings.ShutdownAfterClean = chkShutdownAfterClean.Checked
        CleanerSettings.DisableFinishBox = chkDisableFinishBox.Checked
        chkDisableFinishBox.Enabled = Not chkShutdownAfterClean.Checked
    End Sub


    Private Sub PBPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBPause.Click
        ' Tag "1" means counting with the pause icon shown, and "0" means paused, so a click flips
        ' the state.
        If PBPause.Tag = "1" Then
            PauseCountdown(True)
        Else
            PauseCountdown(False)

        End If

    End Sub
    ''' <summary>
    ''' The one place that changes the icon, the Tag and the timer together, keeping the three
    ''' consistent.
    ''' </summary>
    Private Sub PauseCountdown(ByVal Paused As Boolean)
        If Paused Then
            PBPause.Image = My.Resources.Start48
            PBPause.Tag = "0"
            CountdownTimer.Enabled = False
        Else
            PBPause.Image = My.Resources.Pause48
            PBPause.Tag = "1"
            CountdownTimer.Enabled = True
        End If
    End Sub
End Class
End Namespace
