' Stand-in for the suite's other programs (PrivacyProtector, JunkFileCleaner, RegistryCleaner,
' RegistryDefrag, LaunchTaskCommand, MyTask), which can't be had here. A copy is put under each
' of their names; it prints one line naming the program it was started as and its arguments,
' appends the same line to SuiteTools.log in the temporary folder, and exits.
Module SuiteTool
    Sub Main(args() As String)
        Dim name As String = Environment.GetCommandLineArgs()(0).Split("\"c, "/"c).Last()
        Dim line As String = (name & " " & String.Join(" ", args)).Trim()
        Console.WriteLine(line)
        IO.File.AppendAllText(IO.Path.Combine(IO.Path.GetTempPath(), "SuiteTools.log"), line & Environment.NewLine)
    End Sub
End Module
