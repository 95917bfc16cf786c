''' <summary>
''' Where the options are saved, the search engines, and how StartupGuard is registered, started
''' and found. StartupGuard reads its options under the same key and value names.
''' </summary>
Friend Module SettingNames

    ' The main window reads these two options under the same key and value names.
    Friend ReadOnly SettingsKey As String = StringLookup.GetString(-684247682)
    Friend ReadOnly SettingScan As String = StringLookup.GetString(-684247878)
    Friend ReadOnly SettingSearch As String = StringLookup.GetString(-684247864)
    Friend ReadOnly SettingDelayBefore As String = "Delay Before"
    Friend ReadOnly SettingDelayBetween As String = "Delay Between"
    Friend ReadOnly SettingPriority As String = "Priority"

    ' Each engine's address, to which the quoted entry name is added.
    Friend ReadOnly SettingGoogle As String = "https://www.google.com/search?q="
    Friend ReadOnly SettingAsk As String = "https://www.ask.com/web?q="
    Friend ReadOnly SettingBing As String = "https://www.bing.com/search?q="

    ''' <summary>
    ''' StartupGuard reads its options under this same key.
    ''' </summary>
    Friend ReadOnly SettingGuardLocation As String = "HKEY_CURRENT_USER\Software\Startup-Master\Guard"
    Friend ReadOnly SettingGuardItems As String = "Guard Items"
    Friend ReadOnly SettingGuardStart As String = "Guard Start"
    Friend ReadOnly SettingGuardAlert As String = "Guard Alert"
    Friend ReadOnly SettingGuardLogging As String = "Guard Logging"

    ' The guard's run entry: the run key the main window lists, with and without its hive.
    Friend ReadOnly SettingGuardRunSubKey As String = RunKey1
    Friend ReadOnly SettingGuardRunKey As String = "HKEY_LOCAL_MACHINE\" & SettingGuardRunSubKey
    Friend ReadOnly SettingGuardName As String = "StartupGuard"

    Friend ReadOnly GuardFile As String = IO.Path.DirectorySeparatorChar & "StartupGuard.exe"
    ''' <summary>
    ''' The argument of an ordinary guard start.
    ''' </summary>
    Friend ReadOnly GuardStartArgument As String = "/start"
    ''' <summary>
    ''' The process name a running guard is found under; Mono lists every program it runs under
    ''' its own name.
    ''' </summary>
    Friend ReadOnly SettingGuardProcess As String = If(Type.GetType("Mono.Runtime") Is Nothing, "StartupGuard", "mono-sgen")

    ''' <summary>
    ''' The main window.
    ''' </summary>
    Friend ReadOnly Property MainWindow As FrmMain
        Get
            Return My.Forms.FrmMain
        End Get
    End Property

End Module
