' Stand-in for Microsoft.Samples' TaskDialog, a wrapper of a Windows DLL that can't be had here.
' A modal form with the instruction, one button per TaskDialogButton and an optional progress bar.
Namespace Microsoft.Samples

    Public Enum TaskDialogIcon
        None
        Warning
    End Enum

    Public Enum TaskDialogNotification
        Timer
    End Enum

    Public Class TaskDialogButton
        Public Property ButtonId As Integer
        Public Property ButtonText As String
    End Class

    Public Class TaskDialogNotificationArgs
        Public Property Notification As TaskDialogNotification
        ''' <summary>Milliseconds since the dialog opened.</summary>
        Public Property TimerTickCount As UInteger
    End Class

    Public Delegate Function TaskDialogCallback(activeTaskDialog As ActiveTaskDialog, args As TaskDialogNotificationArgs, callbackData As Object) As Boolean

    ''' <summary>The open dialog, as the callback sees it.</summary>
    Public Class ActiveTaskDialog
        Friend ReadOnly Form As New Form
        Friend ReadOnly Bar As New ProgressBar
        Friend Result As Integer = DialogResult.Cancel

        Public Sub SetProgressBarRange(minimum As Integer, maximum As Integer)
            Bar.Minimum = minimum
            Bar.Maximum = maximum
        End Sub

        Public Sub SetProgressBarPosition(position As Integer)
            Bar.Value = Math.Max(Bar.Minimum, Math.Min(Bar.Maximum, position))
        End Sub

        ''' <summary>Closes the dialog as if the button with this id were clicked.</summary>
        Public Sub ClickButton(buttonId As Integer)
            Result = buttonId
            Form.Close()
        End Sub
    End Class

    Public Class TaskDialog
        ''' <summary>In dialog units, about two pixels each.</summary>
        Public Property Width As Integer
        Public Property MainIcon As TaskDialogIcon
        Public Property WindowTitle As String
        Public Property MainInstruction As String
        Public Property Buttons As TaskDialogButton() = {}
        Public Property CallbackTimer As Boolean
        Public Property AllowDialogCancellation As Boolean
        Public Property ShowProgressBar As Boolean
        Public Property Callback As TaskDialogCallback

        ''' <summary>Shows the dialog modally; returns the clicked button's id, DialogResult.Cancel when cancelled.</summary>
        Public Function Show() As Integer
            Dim active As New ActiveTaskDialog
            Dim form As Form = active.Form
            form.Text = WindowTitle
            form.FormBorderStyle = FormBorderStyle.FixedDialog
            form.ControlBox = AllowDialogCancellation
            form.StartPosition = FormStartPosition.CenterScreen
            ' A real task dialog sizes itself when Width is 0. Here the text is then 300 pixels
            ' wide, and any Width under 150 gives the same 300 (for example, 100 × 2 = 200 is
            ' raised to 300).
            Dim textWidth As Integer = Math.Max(Width * 2, 300)
            Dim panel As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoSize = True, .Padding = New Padding(8)}
            form.Controls.Add(panel)
            If MainIcon = TaskDialogIcon.Warning Then panel.Controls.Add(New PictureBox With {.Image = SystemIcons.Warning.ToBitmap, .Size = New Size(32, 32)})
            panel.Controls.Add(New Label With {.Text = MainInstruction, .AutoSize = True, .MaximumSize = New Size(textWidth, 0)})
            If ShowProgressBar Then
                active.Bar.Width = textWidth
                panel.Controls.Add(active.Bar)
            End If
            For Each definition As TaskDialogButton In Buttons
                Dim id As Integer = definition.ButtonId
                Dim button As New Button With {.Text = definition.ButtonText, .AutoSize = True}
                AddHandler button.Click, Sub() active.ClickButton(id)
                panel.Controls.Add(button)
            Next
            form.AutoSize = True
            form.AutoSizeMode = AutoSizeMode.GrowAndShrink
            Dim ticker As New Timer With {.Interval = 200}
            Dim opened As Date = Now
            AddHandler ticker.Tick, Sub()
                                        Dim args As New TaskDialogNotificationArgs With {.Notification = TaskDialogNotification.Timer, .TimerTickCount = CUInt((Now - opened).TotalMilliseconds)}
                                        ' The callback's Boolean result is ignored, so
                                        ' TimerTickCount always counts from opening. The real
                                        ' wrapper restarts the count when the callback returns
                                        ' True.
                                        Callback.Invoke(active, args, Nothing)
                                    End Sub
            If CallbackTimer AndAlso Callback IsNot Nothing Then ticker.Start()
            form.ShowDialog()
            ticker.Dispose()
            form.Dispose()
            Return active.Result
        End Function
    End Class

End Namespace
