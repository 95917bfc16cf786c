''' <summary>
''' The registry keys, folders and labels that FrmMain.EntryCommands.vb loads, under the names it
''' uses. Each asks StringLookup for the same key or label as the matching view in FrmMain.Views.vb.
''' </summary>
Friend Module Sources

    ' The run keys, read under both hives.
    Friend ReadOnly RegSubKey1 As String = StringLookup.GetString(-684252074)
    Friend ReadOnly RegSubKey3 As String = StringLookup.GetString(-684252286)
    Friend ReadOnly RegSubKey4 As String = StringLookup.GetString(-684248859)
    Friend ReadOnly RegSubKey5 As String = StringLookup.GetString(-684249012)
    Friend ReadOnly RegSubKey6 As String = StringLookup.GetString(-684245068)
    Friend ReadOnly StartMenu1 As String = StringLookup.GetString(-684252859)
    Friend ReadOnly grpCommon As String = StringLookup.GetString(-684253004)

    ' The one key read under HKEY_USERS.
    Friend ReadOnly SID As String = StringLookup.GetString(-684245356)
    Friend ReadOnly UsersGroupCommon As String = StringLookup.GetString(-684245129)

    ' The Winlogon key.
    Friend ReadOnly RegStrName As String = StringLookup.GetString(-684252230)
    Friend ReadOnly StartMenu2 As String = StringLookup.GetString(-684253045)

    ' The keys of disabled values.
    Friend ReadOnly RegSubKey7 As String = StringLookup.GetString(-684245261)
    Friend ReadOnly RegSubKey8 As String = StringLookup.GetString(-684245422)
    Friend ReadOnly RegSubKey9 As String = StringLookup.GetString(-684245564)
    Friend ReadOnly RunServicesOnce As String = StringLookup.GetString(-684245289)
    Friend ReadOnly RunServices As String = StringLookup.GetString(-684245458)
    Friend ReadOnly grpServices As String = StringLookup.GetString(-684245739)

    ' The folder labels.
    Friend ReadOnly StartupUser As String = StringLookup.GetString(-684252613)
    Friend ReadOnly StartupUserCommon As String = StringLookup.GetString(-684252724)
    Friend ReadOnly StartupUserOFF As String = StringLookup.GetString(-684245898)
    Friend ReadOnly StartupUserOFFCommon As String = StringLookup.GetString(-684246120)
    Friend ReadOnly RunOnceWin As String = StringLookup.GetString(-684252692)

    ''' <summary>
    ''' Where BackupEntry writes the .reg backups.
    ''' </summary>
    Friend ReadOnly BackupDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Startup Master Backups")

    ''' <summary>
    ''' Regedit's export command; BackupEntry adds the quoted file and key.
    ''' </summary>
    Friend ReadOnly SystemRegeditPath As String = "regedit.exe /e "

End Module
