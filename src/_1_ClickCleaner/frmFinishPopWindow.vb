' Popup form that positions itself at the bottom-right of the screen's working area, above the
' taskbar, and ends the whole application when closed.
Imports System.Windows.Forms

Namespace _1_ClickCleaner
Public Class frmFinishPopWindow

    Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Form.
        InitializeComponent()

        ' Инициализация добавлена после вызова InitializeComponent().
        SetPosition()

    End Sub

    Private Sub SetPosition()
        Dim workingArea As Rectangle = Screen.GetWorkingArea(Me)
        Me.Location = New Point(workingArea.Right - Me.Width, _
            workingArea.Bottom - Me.Height)
        ' Keeps only the title text before the first hyphen, so "Cleaner - Pro" gives "Cleaner "
        ' with its trailing space.
        Me.CaptionText = My.Application.Info.Title.ToString().Split("-"c)(0)
    End Sub

    Private Sub frmFinishPopWindow_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.ExitThread()
        End
    End Sub
End Class
End Namespace
