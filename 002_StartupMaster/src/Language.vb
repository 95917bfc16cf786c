''' <summary>
''' The messages and source types that FrmMain.EntryCommands.vb shows. Where another piece asks
''' StringLookup for the same text, these ask it too.
''' </summary>
Friend Module Language

    Friend ReadOnly MsgQuestion As String = "Delete this startup entry? "
    Friend ReadOnly MsgBadPath As String = StringLookup.GetText(-684246387)
    ''' <summary>
    ''' The action button's text while it offers to disable the entry.
    ''' </summary>
    Friend ReadOnly DisableText As String = StringLookup.GetText(-684248381)
    Friend ReadOnly MsgBadCore As String = "StartupMaster.dll is missing from the program's folder."
    Friend ReadOnly MsgBackupSuccess As String = "The entry was backed up to "
    Friend ReadOnly MsgBackupError As String = "The entry could not be backed up."

    ' The source types of enabled and of disabled entries.
    Friend ReadOnly StatusEnabled As String = StringLookup.GetString(-684259913)
    Friend ReadOnly StatusDisabled As String = StringLookup.GetString(-684248398)

    ''' <summary>
    ''' The entry kinds: a registry value, a subkey kind, a file or folder, (3) read nowhere, and
    ''' the other subkey kind.
    ''' </summary>
    Friend ReadOnly EntryKinds As String() = {StringLookup.GetText(-684252115), StringLookup.GetText(-684245853), StringLookup.GetText(-684252167), String.Empty, StringLookup.GetText(-684245999)}

End Module
