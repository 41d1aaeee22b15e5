' Keeps the cleaner's user options as values in a per-user registry key. The key's path comes from
' the assembly's company name and title. Each property reads or writes the registry on every get
' and set and keeps no cached copy. The module also lists the power and follow-up actions.
Namespace AppHost
Module CleanerSettings

    ' Registry Administration

    Public Enum EnumActionType As Integer
        ''' <summary>
        ''' Members take the integers 0 to 10 in declaration order (PowerOff 0, TurnOffMonitor 10),
        ''' so inserting or reordering members changes the number behind every later member.
        ''' </summary>
        PowerOff
        TurnOff
        Restart
        Logoff
        Hibernate
        StandBy
        LockWorkstation
        Reminder
        RunFile
        OpenURL
        TurnOffMonitor
    End Enum

    ''' <summary>
    ''' The title is split on hyphens and its first three parts are trimmed. Company "Co" and title
    ''' "Alpha - Beta - Gamma" give "Software\Co\Alpha\Beta-Gamma". Parts after the third are
    ''' dropped. A title with fewer than two hyphens puts an index out of range when the module is
    ''' first initialized.
    ''' </summary>
    Private registryKeyPath As String = "Software\" & Trim( _
                                          My.Application.Info.CompanyName) & "\" & Trim _
                                          (My.Application.Info.Title.ToString. _
                                               Split(New Char() {"-"c})(0)) & "\" & Trim _
                                          (My.Application.Info.Title.ToString. _
                                               Split(New Char() {"-"c})(1)) & "-" & Trim(My.Application.Info.Title.ToString.Split _
                                                (New Char() {"-"c})(2))

    ''' <summary>
    ''' Each Boolean option is stored as a value of the same name under this key in
    ''' HKEY_CURRENT_USER, and its getter and setter pass matching arguments to the W7MPCL helper.
    ''' </summary>
    Public Property CleanPrivacy As Boolean
        Get
            Return W7MPCL.MyClsBlnREG_DWORD.RegIsSeted(Microsoft.Win32.Registry.CurrentUser, registryKeyPath, "CleanPrivacy")
        End Get
        Set(ByVal value As Boolean)
            W7MPCL.MyClsBlnREG_DWORD.SetRegValue(Microsoft.Win32.Registry.CurrentUser, registryKeyPath, "CleanPrivacy", value)
        End Set
    End Property

    Public Property DefragRegistry As Boolean
        Get
            Return W7MPCL.MyClsBlnREG_DWORD.RegIsSeted(Microsoft.Win32.Registry.CurrentUser, registryKeyPath, "DefragRegistry")
        End Get
        Set(ByVal value As Boolean)
            W7MPCL.MyClsBlnREG_DWORD.SetRegValue(Microsoft.Win32.Registry.CurrentUser, registryKeyPath, "DefragRegistry", value)
        End Set
    End Property

    Public Property ShutdownAfterClean As Boolean
        Get
            Return W7MPCL.MyClsBlnREG_DWORD.RegIsSeted(Microsoft.Win32.Registry.CurrentUser, registryKeyPath, "ShutdownAfterClean")
        End Get
        Set(ByVal value As Boolean)
            W7MPCL.MyClsBlnREG_DWORD.SetRegValue(Microsoft.Win32.Registry.CurrentUser, registryKeyPath, "ShutdownAfterClean", value)
        End Set

    End Property

    Public Property DisableFinishBox As Boolean
        Get
            Return W7MPCL.MyClsBlnREG_DWORD.RegIsSeted(Microsoft.Win32.Registry.CurrentUser, registryKeyPath, "DisableFinishBox")
        End Get
        Set(ByVal value As Boolean)
            W7MPCL.MyClsBlnREG_DWORD.SetRegValue(Microsoft.Win32.Registry.CurrentUser, registryKeyPath, "DisableFinishBox", value)
        End Set

    End Property

    ''' <summary>
    ''' The date is kept as free text, so its format is whatever the writer supplied.
    ''' </summary>
    Public Property LastCleanDate As String
        Get
            Return W7MPCL.MyClsREG_SZ.GetRegValue(Microsoft.Win32.Registry.CurrentUser, registryKeyPath, "LastCleanDate", "")
        End Get
        Set(ByVal value As String)
            W7MPCL.MyClsREG_SZ.SetRegValue(Microsoft.Win32.Registry.CurrentUser, registryKeyPath, "LastCleanDate", value)
        End Set

    End Property

End Module
End Namespace
