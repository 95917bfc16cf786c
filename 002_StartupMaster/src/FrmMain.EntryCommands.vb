' Event handlers for the main window act on the single entry described by SelectionState, and its
' EntryKind text picks the store to touch: a registry value, a registry subkey, or a file or
' folder in a startup folder. After a confirmed change, delete, disable/enable, add and edit
' reload the list by clicking _refreshMenuItem. That handler unchecks the current filter menu item
' and clicks it again, so the matching loader rebuilds _startupList. The all-entries and
' folder-only loaders fill the list through AddRegistryItems, AddInstalledProgramItems and
' AddDirectoryItems, call RefreshSelection, and leave one filter item checked. Run, properties and
' open-folder read the target path from subitem 7 of the selected row, while backup and export
' write files to disk.
Imports System.IO, System.Text, Microsoft.Win32
Imports System.ComponentModel
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class FrmMain
    Inherits Form

#Region " Registry - Delete a entry "

    ''' <summary>
    ''' Removes the selected entry after a Yes answer. The store touched depends on SelectionState.EntryKind:
    ''' EntryKinds(0) deletes a value under SelectionState.RootKey\SelectionState.KeyPath, EntryKinds(2) deletes a file or
    ''' folder at SelectionState.FolderPath\SelectionState.EntryName, and any other origin deletes a subkey tree under
    ''' HKEY_LOCAL_MACHINE\SelectionState.KeyPath.
    ''' </summary>
    Private Sub DeleteEntry(ByVal e As Object, ByVal [as] As System.EventArgs) Handles _deleteButton.Click, _deleteMenuItem.Click
        ' A negative SelectedIndex is set to 0 so that later reads through the selection fall on
        ' the first row; several handlers below repeat this clamp.
        If SelectionState.SelectedIndex < 0 Then SelectionState.SelectedIndex = 0

        ' The prompt is MsgQuestion followed by the entry name, and Yes is the default button, so
        ' pressing Enter confirms the deletion.
        Dim result As DialogResult = MessageBox.Show( _
            Language.MsgQuestion & SelectionState.EntryName, _
            My.Application.Info.Description, _
            MessageBoxButtons.YesNo, _
            MessageBoxIcon.Exclamation, _
            MessageBoxDefaultButton.Button1)

        If result = Windows.Forms.DialogResult.Yes Then
            Try
                Dim key As RegistryKey

                ' EntryKind is compared as text with entries of Language.EntryKinds; a kind
                ' matching neither index 0 nor index 2 falls through to the subkey branch at the
                ' end.
                If SelectionState.EntryKind = Language.EntryKinds(0) Then

                    ' OpenSubKey returns Nothing when KeyPath does not exist, so DeleteValue then
                    ' throws and the catch shows MsgBadPath; passing False to DeleteValue makes a
                    ' value that is already gone a no-op.
                    key = SelectionState.RootKey.OpenSubKey(SelectionState.KeyPath, True)
                    key.DeleteValue(SelectionState.EntryName, False)
                    key.Close()

                ElseIf SelectionState.EntryKind = Language.EntryKinds(2) Then

                    ' The full path is FolderPath, the directory separator and EntryName, e.g.
                    ' C:\S with app.lnk gives C:\S\app.lnk; a file is tested first, so a name that
                    ' is a file never reaches the folder branch.
                    If IO.File.Exists(SelectionState.FolderPath & IO.Path.DirectorySeparatorChar & SelectionState.EntryName) Then
                        IO.File.Delete(SelectionState.FolderPath & IO.Path.DirectorySeparatorChar & SelectionState.EntryName)
                    ElseIf IO.Directory.Exists(SelectionState.FolderPath & IO.Path.DirectorySeparatorChar & SelectionState.EntryName) Then
                        ' Directory.Delete without the recursive flag throws for a folder that
                        ' still has contents, and that exception lands in the catch below.
                        IO.Directory.Delete(SelectionState.FolderPath & IO.Path.DirectorySeparatorChar & SelectionState.EntryName)
                    Else
                        MessageBox.Show( _
                            Language.MsgBadPath, _
                            My.Application.Info.Description, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, _
                            MessageBoxDefaultButton.Button1)
                    End If

                Else

                    key = Registry.LocalMachine.OpenSubKey(SelectionState.KeyPath, True)
                    ' DeleteSubKeyTree removes EntryName together with every subkey beneath it;
                    ' the False argument makes a missing subkey a no-op instead of an exception.
                    key.DeleteSubKeyTree(SelectionState.EntryName, False)
                    key.Close()

                End If

            Catch ex As Exception
                ' Every exception from the three branches shows this same MsgBadPath text, whether
                ' it comes from a Nothing key or from a denied write under HKEY_LOCAL_MACHINE.
                MessageBox.Show(Language.MsgBadPath, My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
            ' The reload follows any Yes answer, whether the deletion worked or failed, so the
            ' rows show the stores as they are after the attempt.
            _refreshMenuItem.PerformClick()
        End If
    End Sub

#End Region

#Region " Registry - Disable and Enable "

    ''' <summary>
    ''' While the button text reads DisableText the entry is disabled, otherwise it is re-enabled.
    ''' Registry values of EntryKinds(0) go to DelayedKey on disable and to RunKey1 on enable.
    ''' Files and folders move between the Startup folders and SelectionState.DisabledUserFolder or SelectionState.DisabledCommonFolder.
    ''' </summary>
    Private Sub ToggleStartupEntry(ByVal e As Object, ByVal [as] As System.EventArgs)
        If SelectionState.SelectedIndex < 0 Then SelectionState.SelectedIndex = 0

        ' The button caption is the only mode switch: it must equal Language.DisableText for the
        ' disable path, and any other caption takes the enable path.
        If _delayButton.Text = Language.DisableText Then

            ' Disabling is refused unless StartupMaster.dll sits in Application.StartupPath; the
            ' enable path below has no such check.
            If IO.File.Exists(Application.StartupPath & "\StartupMaster.dll") Then

                Try

                    If SelectionState.EntryKind = Language.EntryKinds(0) Then

                        ' The value is copied into DelayedKey under the same root before it is
                        ' removed from KeyPath, so a failed write leaves the original entry in
                        ' place. CreateSubKey opens DelayedKey, or creates it if it is absent.
                        Dim key As RegistryKey = SelectionState.RootKey.CreateSubKey(DelayedKey, RegistryKeyPermissionCheck.ReadWriteSubTree)
                        key.SetValue(SelectionState.EntryName, SelectionState.EntryCommand, Microsoft.Win32.RegistryValueKind.String)
                        key.Close()
                        ' If this delete fails after the copy succeeded, the value remains under
                        ' both KeyPath and DelayedKey.
                        key = SelectionState.RootKey.OpenSubKey(SelectionState.KeyPath, True)
                        key.DeleteValue(SelectionState.EntryName, False)
                        key.Close()

                    Else

                        ' Paths here are joined with a literal backslash rather than
                        ' DirectorySeparatorChar; on Windows both give the same string.
                        If IO.File.Exists(SelectionState.FolderPath & "\" & SelectionState.EntryName) Then
                            ' FolderPath must equal the Startup or CommonStartup path as a string;
                            ' an item in any other folder matches neither branch, so nothing moves
                            ' and no message appears.
                            If SelectionState.FolderPath = Environment.GetFolderPath(Environment.SpecialFolder.Startup) Then
                                ' The disabled folder is created on first use, so the move always
                                ' has a target directory.
                                If Not IO.Directory.Exists(SelectionState.DisabledUserFolder) Then
                                    IO.Directory.CreateDirectory(SelectionState.DisabledUserFolder)
                                End If
                                ' File.Move throws if a file of that name already exists in
                                ' SelectionState.DisabledUserFolder; the catch then shows MsgBadPath.
                                File.Move(SelectionState.FolderPath & "\" & SelectionState.EntryName, SelectionState.DisabledUserFolder & "\" & SelectionState.EntryName)
                            ElseIf SelectionState.FolderPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup) Then
                                If Not Directory.Exists(SelectionState.DisabledCommonFolder) Then
                                    Directory.CreateDirectory(SelectionState.DisabledCommonFolder)
                                End If
                                File.Move(SelectionState.FolderPath & "\" & SelectionState.EntryName, SelectionState.DisabledCommonFolder & "\" & SelectionState.EntryName)
                            End If
                        ElseIf IO.Directory.Exists(SelectionState.FolderPath & "\" & SelectionState.EntryName) Then
                            If SelectionState.FolderPath = Environment.GetFolderPath(Environment.SpecialFolder.Startup) Then
                                If Not IO.Directory.Exists(SelectionState.DisabledUserFolder) Then
                                    IO.Directory.CreateDirectory(SelectionState.DisabledUserFolder)
                                End If
                                ' Directory.Move carries the whole folder and its contents into
                                ' the disabled folder, and it throws if a folder of that name
                                ' already exists there.
                                IO.Directory.Move(SelectionState.FolderPath & "\" & SelectionState.EntryName, SelectionState.DisabledUserFolder & "\" & SelectionState.EntryName)
                            ElseIf SelectionState.FolderPath = Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup) Then
                                If Not IO.Directory.Exists(SelectionState.DisabledCommonFolder) Then
                                    IO.Directory.CreateDirectory(SelectionState.DisabledCommonFolder)
                                End If
                                IO.Directory.Move(SelectionState.FolderPath & "\" & SelectionState.EntryName, SelectionState.DisabledCommonFolder & "\" & SelectionState.EntryName)
                            End If
                        Else
                            MessageBox.Show( _
                            Language.MsgBadPath, _
                            My.Application.Info.Description, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, _
                            MessageBoxDefaultButton.Button1)
                        End If

                    End If
                Catch ex As Exception
                    ' Registry and file errors share the MsgBadPath message, and the list is still
                    ' reloaded at the end.
                    MessageBox.Show(Language.MsgBadPath, My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                End Try

            Else
                ' Exit Sub skips the reload at the end, so the list stays as it was.
                MessageBox.Show(Language.MsgBadCore, My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If

        Else

            Try

                If SelectionState.EntryKind = Language.EntryKinds(0) Then

                    ' Re-enabling writes the value under RunKey1 and then removes it from
                    ' DelayedKey.
                    Dim key As RegistryKey = SelectionState.RootKey.CreateSubKey(RunKey1, RegistryKeyPermissionCheck.ReadWriteSubTree)
                    key.SetValue(SelectionState.EntryName, SelectionState.EntryCommand, Microsoft.Win32.RegistryValueKind.String)
                    key.Close()
                    ' OpenSubKey returns Nothing if DelayedKey is absent; DeleteValue then throws
                    ' after RunKey1 already holds the value.
                    key = SelectionState.RootKey.OpenSubKey(DelayedKey, True)
                    key.DeleteValue(SelectionState.EntryName, False)
                    key.Close()

                ElseIf IO.File.Exists(SelectionState.FolderPath & "\" & SelectionState.EntryName) Then

                    ' Only items that sit in SelectionState.DisabledUserFolder or SelectionState.DisabledCommonFolder are moved back.
                    If SelectionState.FolderPath = SelectionState.DisabledUserFolder Then
                        ' A file goes back to the Startup or CommonStartup folder that matches its
                        ' disabled folder; File.Move throws if a file of the same name is already
                        ' there.
                        File.Move(SelectionState.FolderPath & "\" & SelectionState.EntryName, Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & SelectionState.EntryName)
                    ElseIf SelectionState.FolderPath = SelectionState.DisabledCommonFolder Then
                        File.Move(SelectionState.FolderPath & "\" & SelectionState.EntryName, Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup) & "\" & SelectionState.EntryName)
                    End If

                ElseIf IO.Directory.Exists(SelectionState.FolderPath & "\" & SelectionState.EntryName) Then

                    If SelectionState.FolderPath = SelectionState.DisabledUserFolder Then
                        IO.Directory.Move(SelectionState.FolderPath & "\" & SelectionState.EntryName, Environment.GetFolderPath(Environment.SpecialFolder.Startup) & "\" & SelectionState.EntryName)
                    ElseIf SelectionState.FolderPath = SelectionState.DisabledCommonFolder Then
                        IO.Directory.Move(SelectionState.FolderPath & "\" & SelectionState.EntryName, Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup) & "\" & SelectionState.EntryName)
                    End If

                Else
                    MessageBox.Show( _
                    Language.MsgBadPath, _
                    My.Application.Info.Description, _
                    MessageBoxButtons.OK, _
                    MessageBoxIcon.Error, _
                    MessageBoxDefaultButton.Button1)
                End If

            Catch ex As Exception
                MessageBox.Show(Language.MsgBadPath, My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try

        End If

        ' Both the disable and the enable path reach this reload, including after an error message
        ' from either catch.
        _refreshMenuItem.PerformClick()
    End Sub

#End Region

#Region " Registry - Run a entry "

    ''' <summary>
    ''' Shell runs SelectionState.EntryCommand as a command line. If that fails, the path in subitem 7 is opened with
    ''' Process.Start, which goes through the shell's file associations.
    ''' </summary>
    Private Sub RunEntry(ByVal e As Object, ByVal [as] As System.EventArgs) Handles _runButton.Click, _runMenuItem.Click
        ' A negative SelectionState.SelectedIndex becomes 0, so the first row is used when nothing is selected.
        If SelectionState.SelectedIndex < 0 Then SelectionState.SelectedIndex = 0

        Try
            ' Shell starts the command line without waiting (Wait False, Timeout -1) and throws
            ' when it cannot find the program; only then is the fallback tried.
            Shell(SelectionState.EntryCommand, AppWinStyle.NormalFocus, False, -1)
        Catch ex As Exception
            Try
                ' Subitem 7 of the selected row supplies the path for this fallback, the
                ' properties command and the open-folder command; if this call also fails,
                ' MsgBadPath is shown.
                Process.Start(_startupList.Items(SelectionState.SelectedIndex).SubItems(7).Text)
            Catch ex2 As Exception
                MessageBox.Show(Language.MsgBadPath, My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
        End Try

    End Sub

#End Region

#Region " Registry - Add a new entry "

    Private Sub ShowAddDialog(ByVal e As Object, ByVal [as] As System.EventArgs) Handles _addButton.Click, _addMenuItem.Click
        ' Adding works only while _addButton is enabled; otherwise this handler does nothing.
        If _addButton.Enabled = ButtonEnabled.[True] Then

            If SelectionState.SelectedIndex < 0 Then SelectionState.SelectedIndex = 0
            ' FrmAdd is used through its default instance; the list reloads only when the dialog
            ' returns OK, so Cancel leaves the rows unchanged.
            If FrmAdd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                _refreshMenuItem.PerformClick()
            End If

        End If

    End Sub

#End Region

#Region " Registry - Backup a entry "

    ''' <summary>
    ''' Writes BackupDir\SelectionState.EntryName.reg and replaces any earlier backup with the same name. For
    ''' EntryKinds(0) the file is written here; for EntryKinds(1) and EntryKinds(4) regedit exports
    ''' the key.
    ''' </summary>
    Private Sub BackupEntry(ByVal e As Object, ByVal [as] As System.EventArgs) Handles backupButton.Click, backupMenuItem.Click
        ' BackupDir is created on demand, and any earlier backup with the same name is deleted
        ' before either branch writes.
        If Not Directory.Exists(BackupDir) Then Directory.CreateDirectory(BackupDir)
        ' SelectionState.EntryName becomes the file name unchanged, so characters that are invalid in file names
        ' make the write throw and MsgBackupError is shown.
        Dim path As String = BackupDir & IO.Path.DirectorySeparatorChar & SelectionState.EntryName & ".reg"
        If File.Exists(path) Then File.Delete(path)

        Try
            If SelectionState.EntryKind = Language.EntryKinds(0) Then

                ' Backslashes are doubled first and quotes escaped second, because escaping quotes
                ' first would have their new backslashes doubled again. Example: C:\App\a.exe "x"
                ' becomes C:\\App\\a.exe \"x\".
                Dim escapedCommand As String = SelectionState.EntryCommand.Replace("\", "\\").Replace("""", "\""")

                Dim sw As New StreamWriter(path)
                With sw
                    .WriteLine("Windows Registry Editor Version 5.00")
                    .WriteLine("")
                    ' RegistryKey.ToString gives the hive name, such as HKEY_CURRENT_USER, so the
                    ' section header reads [HKEY_CURRENT_USER\KeyPath]; the file holds this one
                    ' value, not the rest of the key.
                    .WriteLine("[" & SelectionState.RootKey.ToString & "\" & SelectionState.KeyPath & "]")
                    .WriteLine("""" & SelectionState.EntryName & """=" & _
                                    """" & escapedCommand & """")
                    .Close()
                End With

            ElseIf SelectionState.EntryKind = Language.EntryKinds(1) OrElse SelectionState.EntryKind = Language.EntryKinds(4) Then

                Dim keyName As String = SelectionState.RootKey.ToString & "\" & SelectionState.KeyPath & "\" & SelectionState.EntryName
                ' Double quotes are stripped from the file path and the key name so that each
                ' stays a single argument once wrapped in quotes; Shell runs hidden and does not
                ' wait, so the message below follows as soon as the export is launched.
                Shell(SystemRegeditPath & """" & path.Replace("""", "") & """ """ & keyName.Replace("""", "") & """", AppWinStyle.Hide, False, -1)

            End If

            ' An EntryKind other than 0, 1 and 4 writes no file, yet still reaches this message
            ' with the path.
            MessageBox.Show(Language.MsgBackupSuccess & path, My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            MessageBox.Show(Language.MsgBackupError, My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

#End Region

#Region " Open the edit dialog "

    Private Sub OpenEditDialog(ByVal e As Object, ByVal [as] As System.EventArgs) Handles _editMenuItem.Click

        ' Index 1 of cmbRegistry on the FrmAdd default instance is chosen before the dialog opens;
        ' unlike ShowAddDialog, this handler neither clamps SelectedIndex nor checks _addButton.
        FrmAdd.cmbRegistry.SelectedIndex = 1
        If FrmAdd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            _refreshMenuItem.PerformClick()
        End If

    End Sub

#End Region

#Region " Show properties "

    Private Sub ShowProperties(ByVal e As Object, ByVal [as] As System.EventArgs) Handles propertiesMenuItem.Click, propertiesButton.Click
        If SelectionState.SelectedIndex < 0 Then SelectionState.SelectedIndex = 0

        Try
            ' Any exception from RunShellExecute is swallowed, so a bad path produces no message.
            RunShellExecute(_startupList.Items(SelectionState.SelectedIndex).SubItems(7).Text)
        Catch ex As Exception

        End Try

    End Sub

#End Region

    Private Sub OpenInRegedit(ByVal e As Object, ByVal [as] As System.EventArgs) Handles openRegMenuItem.Click, openRegButton.Click

        ' Only Win32Exception is caught here, so an exception of another type from the registry
        ' write is not handled in this method.
        Try
            ' The string written is the selected key's full name with the hive first; for example,
            ' RootKey HKEY_CURRENT_USER with KeyPath Software\Demo gives
            ' HKEY_CURRENT_USER\Software\Demo.
            My.Computer.Registry.SetValue("", "", "" & SelectionState.RootKey.ToString & "\" & SelectionState.KeyPath, Microsoft.Win32.RegistryValueKind.String)
            Process.Start("")
        Catch ex As System.ComponentModel.Win32Exception
            MessageBox.Show("", My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

#Region " Open browser with a search "

    Private Sub SearchOnline(ByVal e As Object, ByVal [as] As System.EventArgs) Handles searchButton.Click, searchMenuItem.Click

        Try
            ' The entry name is wrapped in double quotes and appended to SearchEngine, so Updater
            ' yields SearchEngine followed by "Updater"; Process.Start passes the result to the
            ' shell, which opens it with the associated program.
            Process.Start(SearchEngine & """" & SelectionState.EntryName & """")
        Catch ex As System.ComponentModel.Win32Exception
            MessageBox.Show(Language.MsgBadPath, My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

#End Region

#Region " Open containing folder "

    Private Sub OpenContainingFolder(ByVal e As Object, ByVal [as] As System.EventArgs) Handles _openLocationMenuItem.Click
        If SelectionState.SelectedIndex < 0 Then SelectionState.SelectedIndex = 0

        Dim subitemText As String = _startupList.Items(SelectionState.SelectedIndex).SubItems(7).Text

        Try
            ' A file opens its parent folder (C:\Tools\app.exe gives C:\Tools) and a folder opens
            ' itself; a path that is neither does nothing and shows no message.
            If File.Exists(subitemText) Then
                Process.Start(My.Computer.FileSystem.GetFileInfo(subitemText).DirectoryName)
            ElseIf Directory.Exists(subitemText) Then
                Process.Start(subitemText)
            End If
        Catch ex As Exception
            MessageBox.Show(Language.MsgBadPath, My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

#End Region

#Region " Export "

    ' Export style
    Private Sub ExportReport(ByVal e As Object, ByVal [as] As System.EventArgs) Handles _exportMenuItem.Click, _exportButton.Click
        ' The builder starts with the title text, and each AppendLine ends a line; the header
        ' carries the product name and today's date in the current culture's short format.
        Dim ParsedReport As New StringBuilder("StartupMaster Report")

        ParsedReport.AppendLine()
        ParsedReport.AppendLine("############################################################################")
        ParsedReport.AppendLine("# Generated by " & My.Application.Info.Description & " ##############################################")
        ParsedReport.AppendLine("############################################################################")
        With ParsedReport
            .AppendLine("Report: " & My.Application.Info.ProductName & " on " & DateTime.Now.ToShortDateString & ".")
        End With

        ' Each row becomes an Item line with the row text, then one indented line per column 1 to
        ' 6 as header and value, then a line holding only a period; column 0 is the row text, and
        ' columns from 7 on are left out.
        For i As Integer = 0 To _startupList.Items.Count - 1
            ParsedReport.AppendLine(vbTab & "Item: " & _startupList.Items(i).Text & ".")

            For column As Integer = 1 To 6
                With ParsedReport
                    .AppendLine(vbTab & vbTab & _startupList.Columns(column).Text & ": " & _startupList.Items(i).SubItems(column).Text & ".")
                End With
            Next
            ParsedReport.AppendLine(".")
        Next

        ' The closing line is a comma followed by the row count, e.g. ,12 for twelve rows.
        ParsedReport.AppendLine("," & _startupList.Items.Count)
        ParsedReport.AppendLine("############################################################################")
        ParsedReport.AppendLine("############################################################################")

        ' Nothing is written if the save dialog is cancelled; the False argument to StreamWriter
        ' overwrites an existing file instead of appending to it.
        If _saveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Encoding.Default is the system ANSI code page, so characters outside it do not
            ' survive. The saved file is then opened with its associated program; as with the
            ' links, a failure to open it, such as no associated program, is ignored.
            Dim sw As New StreamWriter(_saveFileDialog.FileName, False, System.Text.Encoding.Default)
            sw.Write(ParsedReport.ToString)
            sw.Close()
            Try
                Diagnostics.Process.Start(_saveFileDialog.FileName)
            Catch ex As Win32Exception
            End Try
        End If

        ParsedReport = Nothing
    End Sub

#End Region

#Region " Reset selection "

    Private Sub ResetFilterSelection(ByVal e As Object, ByVal [as] As System.EventArgs) Handles _refreshMenuItem.Click
        ' Each loader runs only while its menu item is unchecked, so the checked item is unchecked
        ' and then clicked, and its handler rebuilds the list with the same filter. Items are
        ' tested in this fixed order, and if none is checked, the all-entries view is loaded.
        If _allStartupMenuItem.Checked Then
            _allStartupMenuItem.Checked = False
            _allStartupMenuItem.PerformClick()
        ElseIf _startupDirMenuItem.Checked Then
            _startupDirMenuItem.Checked = False
            _startupDirMenuItem.PerformClick()
        ElseIf _startupDirUserMenuItem.Checked Then
            _startupDirUserMenuItem.Checked = False
            _startupDirUserMenuItem.PerformClick()
        ElseIf _startupDirAllUsersMenuItem.Checked Then
            _startupDirAllUsersMenuItem.Checked = False
            _startupDirAllUsersMenuItem.PerformClick()
        ElseIf _registryMenuItem.Checked Then
            _registryMenuItem.Checked = False
            _registryMenuItem.PerformClick()
        ElseIf _registryUserMenuItem.Checked Then
            _registryUserMenuItem.Checked = False
            _registryUserMenuItem.PerformClick()
        ElseIf _registryAllUsersMenuItem.Checked Then
            _registryAllUsersMenuItem.Checked = False
            _registryAllUsersMenuItem.PerformClick()
        ElseIf _delayedStartupMenuItem.Checked Then
            _delayedStartupMenuItem.Checked = False
            _delayedStartupMenuItem.PerformClick()
        Else
            _allStartupMenuItem.Checked = False
            _allStartupMenuItem.PerformClick()
        End If
    End Sub

#End Region

#Region " Load entries "

    ''' <summary>
    ''' Does nothing if _allStartupMenuItem is already checked; to force a reload, clear Checked first.
    ''' </summary>
    Private Sub LoadAllEntries(ByVal e As Object, ByVal [as] As System.EventArgs) Handles _allStartupMenuItem.Click

        If Not _allStartupMenuItem.Checked Then

            ' SuspendLayout before the clear and the many additions, with ResumeLayout after them,
            ' stops the list from laying itself out once per added row.
            _startupList.SuspendLayout()
            _startupList.Items.Clear()

            ' Rows appear in call order: the per-user run keys, the machine run keys, the
            ' Registry.Users key named by SID, DelayedKey in both hives, the disabled keys in both
            ' hives, the two AddInstalledProgramItems calls, and last the folder-based items.
            AddRegistryItems(Registry.CurrentUser, RunKey1, UserRunLabel, Language.StatusEnabled)
            AddRegistryItems(Registry.CurrentUser, RunKey2, UserRunLabel, Language.StatusEnabled)

            AddRegistryItems(Registry.CurrentUser, RunKey3, UserRunLabel, Language.StatusEnabled)
            AddRegistryItems(Registry.CurrentUser, RunKey4, UserRunLabel, Language.StatusEnabled)
            AddRegistryItems(Registry.CurrentUser, RunKey5, UserRunLabel, Language.StatusEnabled)


            AddRegistryItems(Registry.LocalMachine, RunKey1, MachineRunLabel, Language.StatusEnabled)
            AddRegistryItems(Registry.LocalMachine, RunKey2, MachineRunLabel, Language.StatusEnabled)

            AddRegistryItems(Registry.LocalMachine, RunKey3, MachineRunLabel, Language.StatusEnabled)
            AddRegistryItems(Registry.LocalMachine, RunKey4, MachineRunLabel, Language.StatusEnabled)
            AddRegistryItems(Registry.LocalMachine, RunKey5, MachineRunLabel, Language.StatusEnabled)


            AddRegistryItems(Registry.Users, SID, UsersLabel, Language.StatusEnabled)

            AddRegistryItems(Registry.CurrentUser, DelayedKey, UserDelayedLabel, Language.StatusEnabled)
            AddRegistryItems(Registry.LocalMachine, DelayedKey, UserDelayedLabel, Language.StatusEnabled)

            AddRegistryItems(Registry.CurrentUser, DisabledKey1, UserDisabledLabel1, Language.StatusDisabled)
            AddRegistryItems(Registry.CurrentUser, DisabledKey2, UserDisabledLabel2, Language.StatusDisabled)
            AddRegistryItems(Registry.CurrentUser, DisabledKey3, UserDisabledLabel1, Language.StatusDisabled)

            AddRegistryItems(Registry.LocalMachine, DisabledKey1, MachineDisabledLabel, Language.StatusDisabled)
            AddRegistryItems(Registry.LocalMachine, DisabledKey2, MachineDisabledLabel, Language.StatusDisabled)
            AddRegistryItems(Registry.LocalMachine, DisabledKey3, MachineDisabledLabel, Language.StatusDisabled)

            AddInstalledProgramItems("", "")
            AddInstalledProgramItems("", "")

            AddDirectoryItems(Environment.GetFolderPath(Environment.SpecialFolder.Startup), UserStartupLabel, Language.StatusEnabled)
            AddDirectoryItems(Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup), CommonStartupLabel, Language.StatusEnabled)

            AddDirectoryItems(SelectionState.DisabledUserFolder, UserDisabledFolderLabel, Language.StatusEnabled)
            AddDirectoryItems(SelectionState.DisabledCommonFolder, CommonDisabledFolderLabel, Language.StatusEnabled)

            AddDirectoryItems(SelectionState.UserStartupFolder, DelayedFolderLabel, Language.StatusDisabled)
            AddDirectoryItems(SelectionState.CommonStartupFolder, DelayedFolderLabel, Language.StatusDisabled)

            _startupList.ResumeLayout()

            RefreshSelection()

            ' This item is left checked and the other seven are cleared; ResetFilterSelection
            ' relies on this single checked item to know which view to reload.
            _allStartupMenuItem.Checked = True
            _startupDirMenuItem.Checked = False
            _startupDirUserMenuItem.Checked = False
            _startupDirAllUsersMenuItem.Checked = False
            _registryMenuItem.Checked = False
            _registryUserMenuItem.Checked = False
            _registryAllUsersMenuItem.Checked = False
            _delayedStartupMenuItem.Checked = False

        End If

    End Sub

    ''' <summary>
    ''' Loads only the folder-based items: the enabled and disabled startup folders plus SelectionState.UserStartupFolder
    ''' and SelectionState.CommonStartupFolder. It runs only while _startupDirMenuItem is unchecked.
    ''' </summary>
    Private Sub LoadStartupEntries(ByVal e As Object, ByVal [as] As System.EventArgs) Handles _startupDirMenuItem.Click

        ' As in LoadAllEntries, clicking the item while it is already checked does nothing;
        ' ResetFilterSelection unchecks it first to force a reload.
        If Not _startupDirMenuItem.Checked Then

            _startupList.SuspendLayout()
            _startupList.Items.Clear()

            ' These six folder calls match the end of LoadAllEntries in arguments and order, so
            ' the folder rows look the same in both views.
            AddDirectoryItems(Environment.GetFolderPath(Environment.SpecialFolder.Startup), UserStartupLabel, Language.StatusEnabled)
            AddDirectoryItems(Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup), CommonStartupLabel, Language.StatusEnabled)

            AddDirectoryItems(SelectionState.DisabledUserFolder, UserDisabledFolderLabel, Language.StatusEnabled)
            AddDirectoryItems(SelectionState.DisabledCommonFolder, CommonDisabledFolderLabel, Language.StatusEnabled)

            AddDirectoryItems(SelectionState.UserStartupFolder, DelayedFolderLabel, Language.StatusDisabled)
            AddDirectoryItems(SelectionState.CommonStartupFolder, DelayedFolderLabel, Language.StatusDisabled)

            _startupList.ResumeLayout()

            RefreshSelection()

            ' This item is checked and the other seven cleared, which keeps a single filter
            ' checked for the refresh logic.
            _startupDirMenuItem.Checked = True
            _allStartupMenuItem.Checked = False
            _startupDirUserMenuItem.Checked = False
            _startupDirAllUsersMenuItem.Checked = False
            _registryMenuItem.Checked = False
            _registryUserMenuItem.Checked = False
            _registryAllUsersMenuItem.Checked = False
            _delayedStartupMenuItem.Checked = False

        End If

    End Sub

#End Region

End Class
