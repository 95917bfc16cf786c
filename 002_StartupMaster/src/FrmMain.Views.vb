' Fills the form's startup list with entries read from startup folders, registry keys and the
' subkeys of one local machine key, and marks each row by whether its target exists and, when
' scanning is on, whether its MD5 appears in a loaded hash list. Each menu handler clears
' _startupList, calls AddDirectoryItems, AddRegistryItems or AddInstalledProgramItems in a fixed
' order, then checks its own menu item and unchecks the rest. The three add helpers build rows
' with the same eight-column layout, so code that reads Item(6) or the last column works for every
' source. LoadMalwareDB fills _malwareHashes, which ScanFileHash searches using the shared
' _md5Provider and _hexBuilder.
#Region "Imports"

Imports System.Runtime.InteropServices
Imports System.IO
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Text
Imports System.Security.Cryptography

#End Region

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Lists the entries of the current user's startup folders.
    ''' </summary>
    Private Sub OnStartupFolderChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _startupDirUserMenuItem.Click
        ' The rebuild runs only when this view is not already checked, so a second click on the
        ' active view leaves the list as it is; the Checked flags set at the end are the only
        ' record of which view is showing.
        If Not _startupDirUserMenuItem.Checked Then
            ' Layout stays suspended while the rows are added and resumes once, after the last
            ' source is read.
            _startupList.SuspendLayout()
            _startupList.Items.Clear()

            ' Rows appear in call order, one source after another. The third call passes a
            ' different source-type string, the same one the other views pass for their last group
            ' of keys.
            Me.AddDirectoryItems(Environment.GetFolderPath(Environment.SpecialFolder.Startup), StringLookup.GetString(-684252613), StringLookup.GetString(-684259913))
            Me.AddDirectoryItems(SelectionState.UserStartupFolder, StringLookup.GetString(-684252692), StringLookup.GetString(-684259913))
            Me.AddDirectoryItems(SelectionState.DisabledUserFolder, StringLookup.GetString(-684245898), StringLookup.GetString(-684248398))

            _startupList.ResumeLayout()
            ' Runs only after every source has been added and layout has resumed, so it sees the
            ' finished list.
            RefreshSelection()

            ' Exactly one of the eight view items ends up checked. A new view item has to be added
            ' to the clear list of every handler, or two items will show as checked at once.
            _startupDirUserMenuItem.Checked = True
            _allStartupMenuItem.Checked = False
            _startupDirMenuItem.Checked = False
            _startupDirAllUsersMenuItem.Checked = False
            _registryMenuItem.Checked = False
            _registryUserMenuItem.Checked = False
            _registryAllUsersMenuItem.Checked = False
            _delayedStartupMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Lists the entries of the all-users startup folders.
    ''' </summary>
    Private Sub OnCommonStartupChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _startupDirAllUsersMenuItem.Click
        ' Same pattern as the per-user folder view, reading the common startup folder and the two
        ' all-users folders held in SelectionState.
        If Not _startupDirAllUsersMenuItem.Checked Then
            _startupList.SuspendLayout()
            _startupList.Items.Clear()

            Me.AddDirectoryItems(Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup), StringLookup.GetString(-684252724), StringLookup.GetString(-684259913))
            Me.AddDirectoryItems(SelectionState.CommonStartupFolder, StringLookup.GetString(-684252897), StringLookup.GetString(-684259913))
            Me.AddDirectoryItems(SelectionState.DisabledCommonFolder, StringLookup.GetString(-684246120), StringLookup.GetString(-684248398))

            _startupList.ResumeLayout()
            RefreshSelection()

            _startupDirAllUsersMenuItem.Checked = True
            _allStartupMenuItem.Checked = False
            _startupDirMenuItem.Checked = False
            _startupDirUserMenuItem.Checked = False
            _registryMenuItem.Checked = False
            _registryUserMenuItem.Checked = False
            _registryAllUsersMenuItem.Checked = False
            _delayedStartupMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Lists the entries of all registry startup keys.
    ''' </summary>
    Private Sub OnAllRunKeysChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _registryMenuItem.Click
        ' The combined view makes the same calls as the two per-hive views, in the same order, and
        ' adds one key under Registry.Users, the two keys of the delayed view and the
        ' installed-program subkeys.
        If Not _registryMenuItem.Checked Then
            _startupList.SuspendLayout()
            _startupList.Items.Clear()

            ' Each hive reuses the same subkey string; only the label differs, so rows from the
            ' current user and the local machine can be told apart in column 2.
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684252074), StringLookup.GetString(-684252859), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684252286), StringLookup.GetString(-684252830), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684248859), StringLookup.GetString(-684248898), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684249012), StringLookup.GetString(-684249061), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684245068), StringLookup.GetString(-684245108), StringLookup.GetString(-684259913))

            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684252074), StringLookup.GetString(-684253004), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684252286), StringLookup.GetString(-684252972), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684248859), StringLookup.GetString(-684244994), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684249012), StringLookup.GetString(-684245224), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684245068), StringLookup.GetString(-684245172), StringLookup.GetString(-684259913))

            ' The subkey path is read relative to Registry.Users, not to the current user's hive.
            Me.AddRegistryItems(Registry.Users, StringLookup.GetString(-684245356), StringLookup.GetString(-684245129), StringLookup.GetString(-684259913))

            ' The same two calls the delayed view makes.
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684252230), StringLookup.GetString(-684253045), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684252230), StringLookup.GetString(-684252944), StringLookup.GetString(-684259913))

            ' These keys pass the second source-type string in column 3, the one also used for the
            ' third folder of the folder views.
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684245261), StringLookup.GetString(-684245289), StringLookup.GetString(-684248398))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684245422), StringLookup.GetString(-684245458), StringLookup.GetString(-684248398))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684245564), StringLookup.GetString(-684245611), StringLookup.GetString(-684248398))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684245261), StringLookup.GetString(-684245739), StringLookup.GetString(-684248398))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684245422), StringLookup.GetString(-684245708), StringLookup.GetString(-684248398))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684245564), StringLookup.GetString(-684245669), StringLookup.GetString(-684248398))

            ' Both calls read their subkeys from Registry.LocalMachine only.
            Me.AddInstalledProgramItems(StringLookup.GetString(-684245829), StringLookup.GetString(-684245875))
            Me.AddInstalledProgramItems(StringLookup.GetString(-684245965), StringLookup.GetString(-684245775))

            _startupList.ResumeLayout()
            RefreshSelection()

            _registryMenuItem.Checked = True
            _allStartupMenuItem.Checked = False
            _startupDirMenuItem.Checked = False
            _startupDirUserMenuItem.Checked = False
            _startupDirAllUsersMenuItem.Checked = False
            _registryUserMenuItem.Checked = False
            _registryAllUsersMenuItem.Checked = False
            _delayedStartupMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Lists the current user registry startup entries.
    ''' </summary>
    Private Sub OnCurrentUserRunChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _registryUserMenuItem.Click
        ' Makes the combined view's current-user calls, in the same order, and nothing else.
        If Not _registryUserMenuItem.Checked Then
            _startupList.SuspendLayout()
            _startupList.Items.Clear()

            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684252074), StringLookup.GetString(-684252859), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684252286), StringLookup.GetString(-684252830), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684248859), StringLookup.GetString(-684248898), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684249012), StringLookup.GetString(-684249061), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684245068), StringLookup.GetString(-684245108), StringLookup.GetString(-684259913))

            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684245261), StringLookup.GetString(-684245289), StringLookup.GetString(-684248398))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684245422), StringLookup.GetString(-684245458), StringLookup.GetString(-684248398))
            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684245564), StringLookup.GetString(-684245611), StringLookup.GetString(-684248398))

            _startupList.ResumeLayout()
            RefreshSelection()

            _registryUserMenuItem.Checked = True
            _allStartupMenuItem.Checked = False
            _startupDirMenuItem.Checked = False
            _startupDirUserMenuItem.Checked = False
            _startupDirAllUsersMenuItem.Checked = False
            _registryMenuItem.Checked = False
            _registryAllUsersMenuItem.Checked = False
            _delayedStartupMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Lists the local machine registry startup entries.
    ''' </summary>
    Private Sub OnLocalMachineRunChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _registryAllUsersMenuItem.Click
        ' Makes the combined view's local machine calls, in the same order, and nothing else.
        If Not _registryAllUsersMenuItem.Checked Then
            _startupList.SuspendLayout()
            _startupList.Items.Clear()

            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684252074), StringLookup.GetString(-684253004), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684252286), StringLookup.GetString(-684252972), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684248859), StringLookup.GetString(-684244994), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684249012), StringLookup.GetString(-684245224), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684245068), StringLookup.GetString(-684245172), StringLookup.GetString(-684259913))

            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684245261), StringLookup.GetString(-684245739), StringLookup.GetString(-684248398))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684245422), StringLookup.GetString(-684245708), StringLookup.GetString(-684248398))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684245564), StringLookup.GetString(-684245669), StringLookup.GetString(-684248398))

            _startupList.ResumeLayout()
            RefreshSelection()

            _registryAllUsersMenuItem.Checked = True
            _allStartupMenuItem.Checked = False
            _startupDirMenuItem.Checked = False
            _startupDirUserMenuItem.Checked = False
            _startupDirAllUsersMenuItem.Checked = False
            _registryMenuItem.Checked = False
            _registryUserMenuItem.Checked = False
            _delayedStartupMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Lists the delayed startup entries, from the registry and the delayed folders.
    ''' </summary>
    Private Sub OnDelayedStartupChecked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _delayedStartupMenuItem.Click
        ' This view mixes two registry keys with the two SelectionState startup folders that the
        ' folder views also list.
        If Not _delayedStartupMenuItem.Checked Then
            _startupList.SuspendLayout()
            _startupList.Items.Clear()

            Me.AddRegistryItems(Registry.CurrentUser, StringLookup.GetString(-684252230), StringLookup.GetString(-684253045), StringLookup.GetString(-684259913))
            Me.AddRegistryItems(Registry.LocalMachine, StringLookup.GetString(-684252230), StringLookup.GetString(-684252944), StringLookup.GetString(-684259913))
            Me.AddDirectoryItems(SelectionState.UserStartupFolder, StringLookup.GetString(-684252692), StringLookup.GetString(-684259913))
            Me.AddDirectoryItems(SelectionState.CommonStartupFolder, StringLookup.GetString(-684252897), StringLookup.GetString(-684259913))

            _startupList.ResumeLayout()
            RefreshSelection()

            _delayedStartupMenuItem.Checked = True
            _allStartupMenuItem.Checked = False
            _startupDirMenuItem.Checked = False
            _startupDirUserMenuItem.Checked = False
            _startupDirAllUsersMenuItem.Checked = False
            _registryMenuItem.Checked = False
            _registryUserMenuItem.Checked = False
            _registryAllUsersMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' When the key is absent, Registry.GetValue returns Nothing and CStr turns it into an empty
    ''' string, so toolPath is just the appended suffix and File.Exists decides the branch as usual.
    ''' </summary>
    Private Sub OnServicesClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _servicesMenuItem.Click
        Dim toolPath As String = CStr(My.Computer.Registry.GetValue(StringLookup.GetString(-684259911), StringLookup.GetString(-684260095), String.Empty)) & StringLookup.GetString(-684260074)
        If File.Exists(toolPath) Then
            Process.Start(toolPath)
        Else
            ' Each branch has its own prompt and its own launch target, and Process.Start runs
            ' only when the answer is Yes.
            If Environment.OSVersion.Version.Major >= 6 Then ' Vista or higher
                If MessageBox.Show(StringLookup.GetString(-684260054), My.Application.Info.Description, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), False) = DialogResult.Yes Then
                    Process.Start(StringLookup.GetString(-684260222))
                End If
            Else
                If MessageBox.Show(StringLookup.GetString(-684260155), My.Application.Info.Description, MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), False) = DialogResult.Yes Then
                    Process.Start(StringLookup.GetString(-684260336))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The looked-up string is appended straight to Environment.SystemDirectory with no separator
    ''' inserted.
    ''' </summary>
    Private Sub OnTasksClick(ByVal sender As Object, ByVal e As EventArgs) Handles _tasksMenuItem.Click
        Try
            Process.Start(Environment.SystemDirectory & StringLookup.GetString(-684260287))
        Catch ex As Win32Exception
            MessageBox.Show(StringLookup.GetString(-684260259), My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), False)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the values of a registry key to the list.
    ''' </summary>
    ''' <param name="hive"></param>
    ''' <param name="subKeyName"></param>
    ''' <param name="label"></param>
    ''' <param name="sourceType"></param>
    Private Sub AddRegistryItems(ByVal hive As RegistryKey, ByVal subKeyName As String, ByVal label As String, ByVal sourceType As String)
        ' Declared outside the Try so that Finally can close the key whatever happens inside.
        Dim runKey As RegistryKey = Nothing
        Try
            Dim targetPath As String
            Dim valueData As String

            ' One buffer serves every value in the key; infoSize is the byte size SHGetFileInfoA
            ' is told it may fill.
            Dim shellInfo As New ShellFileInfo
            Dim infoSize As Integer = Marshal.SizeOf(shellInfo)

            Dim infoFlags As FileInfoFlags = FileInfoFlags.Icon Or FileInfoFlags.SmallIcon

            ' A missing key makes OpenSubKey return Nothing. The loop then throws and the empty
            ' Catch adds nothing for that key. An error partway through keeps the rows already
            ' added. The key is closed in either case.
            runKey = hive.OpenSubKey(subKeyName, False)
            ' One row per value name, in the order the registry returns them.
            For Each valueName As String In runKey.GetValueNames
                ' A value that is not text, such as a binary one, is no command and CStr cannot
                ' convert it, so it is passed over and the key's other values are still listed.
                If TypeOf runKey.GetValue(valueName) Is Array Then Continue For
                ' The String.Empty default covers a value removed between listing the names and
                ' reading it.
                valueData = CStr(runKey.GetValue(valueName, String.Empty))

                ' A value whose whole text equals this application's folder plus the looked-up
                ' suffix, ignoring case, is left out. The match is exact, so a command with added
                ' arguments or different spacing is listed.
                If valueData.ToLower <> (Application.StartupPath & StringLookup.GetString(-684260458)).ToLower Then
                    ' valueData keeps the raw text for column 1; targetPath is what the icon
                    ' lookup, the existence checks, the hash and the last column use.
                    targetPath = Get_TruePath(valueData)
                    ' shellInfo is reused for every value. A call that fills nothing leaves the
                    ' previous entry's image index in place; one that succeeds also returns an
                    ' icon handle, which only the index is wanted from, so it is destroyed.
                    If SHGetFileInfoA(targetPath, 0, shellInfo, infoSize, infoFlags) <> 0 Then DestroyIcon(shellInfo.hIcon)

                    ' shellInfo.iIcon is passed as the image index into the list's image list.
                    Dim item As New ListViewItem(valueName.Trim, shellInfo.iIcon)
                    ' Column layout shared by all three helpers: 0 name, 1 raw text, 2 label, 3
                    ' source type, 4 extension or folder marker, 5 status, 6 scan result, 7 target
                    ' path.
                    item.SubItems.Add(valueData) ' 1: Path
                    item.SubItems.Add(label) ' 2: Key
                    item.SubItems.Add(sourceType) ' 3: Reg

                    ' Each of the three branches adds exactly three subitems, which keeps the scan
                    ' result at index 6 and targetPath at index 7.
                    If File.Exists(targetPath) Then
                        item.SubItems.Add(Path.GetExtension(targetPath).ToUpper)
                        item.SubItems.Add(StringLookup.GetString(-684248713))
                        If IsScanEnabled Then
                            item.SubItems.Add(ScanFileHash(targetPath))
                            ' ScanFileHash returns this same string when the hash is in
                            ' _malwareHashes, so a hit is tinted MistyRose. The invalid-target
                            ' branch puts the same string in column 5.
                            If item.SubItems.Item(6).Text = StringLookup.GetString(-684248943) Then
                                item.BackColor = Color.MistyRose
                            End If
                        Else
                            ' With scanning off, column 6 holds the same string ScanFileHash
                            ' returns when it cannot read or hash the file.
                            item.SubItems.Add(StringLookup.GetString(-684260427))
                        End If
                    ElseIf Directory.Exists(targetPath) Then
                        ' A folder target gets the folder marker where a file would get its
                        ' extension, and it is never hashed.
                        item.SubItems.Add(StringLookup.GetString(-684260409))
                        item.SubItems.Add(StringLookup.GetString(-684248713))
                        item.SubItems.Add(StringLookup.GetString(-684260427))
                    Else ' Invalid
                        ' A target that is neither an existing file nor a folder gets the status
                        ' string that marks a scan hit, and a Gainsboro background.
                        item.SubItems.Add(StringLookup.GetString(-684260427))
                        item.SubItems.Add(StringLookup.GetString(-684248943))
                        item.SubItems.Add(StringLookup.GetString(-684260427))
                        item.BackColor = Color.Gainsboro
                    End If

                    item.SubItems.Add(targetPath)

                    _startupList.Items.Add(item)
                End If
            Next valueName

        Catch ex As Exception
        Finally
            ' Closed here on success and after an exception alike; runKey stays Nothing when the
            ' open itself failed.
            If runKey IsNot Nothing Then runKey.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adds the files and folders of a folder to the list.
    ''' </summary>
    ''' <param name="folderPath"></param>
    ''' <param name="label"></param>
    ''' <param name="sourceType"></param>
    Private Sub AddDirectoryItems(ByVal folderPath As String, ByVal label As String, ByVal sourceType As String)
        ' A missing folder adds nothing and raises nothing.
        If Directory.Exists(folderPath) Then
            Dim folder As DirectoryInfo
            Dim targetPath As String

            Dim shellInfo As New ShellFileInfo
            Dim infoSize As Integer = Marshal.SizeOf(shellInfo)

            Dim infoFlags As FileInfoFlags = FileInfoFlags.Icon Or FileInfoFlags.SmallIcon

            folder = New DirectoryInfo(folderPath)

            ' Only the folder's own entries are read; subfolders become single rows in the second
            ' loop and are not searched.
            For Each entryFile As FileInfo In folder.GetFiles(StringLookup.GetString(-684252324), SearchOption.TopDirectoryOnly)
                ' Attributes.ToString gives the names of the set flags, for example "ReadOnly,
                ' Archive", which lowercases to "readonly, archive". An entry is skipped when that
                ' text contains the looked-up substring.
                If Not entryFile.Attributes.ToString.ToLower.Contains(StringLookup.GetString(-684260393)) Then
                    ' The icon comes from the entry itself, such as the shortcut file, not from
                    ' the target it resolves to.
                    If SHGetFileInfoA(entryFile.FullName, 0, shellInfo, infoSize, infoFlags) <> 0 Then DestroyIcon(shellInfo.hIcon)

                    Dim fileItem As New ListViewItem(entryFile.Name, shellInfo.iIcon)

                    ' The extension is uppercased before comparing, so case in the file name does
                    ' not matter. Only matching files are resolved through ResolveShortcutTarget.
                    If Path.GetExtension(entryFile.FullName).ToUpper = StringLookup.GetString(-684253119) Then
                        targetPath = ResolveShortcutTarget(entryFile.FullName)
                    Else
                        targetPath = entryFile.FullName
                    End If
                    ' Unlike registry rows, column 1 here holds the resolved target, not the raw
                    ' file path.
                    fileItem.SubItems.Add(targetPath) ' 1: Path

                    fileItem.SubItems.Add(label) ' 2: Key
                    fileItem.SubItems.Add(sourceType) ' 3: Reg

                    ' Same three-way test and column filling as AddRegistryItems, so the scan
                    ' result lands at index 6 here as well.
                    If File.Exists(targetPath) Then
                        fileItem.SubItems.Add(Path.GetExtension(targetPath).ToUpper)
                        fileItem.SubItems.Add(StringLookup.GetString(-684248713))
                        If IsScanEnabled Then
                            fileItem.SubItems.Add(ScanFileHash(targetPath))
                            If fileItem.SubItems.Item(6).Text = StringLookup.GetString(-684248943) Then
                                fileItem.BackColor = Color.MistyRose
                            End If
                        Else
                            fileItem.SubItems.Add(StringLookup.GetString(-684260427))
                        End If
                    ElseIf Directory.Exists(targetPath) Then
                        fileItem.SubItems.Add(StringLookup.GetString(-684260409))
                        fileItem.SubItems.Add(StringLookup.GetString(-684248713))
                        fileItem.SubItems.Add(StringLookup.GetString(-684260427))
                    Else ' Invalid
                        fileItem.SubItems.Add(StringLookup.GetString(-684260427))
                        fileItem.SubItems.Add(StringLookup.GetString(-684248943))
                        fileItem.SubItems.Add(StringLookup.GetString(-684260427))
                        fileItem.BackColor = Color.Gainsboro
                    End If

                    fileItem.SubItems.Add(targetPath)

                    _startupList.Items.Add(fileItem)
                End If
            Next entryFile

            ' Folder rows skip the existence test because GetDirectories just returned them. They
            ' always get the folder marker, the found status and the not-scanned marker. Files are
            ' listed before folders.
            For Each entryFolder As DirectoryInfo In folder.GetDirectories(StringLookup.GetString(-684252324), SearchOption.TopDirectoryOnly)
                If Not entryFolder.Attributes.ToString.ToLower.Contains(StringLookup.GetString(-684260393)) Then
                    If SHGetFileInfoA(entryFolder.FullName, 0, shellInfo, infoSize, infoFlags) <> 0 Then DestroyIcon(shellInfo.hIcon)

                    Dim folderItem As New ListViewItem(entryFolder.Name, shellInfo.iIcon)

                    folderItem.SubItems.Add(entryFolder.FullName) ' 1: Path
                    folderItem.SubItems.Add(label) ' 2: Key
                    folderItem.SubItems.Add(sourceType) ' 3: Reg
                    folderItem.SubItems.Add(StringLookup.GetString(-684260409))
                    folderItem.SubItems.Add(StringLookup.GetString(-684248713))
                    folderItem.SubItems.Add(StringLookup.GetString(-684260427))
                    folderItem.SubItems.Add(entryFolder.FullName)

                    _startupList.Items.Add(folderItem)
                End If
            Next entryFolder
        End If
    End Sub

    ''' <summary>
    ''' Adds the entries found under the subkeys of a local machine registry key to the list.
    ''' </summary>
    ''' <param name="keyPath"></param>
    ''' <param name="label"></param>
    Private Sub AddInstalledProgramItems(ByVal keyPath As String, ByVal label As String)
        ' Any failure outside the inner Try ends the method and keeps the rows added so far. That
        ' includes a missing parent key, where OpenSubKey returns Nothing and the loop throws.
        Try
            Dim targetPath As String
            Dim rawPath As String

            Dim parentKey As RegistryKey

            Dim shellInfo As New ShellFileInfo
            Dim infoSize As Integer = Marshal.SizeOf(shellInfo)

            Dim infoFlags As FileInfoFlags = FileInfoFlags.Icon Or FileInfoFlags.SmallIcon

            ' Opened read-only. parentKey is closed only when the loop finishes without an
            ' exception.
            parentKey = Registry.LocalMachine.OpenSubKey(keyPath, False)
            For Each subKeyName As String In parentKey.GetSubKeyNames
                ' Each subkey is reopened by its full path under LocalMachine, whatever hive the
                ' caller had in mind. A subkey that cannot be opened or read is skipped.
                Try
                    ' The child path is built by joining keyPath, the looked-up separator and the
                    ' subkey name.
                    Dim entryKey As RegistryKey = Registry.LocalMachine.OpenSubKey(keyPath & StringLookup.GetString(-684252332) & subKeyName, False)
                    ' A missing value gives String.Empty, so rawPath is empty rather than Nothing
                    ' for a child that has no such value.
                    rawPath = entryKey.GetValue(StringLookup.GetString(-684260390), String.Empty).ToString
                    entryKey.Close()
                Catch ex As Exception
                    ' An unreadable child is skipped, and the remaining children are still listed.
                    Continue For
                End Try
                ' rawPath stays in column 1, and targetPath drives the icon, the checks and the
                ' last column.
                targetPath = Get_TruePath(rawPath)
                If SHGetFileInfoA(targetPath, 0, shellInfo, infoSize, infoFlags) <> 0 Then DestroyIcon(shellInfo.hIcon)

                Dim item As New ListViewItem(subKeyName.Trim, shellInfo.iIcon)
                item.SubItems.Add(rawPath) ' 1: Path
                item.SubItems.Add(label) ' 2: Key
                ' The source type is fixed to the string callers pass for their last group of keys
                ' and folders, not taken from a parameter.
                item.SubItems.Add(StringLookup.GetString(-684248398)) ' 3: Reg

                If File.Exists(targetPath) Then
                    item.SubItems.Add(Path.GetExtension(targetPath).ToUpper)
                    item.SubItems.Add(StringLookup.GetString(-684248713))

                    If IsScanEnabled Then
                        item.SubItems.Add(ScanFileHash(targetPath))
                        If item.SubItems.Item(6).Text = StringLookup.GetString(-684248943) Then
                            item.BackColor = Color.MistyRose
                        End If
                    Else
                        item.SubItems.Add(StringLookup.GetString(-684260427))
                    End If
                ElseIf Directory.Exists(targetPath) Then
                    item.SubItems.Add(StringLookup.GetString(-684260409))
                    item.SubItems.Add(StringLookup.GetString(-684248713))
                    item.SubItems.Add(StringLookup.GetString(-684260427))
                Else ' Invalid
                    item.SubItems.Add(StringLookup.GetString(-684260427))
                    item.SubItems.Add(StringLookup.GetString(-684248943))
                    item.SubItems.Add(StringLookup.GetString(-684260427))
                    item.BackColor = Color.Gainsboro
                End If

                item.SubItems.Add(targetPath)

                _startupList.Items.Add(item)
            Next subKeyName
            ' Reached only when every child has been processed.
            parentKey.Close()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs a shell verb on the given file.
    ''' </summary>
    ''' <param name="filePath"></param>
    Private Sub RunShellExecute(ByVal filePath As String)
        ' The structure's size is measured and stored in cbSize before any other field is set, as
        ' ShellExecuteEx expects.
        Dim execInfo As New ShellExecuteInfo
        execInfo.cbSize = Marshal.SizeOf(execInfo)
        execInfo.lpFile = filePath
        execInfo.nShow = 5
        execInfo.fMask = 12
        execInfo.lpVerb = StringLookup.GetString(-684260372)
        ' The form's window handle is passed as the owner of any window the shell shows.
        execInfo.hwnd = Me.Handle
        ' The result of ShellExecuteEx is ignored, so a failed launch goes unreported.
        ShellExecuteEx(execInfo)
    End Sub

    ''' <summary>
    ''' Loads Malware Database in memory and initialize needed vars
    ''' </summary>
    Protected Friend Function LoadMalwareDB() As Boolean
        Try
            ' The file is split on ';' with no trimming. For example, "A;B;" gives "A", "B" and an
            ' empty entry, and line breaks or spaces stay inside the entries.
            _databaseEntries = My.Computer.FileSystem.ReadAllText(Application.StartupPath & StringLookup.GetString(-684260357)).Split(New Char() {";"c})
            ' AddRange appends without clearing, so a second successful load duplicates every
            ' entry. _malwareHashes must already exist, or the call throws and the method returns
            ' False.
            _malwareHashes.AddRange(_databaseEntries)
            ' The trusted column and label are shown, and IsDBLoaded is set, only after the
            ' entries were added without error.
            _trustedColumn.Width = 70
            _trustedLabel.Visible = True
            IsDBLoaded = True
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Check the current file MD5 and look if it match a previously added md5 fingerprint in the malware database
    ''' </summary>
    ''' <param name="filePath"></param>
    Private Function ScanFileHash(ByVal filePath As String) As String
        Try
            Using fileStream As New FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.Read) ' Open a new Stream for the target file
                ' The returned array is not used; the digest is read back from the Hash property
                ' below, which holds the same value.
                _md5Provider.ComputeHash(fileStream) ' Get the file's Hash
            End Using ' Close the file stream, also when the read fails

            Dim hash() As Byte = _md5Provider.Hash ' Write the hash into a byte array

            ' _hexBuilder is shared with every other call, so it is cleared before each use.
            _hexBuilder.Clear() ' Clear the variable

            For i As Integer = 0 To hash.Length - 1
                ' Each byte is formatted with the looked-up format string, and the pieces are
                ' joined in byte order.
                _hexBuilder.Append(hash(i).ToString(StringLookup.GetString(-684260596))) ' Convert the Hash to a Hexadecimal String
            Next i

            ' The hex text is uppercased before the lookup. An entry therefore matches only when
            ' its text is exactly that uppercase form, with no surrounding spaces or line breaks.
            Dim IndexNum As Integer = _malwareHashes.IndexOf(_hexBuilder.ToString.ToUpper) ' Check if the Hash is contained in our MalwareDatabase
            If IndexNum = -1 Then ' File is Clean
                Return StringLookup.GetString(-684248713)
            End If

            Return StringLookup.GetString(-684248943) ' File is Dirty
        Catch ex As Exception
            ' Any failure returns this third marker instead of a verdict. That includes a missing
            ' or locked file, or _md5Provider or _malwareHashes never having been created. Callers
            ' store it as-is in the scan column.
            Return StringLookup.GetString(-684260427)
        End Try
    End Function

End Class
