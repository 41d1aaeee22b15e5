<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Runs a program's own start on a UI thread and reads what the suite tools' stand-in logged.</summary>
Module Ui
    ReadOnly LogPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "SuiteTools.log")

    Const OptionsKey As String = "Software\Sample Software\Sample Suite\1-Click Cleaner"

    Sub ClearLog()
        IO.File.Delete(LogPath)
    End Sub

    ''' <summary>A registered copy, every option off, no log yet.</summary>
    Sub ResetOptions()
        W7MPCL.RegisterPWDOK.Registered = True
        AppHost.CleanerSettings.CleanPrivacy = False
        AppHost.CleanerSettings.DefragRegistry = False
        AppHost.CleanerSettings.ShutdownAfterClean = False
        AppHost.CleanerSettings.DisableFinishBox = False
        AppHost.CleanerSettings.LastCleanDate = ""
        SetSilentMode(False)
        ClearLog()
    End Sub

    ''' <summary>Nothing in the program sets this option, so the test writes it as the suite would.</summary>
    Sub SetSilentMode(silent As Boolean)
        W7MPCL.MyClsBlnREG_DWORD.SetRegValue(Microsoft.Win32.Registry.CurrentUser, OptionsKey, "SilentMode", silent)
    End Sub

    ''' <summary>
    ''' Starts the window program through its Sub Main and runs steps on its window once shown;
    ''' every other form goes to onDialog, or is closed.
    ''' </summary>
    Sub RunWindow(steps As Action(Of frmMain), Optional onDialog As Action(Of Form) = Nothing, Optional args As String() = Nothing)
        Run(Sub() GetType(frmMain).Assembly.EntryPoint.Invoke(Nothing, {If(args, New String() {})}),
            Sub(form)
                If TypeOf form Is frmMain Then
                    steps(DirectCast(form, frmMain))
                ElseIf onDialog IsNot Nothing Then
                    onDialog(form)
                Else
                    form.Close()
                End If
            End Sub)
    End Sub

    Function LoggedTools() As String()
        If Not IO.File.Exists(LogPath) Then Return {}
        Return IO.File.ReadAllLines(LogPath)
    End Function

    ''' <summary>
    ''' Runs start on an STA thread. While it runs, each form that is shown is handed once to
    ''' onForm, on that thread. Returns when start returns, and rethrows what either threw.
    ''' </summary>
    Sub Run(start As Action, onForm As Action(Of Form))
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(
            Sub()
                Dim seen As New HashSet(Of Form)
                Dim poll As New Timer With {.Interval = 100}
                AddHandler poll.Tick,
                    Sub()
                        ' Queued, not called, so that a modal loop inside onForm still sees the next form.
                        For Each form As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso seen.Add(f)).ToList()
                            form.BeginInvoke(Sub()
                                                 Try
                                                     onForm(form)
                                                 Catch ex As Exception
                                                     If failure Is Nothing Then failure = ex
                                                     form.Close()
                                                 End Try
                                             End Sub)
                        Next
                    End Sub
                poll.Start()
                Try
                    start()
                Catch ex As Exception
                    failure = ex
                End Try
                poll.Dispose()
            End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        Assert.True(thread.Join(TimeSpan.FromSeconds(90)), "the program did not end")
        If failure IsNot Nothing Then Throw failure
    End Sub

    ''' <summary>Keeps the UI thread's messages moving until the condition holds.</summary>
    Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 10)
        Dim deadline As Date = Now.AddSeconds(seconds)
        While Not condition()
            Assert.True(Now < deadline, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Function Descendants(Of T As Control)(parent As Control) As List(Of T)
        Dim found As New List(Of T)
        For Each child As Control In parent.Controls
            If TypeOf child Is T Then found.Add(DirectCast(child, T))
            found.AddRange(Descendants(Of T)(child))
        Next
        Return found
    End Function

    ''' <summary>Raises a control's Click or LinkClicked as a user's click does.</summary>
    Sub Click(control As Control)
        If TypeOf control Is LinkLabel Then
            Dim link As LinkLabel = DirectCast(control, LinkLabel)
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(link, {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        Else
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
        End If
    End Sub
End Module
