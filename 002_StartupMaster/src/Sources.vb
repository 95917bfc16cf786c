''' <summary>
''' The registry keys, folders and labels that FrmMain.EntryCommands.vb loads, under the names it
''' uses. Each asks StringLookup for the same key or label as the matching view in FrmMain.Views.vb.
''' </summary>
Friend Module Sources

    ' The run keys, read under both hives.
    Friend ReadOnly RunKey1 As String = StringLookup.GetString(-684252074)
    Friend ReadOnly RunKey2 As String = StringLookup.GetString(-684252286)
    Friend ReadOnly RunKey3 As String = StringLookup.GetString(-684248859)
    Friend ReadOnly RunKey4 As String = StringLookup.GetString(-684249012)
    Friend ReadOnly RunKey5 As String = StringLookup.GetString(-684245068)
    Friend ReadOnly UserRunLabel As String = StringLookup.GetString(-684252859)
    Friend ReadOnly MachineRunLabel As String = StringLookup.GetString(-684253004)

    ' The one key read under HKEY_USERS.
    Friend ReadOnly SID As String = StringLookup.GetString(-684245356)
    Friend ReadOnly UsersLabel As String = StringLookup.GetString(-684245129)

    ' The key of delayed registry entries.
    Friend ReadOnly DelayedKey As String = StringLookup.GetString(-684252230)
    Friend ReadOnly UserDelayedLabel As String = StringLookup.GetString(-684253045)

    ' The keys of disabled values.
    Friend ReadOnly DisabledKey1 As String = StringLookup.GetString(-684245261)
    Friend ReadOnly DisabledKey2 As String = StringLookup.GetString(-684245422)
    Friend ReadOnly DisabledKey3 As String = StringLookup.GetString(-684245564)
    Friend ReadOnly UserDisabledLabel1 As String = StringLookup.GetString(-684245289)
    Friend ReadOnly UserDisabledLabel2 As String = StringLookup.GetString(-684245458)
    Friend ReadOnly MachineDisabledLabel As String = StringLookup.GetString(-684245739)

    ' The folder labels.
    Friend ReadOnly UserStartupLabel As String = StringLookup.GetString(-684252613)
    Friend ReadOnly CommonStartupLabel As String = StringLookup.GetString(-684252724)
    Friend ReadOnly UserDisabledFolderLabel As String = StringLookup.GetString(-684245898)
    Friend ReadOnly CommonDisabledFolderLabel As String = StringLookup.GetString(-684246120)
    Friend ReadOnly DelayedFolderLabel As String = StringLookup.GetString(-684252692)

    ''' <summary>
    ''' Where BackupEntry writes the .reg backups.
    ''' </summary>
    Friend ReadOnly BackupDir As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "Startup Master Backups")

    ''' <summary>
    ''' Regedit's export command; BackupEntry adds the quoted file and key.
    ''' </summary>
    Friend ReadOnly SystemRegeditPath As String = "regedit.exe /e "

End Module
