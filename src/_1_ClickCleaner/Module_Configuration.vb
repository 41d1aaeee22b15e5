' Keeps the cleaner's user settings as values in the current user's registry, all under one key
' path built once from the application's company name and title. Each boolean property reads or
' writes a value of its own name through MyClsBlnREG_DWORD, and the last clean date is read and
' written through MyClsREG_SZ. Every property access goes to the registry, and nothing is cached
' in memory. The action enumeration lists the kinds of action that can be selected.
Imports System
Imports System.Runtime.InteropServices

Imports Microsoft.Win32

Imports W7MPCL
Namespace _1_ClickCleaner
Module Module_Configuration

    ''' <summary>
    ''' Each member has an explicit number, so reordering or inserting members leaves existing
    ''' integer values unchanged.
    ''' </summary>
    Public Enum EnumActionType As Integer
        PowerOff = 0
        TurnOff = 1
        Restart = 2
        Logoff = 3
        Hibernate = 4
        StandBy = 5
        LockWorkstation = 6
        Reminder = 7
        RunFile = 8
        OpenURL = 9
        TurnOffMonitor = 10
    End Enum
    ''' <summary>
    ''' The title must contain at least two hyphens, or the (1) or (2) index fails when the module
    ''' first initializes. The parts are trimmed and the last two are joined again with a hyphen, so
    ''' company Acme with title "Cleaner - One - Click" gives Software\Acme\Cleaner\One-Click.
    ''' </summary>
    Private STRegLocation As String = "Software\" &
    Trim(My.Application.Info.CompanyName) & "\" &
    Trim(My.Application.Info.Title.ToString.Split("-")(0)) & "\" &
    Trim(My.Application.Info.Title.ToString.Split("-")(1)) & "-" &
    Trim(My.Application.Info.Title.ToString.Split("-")(2))


    ''' <summary>
    ''' The getter and the setter use the same value name under the same key, so the getter reads
    ''' back what the setter wrote.
    ''' </summary>
    Public Property CleanPrivacy() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted( _
                     Microsoft.Win32.Registry.CurrentUser, _
                         STRegLocation, _
                             "CleanPrivacy")
        End Get

        Set(ByVal value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue( _
                            Microsoft.Win32.Registry.CurrentUser, _
                            STRegLocation, _
                            "CleanPrivacy", value)


        End Set
    End Property

    Public Property DefragRegistry() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted( _
                     Microsoft.Win32.Registry.CurrentUser, _
                         STRegLocation, _
                             "DefragRegistry")
        End Get

        Set(ByVal value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue( _
                            Microsoft.Win32.Registry.CurrentUser, _
                            STRegLocation, _
                            "DefragRegistry", value)


        End Set
    End Property

    Public Property ShutdownAfterClean() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted( _
                     Microsoft.Win32.Registry.CurrentUser, _
                         STRegLocation, _
                             "ShutdownAfterClean")
        End Get

        Set(ByVal value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue( _
                            Microsoft.Win32.Registry.CurrentUser, _
                            STRegLocation, _
                            "ShutdownAfterClean", value)


        End Set
    End Property


    Public Property DisableFinishBox() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted( _
                     Microsoft.Win32.Registry.CurrentUser, _
                         STRegLocation, _
                             "DisableFinishBox")
        End Get

        Set(ByVal value As Boolean)
            MyClsBlnREG_DWORD.SetRegValue( _
                            Microsoft.Win32.Registry.CurrentUser, _
                            STRegLocation, _
                            "DisableFinishBox", value)


        End Set
    End Property
    ''' <summary>
    ''' The date is stored as plain text rather than as a date type, and the fourth argument is
    ''' passed as the fallback for the read.
    ''' </summary>
    Public Property LastCleanDate() As String
        Get
            Return MyClsREG_SZ.GetRegValue(Microsoft.Win32.Registry.CurrentUser, _
        STRegLocation, "LastCleanDate", "")
        End Get
        Set(ByVal value As String)
            MyClsREG_SZ.SetRegValue(Microsoft.Win32.Registry.CurrentUser, STRegLocation, "LastCleanDate", value)
        End Set
    End Property

    ''' <summary>
    ''' This property is read-only: nothing in this module writes SilentMode, so here it is only
    ''' ever read from the registry.
    ''' </summary>
    Public ReadOnly Property SilentMode() As Boolean
        Get
            Return MyClsBlnREG_DWORD.RegIsSeted( _
                     Microsoft.Win32.Registry.CurrentUser, _
                         STRegLocation, _
                             "SilentMode")
        End Get
    End Property

End Module
End Namespace
