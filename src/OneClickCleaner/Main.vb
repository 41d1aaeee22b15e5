' Runs two cleaner programs from the startup folder one after the other, then reports that it has
' finished. Main first checks the Windows version result and the previous-instance flag, and
' InitRegisterPWD then checks registration and the password. Any failing check stops the process
' with End. RunPrograms starts each program with "/auto" and blocks until it exits, so the second
' program starts only after the first has finished.
Imports System
Imports System.Windows.Forms
Imports VMPCL

Namespace OneClickCleaner
Module Main
    Private objMutex As System.Threading.Mutex

    <STAThread()>
    Sub main()
        Application.EnableVisualStyles()
        'Detect Windows version before running
        If DetectWindowsVersion.WindowsVersionOK = False Then
            End
        End If

        If InstanceRunning.prevInstance = True Then
            ' Only Major.Minor is shown, e.g. 2.1 for version 2.1.3.0.
            MessageBox.Show(My.Application.Info.ProductName & " " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & " is running!", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End
        End If

        Call InitRegisterPWD()
        Call RunPrograms(Application.StartupPath & "\JunkFileCleaner.exe", "/auto")
        Threading.Thread.Sleep(1000)
        Call RunPrograms(Application.StartupPath & "\RegistryCleaner.exe", "/auto")
        MessageBox.Show("1-Click Cleaner done!", "Finish", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub RunPrograms(ByVal FileName As String, ByVal Arguments As String)
        Try
            Dim objP As New Process()
            objP.StartInfo.FileName = FileName
            If Arguments <> "" Then
                objP.StartInfo.Arguments = Arguments
            End If
            objP.Start()
            ' WaitForExit keeps the runs sequential. A start failure is shown as a message, and
            ' Main continues with its next step.
            objP.WaitForExit()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub InitRegisterPWD()
        Try
            Select Case MyClsDetermineRegister.DetermineRegistered
                ' "Registered", and any value other than "Expired", falls through to the password
                ' check.
                Case "Registered"
                Case "Expired"
                    End
            End Select

            If DeterminePassword.DeterminePWD = False Then
                End
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            End
        End Try
    End Sub

    Private Function HaveInstance() As Boolean
        MessageBox.Show(Process.GetCurrentProcess.Id)
        Dim p As Process

        For Each p In Process.GetProcesses
            MessageBox.Show(p.Id)
            If p.Id = Process.GetCurrentProcess.Id Then
                Return True
            End If
        Next
        Return False
    End Function

End Module
End Namespace
