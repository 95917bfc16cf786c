Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' The selected row of the main list and the places its entry came from, as OnItemSelected
''' fills them, plus the program's own folders for delayed and disabled startup items.
''' </summary>
Friend Module SelectionState

    ''' <summary>
    ''' The selected row; -1 means no row is selected.
    ''' </summary>
    Friend SelectedIndex As Integer
    Friend EntryName As String = String.Empty
    Friend EntryCommand As String = String.Empty
    ''' <summary>
    ''' Whether the entry is a registry value, a file or folder, or one of the two subkey kinds.
    ''' </summary>
    Friend EntryKind As String = String.Empty
    Friend RootKey As RegistryKey
    Friend KeyPath As String = String.Empty
    Friend FolderPath As String = String.Empty

    Private ReadOnly UserFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Startup Master")
    Private ReadOnly CommonFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Startup Master")

    ' Delayed startup items, for the current user and for all users.
    Friend ReadOnly UserStartupFolder As String = Path.Combine(UserFolder, "Delayed")
    Friend ReadOnly CommonStartupFolder As String = Path.Combine(CommonFolder, "Delayed")

    ' Disabled startup items, for the current user and for all users.
    Friend ReadOnly DisabledUserFolder As String = Path.Combine(UserFolder, "Disabled")
    Friend ReadOnly DisabledCommonFolder As String = Path.Combine(CommonFolder, "Disabled")

End Module
