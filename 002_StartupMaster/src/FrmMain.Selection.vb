' Shows details for the selected startup entry and toggles entries between their active and
' disabled places. OnItemSelected reads the chosen row's columns into the shared SelectionState:
' name, command, location, kind, and either a registry root and key path or a folder path. It also
' sets the icon, the version labels and which buttons and menu items are enabled.
' OnActionButtonClick later relies on that state and on _enableButton's text to move the entry in
' the registry or on disk, then refreshes the list. OnColumnClick and OnAddClick adjust
' SelectionState.SelectedIndex so the action handler still finds a row.
Imports Microsoft.Win32
Imports System.IO
Imports System.Environment
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports ComponentFactory.Krypton.Toolkit

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Columns used per row: item text is the name, then sub-items 1 command, 2 location, 3 status,
    ''' 6 scan result and 7 target path. Every later step reads the same row,
    ''' SelectionState.SelectedIndex. With nothing selected the loop below does not run, so row 0 is
    ''' used.
    ''' </summary>
    Private Sub OnItemSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _startupList.SelectedIndexChanged
        Dim location, targetPath As String
        Dim shellInfo As ShellFileInfo = New ShellFileInfo()
        ' The struct's marshalled size is passed to SHGetFileInfoA so the call knows how large the
        ' buffer it fills is.
        Dim infoSize As Integer = Marshal.SizeOf(shellInfo)
        Dim flags As FileInfoFlags = FileInfoFlags.Icon
        ' The loop keeps only the last entry of SelectedIndices. For example, with rows 2 and 5
        ' selected, it ends at 5 and only row 5 is described.
        SelectionState.SelectedIndex = 0
        For index As Integer = 0 To Me._startupList.SelectedIndices.Count - 1
            SelectionState.SelectedIndex = Me._startupList.SelectedIndices(index)
        Next
        ' These two values are what OnActionButtonClick writes back as the registry value name and
        ' data.
        SelectionState.EntryName = Me._startupList.Items(SelectionState.SelectedIndex).Text
        SelectionState.EntryCommand = Me._startupList.Items(SelectionState.SelectedIndex).SubItems(1).Text
        ' A match on column 3 sets _enableButton.Text to the lookup value that OnActionButtonClick
        ' compares against to choose its enable path. Otherwise the button gets the other text and
        ' that handler takes its disable path.
        If Me._startupList.Items(SelectionState.SelectedIndex).SubItems(3).Text = StringLookup.GetText(-684248398) Then
            Me._enableButton.Image = StringResources.EnableImage
            Me._enableButton.Text = StringLookup.GetText(-684247254)
            Me._enableButton.ToolTipBody = StringLookup.GetText(-684247237)
            ' _delayButton and _delayMenuItem are disabled in this branch and enabled in the
            ' other.
            Me._delayButton.Enabled = ButtonEnabled.False
            ' The menu item text is switched together with the button so both describe the same
            ' action.
            Me._enableMenuItem.Text = StringLookup.GetText(-684249200)
            Me._delayMenuItem.Enabled = False
        Else
            Me._enableButton.Image = StringResources.DisableImage
            Me._enableButton.Text = StringLookup.GetText(-684248381)
            Me._enableButton.ToolTipBody = StringLookup.GetText(-684248365)
            Me._delayButton.Enabled = ButtonEnabled.True
            Me._enableMenuItem.Text = StringLookup.GetText(-684248552)
            Me._delayMenuItem.Enabled = True
        End If
        ' location is used twice: for the delay texts just below and for the Select Case that
        ' fills SelectionState further down. targetPath comes from column 7, not from the command
        ' column, and drives the icon and the existence checks.
        location = Me._startupList.Items(SelectionState.SelectedIndex).SubItems(2).Text
        targetPath = Me._startupList.Items(SelectionState.SelectedIndex).SubItems(7).Text
        ' For these four locations, _delayButton and _delayMenuItem get their alternate texts.
        If location = StringLookup.GetText(-684253045) OrElse location = StringLookup.GetText(-684252944) OrElse location = StringLookup.GetText(-684252692) OrElse location = StringLookup.GetText(-684252897) Then
            ' Each branch sets the button text, its tooltip and the menu item text together, so
            ' the three stay consistent for a given location.
            Me._delayButton.Text = StringLookup.GetText(-684248535)
            Me._delayButton.ToolTipBody = StringLookup.GetText(-684248519)
            Me._delayMenuItem.Text = StringLookup.GetText(-684248701)
        Else
            Me._delayButton.Text = StringLookup.GetText(-684251015)
            Me._delayButton.ToolTipBody = StringLookup.GetText(-684248684)
            Me._delayMenuItem.Text = StringLookup.GetText(-684249130)
        End If
        Try
            ' With the Icon flag, shellInfo.hIcon receives an icon handle. When no icon is found,
            ' the handle is zero and Icon.FromHandle throws ArgumentException. Only that exception
            ' is caught. The bitmap is a copy, so the handle is destroyed once it is made.
            SHGetFileInfoA(targetPath, 0, shellInfo, infoSize, flags)
            ' The handle read from shellInfo.hIcon is wrapped in an IntPtr only to build the Icon.
            Me._detailsPictureBox.Image = System.Drawing.Icon.FromHandle(New IntPtr(shellInfo.hIcon)).ToBitmap()
            DestroyIcon(shellInfo.hIcon)
        Catch ex As ArgumentException
            ' DefaultIcon is shown whenever the shell returns no icon handle for targetPath.
            Me._detailsPictureBox.Image = StringResources.DefaultIcon
        End Try
        ' Files, directories and missing targets are checked in that order. Only the first two
        ' enable _runButton and the three menu items.
        If System.IO.File.Exists(targetPath) Then
            Me._runButton.Enabled = ButtonEnabled.True
            ' Version data is read only for existing files. A file with an empty or whitespace
            ' ProductName, such as one without a version resource, gets the same placeholder texts
            ' as a missing target.
            Dim versionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(targetPath)
            If Not String.IsNullOrWhiteSpace(versionInfo.ProductName) Then
                ' The product label is built as ProductName, a lookup separator, then
                ' ProductVersion. The two labels below are each a lookup prefix followed by the
                ' file's own fields.
                Me._productLabel.Text = versionInfo.ProductName & StringLookup.GetText(-684248640) & versionInfo.ProductVersion
                Me._descriptionLabel.Text = StringLookup.GetText(-684248619) & versionInfo.FileDescription
                Me._companyLabel.Text = StringLookup.GetText(-684248607) & versionInfo.CompanyName & StringLookup.GetText(-684248591) & versionInfo.LegalCopyright
            Else
                Me._productLabel.Text = StringLookup.GetText(-684248825)
                Me._descriptionLabel.Text = StringLookup.GetText(-684248807)
                Me._companyLabel.Text = StringLookup.GetText(-684248761)
            End If
            Me._runMenuItem.Enabled = True
            Me.propertiesMenuItem.Enabled = True
            Me._openLocationMenuItem.Enabled = True
        ElseIf System.IO.Directory.Exists(targetPath) Then
            Me._runButton.Enabled = ButtonEnabled.True
            ' Directories get their own product text but share the description and company
            ' placeholders with the missing-target case.
            Me._productLabel.Text = StringLookup.GetText(-684248743)
            Me._descriptionLabel.Text = StringLookup.GetText(-684248807)
            Me._companyLabel.Text = StringLookup.GetText(-684248761)
            Me._runMenuItem.Enabled = True
            Me.propertiesMenuItem.Enabled = True
            Me._openLocationMenuItem.Enabled = True
        Else
            ' A target that is neither a file nor a directory cannot be run or opened, so run,
            ' properties and open-location are all turned off.
            Me._runButton.Enabled = ButtonEnabled.False
            Me._productLabel.Text = StringLookup.GetText(-684248825)
            Me._descriptionLabel.Text = StringLookup.GetText(-684248807)
            Me._companyLabel.Text = StringLookup.GetText(-684248761)
            Me._runMenuItem.Enabled = False
            Me.propertiesMenuItem.Enabled = False
            Me._openLocationMenuItem.Enabled = False
        End If
        ' When scanning is off, _trustedLabel is not touched and keeps whatever the previous selection
        ' left.
        If IsScanEnabled Then
            ' Column 6 is compared with two lookup values that pick an OK or warning image. Any
            ' other value clears both the image and the text.
            If Me._startupList.Items(SelectionState.SelectedIndex).SubItems(6).Text = StringLookup.GetText(-684248713) Then
                Me._trustedLabel.Image = StringResources.OkImage
                Me._trustedLabel.Text = StringLookup.GetText(-684248707)
            ElseIf Me._startupList.Items(SelectionState.SelectedIndex).SubItems(6).Text = StringLookup.GetText(-684248943) Then
                Me._trustedLabel.Image = StringResources.WarningImage
                Me._trustedLabel.Text = StringLookup.GetText(-684248936)
            Else
                Me._trustedLabel.Image = Nothing
                Me._trustedLabel.Text = String.Empty
            End If
        End If
        ' Each location maps to an EntryKind, plus either a RootKey and KeyPath or a FolderPath.
        ' The same KeyPath lookup can serve several roots; for example, -684252074 is used under
        ' both CurrentUser and LocalMachine. A location that matches no case leaves all of these
        ' fields as the previous selection set them. Registry cases also leave FolderPath
        ' untouched, and folder cases leave RootKey and KeyPath untouched.
        Select Case location
            Case StringLookup.GetText(-684252859)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.CurrentUser
                SelectionState.KeyPath = StringLookup.GetText(-684252074)
            Case StringLookup.GetText(-684252830)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.CurrentUser
                SelectionState.KeyPath = StringLookup.GetText(-684252286)
            Case StringLookup.GetText(-684248898)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.CurrentUser
                SelectionState.KeyPath = StringLookup.GetText(-684248859)
            Case StringLookup.GetText(-684249061)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.CurrentUser
                SelectionState.KeyPath = StringLookup.GetText(-684249012)
            Case StringLookup.GetText(-684245108)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.CurrentUser
                SelectionState.KeyPath = StringLookup.GetText(-684245068)
            Case StringLookup.GetText(-684253004)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684252074)
            Case StringLookup.GetText(-684252972)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684252286)
            Case StringLookup.GetText(-684244994)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684248859)
            Case StringLookup.GetText(-684245224)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684249012)
            Case StringLookup.GetText(-684245172)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684245068)
            Case StringLookup.GetText(-684245129)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.Users
                SelectionState.KeyPath = StringLookup.GetText(-684245356)
            ' These two are among the four locations given the alternate delay texts above. They
            ' share the same KeyPath lookup under CurrentUser and LocalMachine respectively.
            Case StringLookup.GetText(-684253045)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.CurrentUser
                SelectionState.KeyPath = StringLookup.GetText(-684252230)
            Case StringLookup.GetText(-684252944)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684252230)
            ' -684245261 is also the key that the disable path of OnActionButtonClick writes
            ' registry values into. Entries disabled there therefore come back under these
            ' locations.
            Case StringLookup.GetText(-684245289)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.CurrentUser
                SelectionState.KeyPath = StringLookup.GetText(-684245261)
            Case StringLookup.GetText(-684245458)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.CurrentUser
                SelectionState.KeyPath = StringLookup.GetText(-684245422)
            Case StringLookup.GetText(-684245611)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.CurrentUser
                SelectionState.KeyPath = StringLookup.GetText(-684245564)
            Case StringLookup.GetText(-684245739)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684245261)
            Case StringLookup.GetText(-684245708)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684245422)
            Case StringLookup.GetText(-684245669)
                SelectionState.EntryKind = StringLookup.GetText(-684252115)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684245564)
            ' These two cases each set a different EntryKind. OnActionButtonClick treats them as
            ' one subkey per entry under KeyPath and removes that subkey with DeleteSubKeyTree.
            Case StringLookup.GetText(-684245875)
                SelectionState.EntryKind = StringLookup.GetText(-684245853)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684245829)
            Case StringLookup.GetText(-684245775)
                SelectionState.EntryKind = StringLookup.GetText(-684245999)
                SelectionState.RootKey = Registry.LocalMachine
                SelectionState.KeyPath = StringLookup.GetText(-684245965)
            ' The first two folder cases take live paths from Environment.GetFolderPath. The other
            ' four use folder paths already held in SelectionState.
            Case StringLookup.GetText(-684252613)
                SelectionState.EntryKind = StringLookup.GetText(-684252167)
                SelectionState.FolderPath = GetFolderPath(SpecialFolder.Startup)
            Case StringLookup.GetText(-684252724)
                SelectionState.EntryKind = StringLookup.GetText(-684252167)
                SelectionState.FolderPath = GetFolderPath(SpecialFolder.CommonStartup)
            Case StringLookup.GetText(-684252692)
                SelectionState.EntryKind = StringLookup.GetText(-684252167)
                SelectionState.FolderPath = SelectionState.UserStartupFolder
            Case StringLookup.GetText(-684252897)
                SelectionState.EntryKind = StringLookup.GetText(-684252167)
                SelectionState.FolderPath = SelectionState.CommonStartupFolder
            Case StringLookup.GetText(-684245898)
                SelectionState.EntryKind = StringLookup.GetText(-684252167)
                SelectionState.FolderPath = SelectionState.DisabledUserFolder
            Case StringLookup.GetText(-684246120)
                SelectionState.EntryKind = StringLookup.GetText(-684252167)
                SelectionState.FolderPath = SelectionState.DisabledCommonFolder
        End Select
        ' Only the two kinds handled by the first branches of OnActionButtonClick enable
        ' _addButton and _addMenuItem.
        If SelectionState.EntryKind = StringLookup.GetText(-684252115) OrElse SelectionState.EntryKind = StringLookup.GetText(-684252167) Then
            Me._addButton.Enabled = ButtonEnabled.True
            Me._addMenuItem.Enabled = True
        Else
            Me._addButton.Enabled = ButtonEnabled.False
            Me._addMenuItem.Enabled = False
        End If
        ' Backup and open-in-registry are offered for the three registry-based kinds only; folder
        ' entries turn them off.
        If SelectionState.EntryKind = StringLookup.GetText(-684252115) OrElse SelectionState.EntryKind = StringLookup.GetText(-684245853) OrElse SelectionState.EntryKind = StringLookup.GetText(-684245999) Then
            Me.backupButton.Enabled = ButtonEnabled.True
            Me.backupMenuItem.Enabled = True
            Me.openRegButton.Enabled = True
            Me.openRegMenuItem.Enabled = True
        Else
            Me.backupButton.Enabled = ButtonEnabled.False
            Me.backupMenuItem.Enabled = False
            Me.openRegButton.Enabled = False
            Me.openRegMenuItem.Enabled = False
        End If
        ' The target label shows the command column, which may differ from the target path in
        ' column 7 used above.
        Me.targetLabel.Text = SelectionState.EntryCommand
    End Sub

    ''' <summary>
    ''' Sorts by the clicked column and marks the header with one of two lookup prefixes. The first
    ''' click on any column, or a click on a new column, sorts ascending. A repeat click goes
    ''' descending when the header carries the ascending prefix and back to ascending otherwise. For
    ''' example, clicking column 1 three times gives ascending, descending, then ascending.
    ''' </summary>
    Private Sub OnColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles _startupList.ColumnClick
        Dim clickedColumn As ColumnHeader = Me._startupList.Columns(e.Column)
        Dim order As SortOrder
        If _sortedColumn Is Nothing Then
            order = SortOrder.Ascending
        Else
            If clickedColumn.Equals(_sortedColumn) Then
                If _sortedColumn.Text.StartsWith(StringLookup.GetText(-684246067)) Then
                    order = System.Windows.Forms.SortOrder.Descending
                Else
                    order = System.Windows.Forms.SortOrder.Ascending
                End If
            Else
                order = SortOrder.Ascending
            End If
            ' The previous header always carries a prefix added below. Removing two characters
            ' relies on each prefix being exactly two characters long.
            _sortedColumn.Text = _sortedColumn.Text.Substring(2)
        End If
        _sortedColumn = clickedColumn
        If order = SortOrder.Ascending Then
            _sortedColumn.Text = StringLookup.GetText(-684246067) + _sortedColumn.Text
        Else
            _sortedColumn.Text = StringLookup.GetText(-684246062) + _sortedColumn.Text
        End If
        ' A new sorter is assigned on every click with the column index and the chosen order.
        ' Sort() then reorders the items with it.
        Me._startupList.ListViewItemSorter = New ListViewColumnSorter(e.Column, order)
        Me._startupList.Sort()
        ' Sorting reorders the rows, so the stored index is taken again from the selected row,
        ' as OnItemSelected takes it.
        SelectionState.SelectedIndex = 0
        For index As Integer = 0 To Me._startupList.SelectedIndices.Count - 1
            SelectionState.SelectedIndex = Me._startupList.SelectedIndices(index)
        Next
    End Sub

    ''' <summary>
    ''' The three view items act as a radio group: choosing one sets the list view and unchecks the
    ''' other two. Clicking the already checked item does nothing.
    ''' </summary>
    Private Sub OnLargeIconsClick(ByVal sender As Object, ByVal e As EventArgs) Handles largeIconsMenuItem.Click
        If Not Me.largeIconsMenuItem.Checked Then
            Me._startupList.View = View.LargeIcon
            Me.largeIconsMenuItem.Checked = True
            Me.viewDetailsMenuItem.Checked = False
            Me.tileMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as OnLargeIconsClick, for the details view.
    ''' </summary>
    Private Sub OnDetailsClick(ByVal sender As Object, ByVal e As EventArgs) Handles viewDetailsMenuItem.Click
        If Not Me.viewDetailsMenuItem.Checked Then
            Me._startupList.View = View.Details
            Me.viewDetailsMenuItem.Checked = True
            Me.largeIconsMenuItem.Checked = False
            Me.tileMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as OnLargeIconsClick, for the tile view.
    ''' </summary>
    Private Sub OnTilesClick(ByVal sender As Object, ByVal e As EventArgs) Handles tileMenuItem.Click
        If Not Me.tileMenuItem.Checked Then
            Me._startupList.View = View.Tile
            Me.tileMenuItem.Checked = True
            Me.largeIconsMenuItem.Checked = False
            Me.viewDetailsMenuItem.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the add dialog modally over this form. The list is refreshed only when the dialog
    ''' returns OK.
    ''' </summary>
    Private Sub OnAddClick(ByVal sender As Object, ByVal e As EventArgs)
        ' -1 marks that no row is selected while the dialog is open.
        SelectionState.SelectedIndex = -1
        If My.Forms.FrmAdd.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ' Triggers _refreshMenuItem's click, the same step that ends OnActionButtonClick.
            Me._refreshMenuItem.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Enables or disables the selected entry by moving it between its active and disabled place,
    ''' then refreshes the list. It uses the SelectionState fields written by OnItemSelected for the
    ''' current row. The attribute stops the JIT from inlining or optimizing this method.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Private Sub OnActionButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles _enableButton.Click, _enableMenuItem.Click
        ' A negative index, as set by OnAddClick, falls back to the first row.
        If SelectionState.SelectedIndex < 0 Then
            SelectionState.SelectedIndex = 0
        End If
        ' This text comparison picks enable or disable. OnItemSelected sets _enableButton.Text to
        ' this same lookup value only when column 3 matches, so the two lookup IDs must stay in
        ' step.
        If Me._enableButton.Text = StringLookup.GetText(-684247254) Then
            ' Rows whose column 6 holds the warning value ask for confirmation first, with No as
            ' the default button. Answering No leaves without the refresh at the end.
            If Me._startupList.Items(SelectionState.SelectedIndex).SubItems(6).Text = StringLookup.GetText(-684248943) Then
                If MessageBox.Show(StringLookup.GetText(-684246041), My.Application.Info.Description, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2, 0, False) = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' Enable path for a registry value: the value is first written under the -684252074
            ' key of the same root, then deleted from its current KeyPath. Because the write comes
            ' first, a failure while writing leaves the original value where it was. DeleteValue
            ' is called with False, so a missing value is not an error.
            Try
                If SelectionState.EntryKind = StringLookup.GetText(-684252115) Then
                    Dim key As Microsoft.Win32.RegistryKey = SelectionState.RootKey.CreateSubKey(StringLookup.GetText(-684252074), RegistryKeyPermissionCheck.ReadWriteSubTree)
                    key.SetValue(SelectionState.EntryName, SelectionState.EntryCommand, RegistryValueKind.[String])
                    key.Close()
                    key = SelectionState.RootKey.OpenSubKey(SelectionState.KeyPath, True)
                    key.DeleteValue(SelectionState.EntryName, False)
                    key.Close()
                ElseIf SelectionState.EntryKind = StringLookup.GetText(-684252167) Then
                    If System.IO.File.Exists(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName) Then
                        If SelectionState.FolderPath = SelectionState.DisabledUserFolder Then
                            System.IO.File.Move(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName, GetFolderPath(SpecialFolder.Startup) + StringLookup.GetText(-684252332) + SelectionState.EntryName)
                        Else
                            System.IO.File.Move(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName, GetFolderPath(SpecialFolder.CommonStartup) + StringLookup.GetText(-684252332) + SelectionState.EntryName)
                        End If
                    ElseIf System.IO.Directory.Exists(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName) Then
                        If SelectionState.FolderPath = SelectionState.DisabledUserFolder Then
                            System.IO.Directory.Move(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName, GetFolderPath(SpecialFolder.Startup) + StringLookup.GetText(-684252332) + SelectionState.EntryName)
                        Else
                            System.IO.Directory.Move(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName, GetFolderPath(SpecialFolder.CommonStartup) + StringLookup.GetText(-684252332) + SelectionState.EntryName)
                        End If
                    Else
                        ' With neither a file nor a directory at the path, only the error is
                        ' shown; the list is still refreshed at the end.
                        MessageBox.Show(StringLookup.GetText(-684246195), My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.[Error], MessageBoxDefaultButton.Button1, 0, False)
                    End If
                ElseIf SelectionState.EntryKind = StringLookup.GetText(-684245853) Then
                    ' For this kind the value is written under CurrentUser whatever RootKey holds.
                    ' The entry's whole subkey under KeyPath is then removed.
                    Dim key As Microsoft.Win32.RegistryKey = Registry.CurrentUser.CreateSubKey(StringLookup.GetText(-684252074), RegistryKeyPermissionCheck.ReadWriteSubTree)
                    key.SetValue(SelectionState.EntryName, SelectionState.EntryCommand, RegistryValueKind.[String])
                    key.Close()
                    key = SelectionState.RootKey.OpenSubKey(SelectionState.KeyPath, True)
                    key.DeleteSubKeyTree(SelectionState.EntryName, False)
                    key.Close()
                Else
                    ' Any other kind: the entry's subkey is opened read-only. One named value from
                    ' it, empty if absent, is passed with the command to FrmAdd.Set_Shortcut for
                    ' the user Startup folder, and the subkey tree is then deleted. If the subkey
                    ' does not exist, OpenSubKey returns Nothing and the call on key throws, which
                    ' the Catch below reports.
                    Dim key As Microsoft.Win32.RegistryKey = SelectionState.RootKey.OpenSubKey(SelectionState.KeyPath + StringLookup.GetText(-684252332) + SelectionState.EntryName, False)
                    FrmAdd.Set_Shortcut(GetFolderPath(SpecialFolder.Startup), key.GetValue(StringLookup.GetText(-684246152), String.Empty).ToString, SelectionState.EntryCommand)
                    key.Close()
                    key = SelectionState.RootKey.OpenSubKey(SelectionState.KeyPath, True)
                    key.DeleteSubKeyTree(SelectionState.EntryName, False)
                    key.Close()
                End If
            Catch ex As Exception
                ' Any exception in the enable branches shows one shared message. Steps finished
                ' before the exception, such as a value already written, are not undone.
                MessageBox.Show(StringLookup.GetText(-684246195), My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.[Error], MessageBoxDefaultButton.Button1, 0, False)
            End Try
        Else
            Try
                ' Disable path for a registry value: it is copied into the -684245261 key of the
                ' same root and then deleted from KeyPath, the mirror of the enable path.
                If SelectionState.EntryKind = StringLookup.GetText(-684252115) Then
                    Dim key As Microsoft.Win32.RegistryKey = SelectionState.RootKey.CreateSubKey(StringLookup.GetText(-684245261), RegistryKeyPermissionCheck.ReadWriteSubTree)
                    key.SetValue(SelectionState.EntryName, SelectionState.EntryCommand, RegistryValueKind.[String])
                    key.Close()
                    key = SelectionState.RootKey.OpenSubKey(SelectionState.KeyPath, True)
                    key.DeleteValue(SelectionState.EntryName, False)
                    key.Close()
                ElseIf System.IO.File.Exists(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName) Then
                    If SelectionState.FolderPath = GetFolderPath(SpecialFolder.Startup) OrElse SelectionState.FolderPath = SelectionState.UserStartupFolder Then
                        If Not Directory.Exists(SelectionState.DisabledUserFolder) Then Directory.CreateDirectory(SelectionState.DisabledUserFolder)
                        System.IO.File.Move(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName, SelectionState.DisabledUserFolder + StringLookup.GetText(-684252332) + SelectionState.EntryName)
                    ElseIf SelectionState.FolderPath = GetFolderPath(SpecialFolder.CommonStartup) OrElse SelectionState.FolderPath = SelectionState.CommonStartupFolder Then
                        If Not Directory.Exists(SelectionState.DisabledCommonFolder) Then Directory.CreateDirectory(SelectionState.DisabledCommonFolder)
                        System.IO.File.Move(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName, SelectionState.DisabledCommonFolder + StringLookup.GetText(-684252332) + SelectionState.EntryName)
                    End If
                ElseIf System.IO.Directory.Exists(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName) Then
                    If SelectionState.FolderPath = GetFolderPath(SpecialFolder.Startup) OrElse SelectionState.FolderPath = SelectionState.UserStartupFolder Then
                        If Not Directory.Exists(SelectionState.DisabledUserFolder) Then Directory.CreateDirectory(SelectionState.DisabledUserFolder)
                        System.IO.Directory.Move(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName, SelectionState.DisabledUserFolder + StringLookup.GetText(-684252332) + SelectionState.EntryName)
                    ElseIf SelectionState.FolderPath = GetFolderPath(SpecialFolder.CommonStartup) OrElse SelectionState.FolderPath = SelectionState.CommonStartupFolder Then
                        If Not Directory.Exists(SelectionState.DisabledCommonFolder) Then Directory.CreateDirectory(SelectionState.DisabledCommonFolder)
                        System.IO.Directory.Move(SelectionState.FolderPath + StringLookup.GetText(-684252332) + SelectionState.EntryName, SelectionState.DisabledCommonFolder + StringLookup.GetText(-684252332) + SelectionState.EntryName)
                    End If
                Else
                    ' Neither a file nor a directory exists at the joined path, so only the
                    ' disable error is shown.
                    MessageBox.Show(StringLookup.GetText(-684246387), My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.[Error], MessageBoxDefaultButton.Button1, 0, False)
                End If
            Catch ex As Exception
                MessageBox.Show(StringLookup.GetText(-684246387), My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.[Error], MessageBoxDefaultButton.Button1, 0, False)
            End Try
        End If
        ' The refresh runs after both branches, including after a reported error, so the list is
        ' rebuilt from the new state.
        Me._refreshMenuItem.PerformClick()
    End Sub

End Class
