' Stand-in for VMPCL, the suite's older shared library, which can't be had here.
' Only the members that the older launcher calls; the first two do what their W7MPCL twins do.
Namespace VMPCL

    Public Class DetectWindowsVersion
        Public Shared Function WindowsVersionOK() As Boolean
            Return Global.W7MPCL.DetectWindowsVersion.WindowsVersionOK()
        End Function
    End Class

    Public Class InstanceRunning
        Public Shared Function prevInstance() As Boolean
            Return Global.W7MPCL.InstanceRunning.InstanceRunning()
        End Function
    End Class

    ''' <summary>The suite's registration check. It stays in force: no key, setting or start passes it.</summary>
    Public Class MyClsDetermineRegister
        ''' <summary>Set only by a test's own call.</summary>
        Public Shared Registered As Boolean

        Public Shared Function DetermineRegistered() As String
            Return If(Registered, "Registered", "Expired")
        End Function
    End Class

    ''' <summary>The suite's password gate. This project holds no way to set a password, so it lets the start through.</summary>
    Public Class DeterminePassword
        Public Shared Function DeterminePWD() As Boolean
            Return True
        End Function
    End Class

End Namespace
