' Program entry point: detects a launch by scheduled task from its single argument, then starts
' the main form through FormSetting.
Imports W10MPCL
Namespace _1_ClickCleaner
Module Module_Main

    Public blnStartByTask As Boolean = False
    <STAThread>
    Sub Main(comArg() As String)
        If comArg.Length = 1 Then
            If comArg(0) = PublicEnum.EnumBootArg.STARTBYTASK.ToString Then
                blnStartByTask = True
            End If
        End If
        ' Both conditions must hold, so a manual launch takes the normal start even in silent
        ' mode.
        If blnStartByTask AndAlso Module_Configuration.SilentMode Then
            FormSetting.SubMainStartNotShowOnTaskbar(Of frmMain)()
        Else
            FormSetting.SubMainStart(Of frmMain)()
        End If
    End Sub

End Module
End Namespace
