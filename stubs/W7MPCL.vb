' Stand-in for W7MPCL, the suite's shared library, which can't be had here.
' Only the members that the project calls.
Namespace W7MPCL

    ''' <summary>A Boolean option kept as a DWORD, 1 for True.</summary>
    Public Class MyClsBlnREG_DWORD
        Public Shared Function RegIsSeted(hive As RegistryKey, key As String, name As String) As Boolean
            Using subKey As RegistryKey = hive.OpenSubKey(key)
                Return subKey IsNot Nothing AndAlso CInt(subKey.GetValue(name, 0)) = 1
            End Using
        End Function

        Public Shared Sub SetRegValue(hive As RegistryKey, key As String, name As String, value As Boolean)
            Using subKey As RegistryKey = hive.CreateSubKey(key)
                subKey.SetValue(name, If(value, 1, 0), RegistryValueKind.DWord)
            End Using
        End Sub
    End Class

    ''' <summary>A string option; GetRegValue gives the default when the value is missing.</summary>
    Public Class MyClsREG_SZ
        Public Shared Function GetRegValue(hive As RegistryKey, key As String, name As String, defaultValue As String) As String
            Using subKey As RegistryKey = hive.OpenSubKey(key)
                If subKey Is Nothing Then Return defaultValue
                Return CStr(subKey.GetValue(name, defaultValue))
            End Using
        End Function

        Public Shared Sub SetRegValue(hive As RegistryKey, key As String, name As String, value As String)
            Using subKey As RegistryKey = hive.CreateSubKey(key)
                subKey.SetValue(name, value, RegistryValueKind.String)
            End Using
        End Sub
    End Class

    Public Class DetectWindowsVersion
        ''' <summary>Windows 7 or later; Mono on Linux stands in for Windows here.</summary>
        Public Shared Function WindowsVersionOK() As Boolean
            Dim os As OperatingSystem = Environment.OSVersion
            Return os.Platform = PlatformID.Unix OrElse (os.Platform = PlatformID.Win32NT AndAlso os.Version >= New Version(6, 1))
        End Function
    End Class

    Public Class InstanceRunning
        Private Shared lockFile As IO.FileStream

        ''' <summary>
        ''' True when another copy of this program already runs: that copy holds a lock on a file
        ''' named after the program in the temporary folder. A lock, unlike a process list, works
        ''' under Mono too, where other copies show only as "mono".
        ''' </summary>
        Public Shared Function InstanceRunning() As Boolean
            If lockFile IsNot Nothing Then Return False
            Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Process.GetCurrentProcess().ProcessName & ".lock")
            Dim stream As New IO.FileStream(path, IO.FileMode.OpenOrCreate, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)
            Try
                stream.Lock(0, 1)
            Catch ex As IO.IOException
                stream.Dispose()
                Return True
            End Try
            lockFile = stream
            Return False
        End Function
    End Class

    ''' <summary>The suite's registration check. It stays in force: no key, setting or start passes it.</summary>
    Public Class RegisterPWDOK
        ''' <summary>Set only by a test's own call.</summary>
        Public Shared Registered As Boolean

        Public Shared Function RegisteredAndPasswordOK(owner As IWin32Window) As Boolean
            Return Registered
        End Function
    End Class

    Public Class DotNetBarColorSchemeType
        Public Shared Sub SetDotNetBarColorSchemeStyle(manager As DevComponents.DotNetBar.StyleManager)
        End Sub
    End Class

    Public Class ShowHelpTip
        Public Shared Sub BalloonTip_BalloonDisplaying(sender As Object, e As EventArgs)
        End Sub
    End Class

End Namespace
