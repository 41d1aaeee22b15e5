''' <summary>The older launcher.</summary>
Public Class LauncherTests
    <Fact>
    Sub Launcher_RunsJunkThenRegistryCleanerThenSaysDone()
        ' The older launcher checks VMPCL's registration, and this class has no constructor
        ' resetting state, so the flag and the log are set up here.
        VMPCL.MyClsDetermineRegister.Registered = True
        ClearLog()
        Dim done As Integer
        ' Passing Nothing as the argument array suits a Main that takes no parameters. The
        ' launcher is expected to show exactly one done dialog.
        Run(Sub() Reflection.Assembly.Load("OneClickCleaner").EntryPoint.Invoke(Nothing, Nothing),
            Sub(dialog)
                done += 1
                dialog.Close()
            End Sub)
        Assert.Equal({"JunkFileCleaner.exe /auto", "RegistryCleaner.exe /auto"}, LoggedTools())
        Assert.Equal(1, done)
    End Sub
End Class
