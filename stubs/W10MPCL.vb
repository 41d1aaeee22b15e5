' Stand-in for W10MPCL, the suite's newer shared library, which can't be had here.
' Only the members that the project calls.
Namespace W10MPCL

    Public Class PublicEnum
        Public Enum EnumBootArg
            STARTBYTASK
        End Enum
    End Class

    Public Class FormSetting
        ''' <summary>Runs a new T as the application's main form.</summary>
        Public Shared Sub SubMainStart(Of T As {Form, New})()
            Application.EnableVisualStyles()
            Application.Run(New T)
        End Sub

        ''' <summary>As SubMainStart, with the form kept off the taskbar.</summary>
        Public Shared Sub SubMainStartNotShowOnTaskbar(Of T As {Form, New})()
            Application.EnableVisualStyles()
            Application.Run(New T With {.ShowInTaskbar = False})
        End Sub
    End Class

End Namespace
