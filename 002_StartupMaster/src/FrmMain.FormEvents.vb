' Handles the main window's lifecycle and its header buttons and menus. On load it reads settings
' from the registry, attaches image lists to the startup list view through Win32 calls, loads the
' malware database when scanning is enabled, and restores the saved view mode. On closing it
' writes the view mode back and may show the upgrade dialog. Resize begin and end work as a pair
' through _startWidth to spread a width change over two columns, and several handlers call
' PerformClick on menu items so that a button and its menu item share one code path.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports ComponentFactory.Krypton.Toolkit
Imports Microsoft.Win32

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses in this class can bind to them.
    ''' </summary>
    Friend WithEvents searchMenuItem As ToolStripMenuItem
    Friend WithEvents settingsButton As ButtonSpecAny
    Friend WithEvents helpMenu As ContextMenuStrip
    Friend WithEvents supportMenuItem As ToolStripMenuItem
    Friend WithEvents helpMenuFirstSeparator As ToolStripSeparator
    Friend WithEvents updateMenuItem As ToolStripMenuItem
    Friend WithEvents aboutMenuItem As ToolStripMenuItem
    Friend WithEvents propertiesMenuItem As ToolStripMenuItem
    Friend WithEvents thirdSeparator As ToolStripSeparator
    Friend WithEvents targetLabel As ToolStripStatusLabel
    Friend WithEvents upgradeMenuItem As ToolStripMenuItem
    Friend WithEvents helpMenuSecondSeparator As ToolStripSeparator
    Friend WithEvents viewMenuFifthSeparator As ToolStripSeparator
    Friend WithEvents largeIconsMenuItem As ToolStripMenuItem
    Friend WithEvents tileMenuItem As ToolStripMenuItem
    Friend WithEvents viewDetailsMenuItem As ToolStripMenuItem
    Friend WithEvents viewMenuSixthSeparator As ToolStripSeparator
    Friend WithEvents backupButton As ButtonSpecHeaderGroup
    Friend WithEvents guardButton As ButtonSpecHeaderGroup
    Friend WithEvents fourthSeparatorButton As ButtonSpecHeaderGroup
    Friend WithEvents searchButton As ButtonSpecHeaderGroup
    Friend WithEvents moreToolsButton As ButtonSpecHeaderGroup
    Friend WithEvents moreToolsMenu As ContextMenuStrip
    Friend WithEvents propertiesButton As ToolStripMenuItem
    Friend WithEvents firstSeparatorButton As ButtonSpecHeaderGroup
    Friend WithEvents fadeTimer As System.Windows.Forms.Timer
    Friend WithEvents backupMenuItem As ToolStripMenuItem
    Friend WithEvents adButton As ButtonSpecAny
    Friend WithEvents openRegButton As ToolStripMenuItem
    Friend WithEvents openRegMenuItem As ToolStripMenuItem
    Friend WithEvents separatorButton As ButtonSpecHeaderGroup

#Region "Form Events"

    ''' <summary>
    ''' Order matters here: scanning is decided before the trusted column is sized, and the view
    ''' mode is restored before _allStartupMenuItem's click handler runs.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Get settings from the Registry
        IsScanEnabled = CBool(My.Computer.Registry.GetValue(StringLookup.GetString(-684247682), StringLookup.GetString(-684247878), 0))
        SearchEngine = CStr(My.Computer.Registry.GetValue(StringLookup.GetString(-684247682), StringLookup.GetString(-684247864), String.Empty))
        ' Any stored value without the expected prefix, including the empty default, is replaced
        ' by the built-in one. So is the Nothing that GetValue gives while the settings key
        ' does not exist yet.
        If SearchEngine Is Nothing OrElse Not SearchEngine.StartsWith(StringLookup.GetString(-684247835)) Then
            SearchEngine = StringLookup.GetString(-684247820)
        End If

        ' Attach the system image lists
        Dim fileInfo As ShellFileInfo
        ' The loop index does double duty: it is OR'd into the SHGetFileInfoA flags and passed as
        ' the wParam of the list-view message, so the list fetched with 0 goes into slot 0 and the
        ' one fetched with 1 into slot 1, with the handles kept in _imageLists.
        For index As Integer = 0 To 1
            _imageLists(index) = SHGetFileInfoA(String.Empty, 0, fileInfo, Marshal.SizeOf(fileInfo), &H4000 Or index)
            SendMessageA(_startupList.Handle, &H1003, index, _imageLists(index))
        Next

        ' Load the malware database
        If IsScanEnabled Then
            ' If the database fails to load, scanning is switched off for this session only, with
            ' nothing written back, and the trusted column is hidden by giving it zero width, the
            ' same state as when scanning is off.
            If Not LoadMalwareDB() Then
                IsScanEnabled = False
                _trustedColumn.Width = 0
            End If
        Else
            _trustedColumn.Width = 0
        End If

        ' Stored view mode: 1 selects large icons, 3 selects tile, and anything else, including
        ' the default 2 for a missing value, leaves details checked. These numbers must match the
        ' ones written in OnFormClosing. Clicking the item, rather than setting Checked, runs its
        ' click handler.
        If CInt(My.Computer.Registry.GetValue(StringLookup.GetString(-684247682), StringLookup.GetString(-684248034), 2)) = 1 Then
            largeIconsMenuItem.PerformClick()
        ElseIf CInt(My.Computer.Registry.GetValue(StringLookup.GetString(-684247682), StringLookup.GetString(-684248034), 2)) = 3 Then
            tileMenuItem.PerformClick()
        Else
            viewDetailsMenuItem.Checked = True
        End If

        _allStartupMenuItem.PerformClick()

        ' Hide the tile view option under Windows Xp & before
        If Environment.OSVersion.Version.Major < 6 Then
            tileMenuItem.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' F5 and Delete reuse the refresh and delete controls' click handlers, and Alt+F4 calls Close,
    ''' which raises FormClosing and so still saves settings. Other keys are left unhandled.
    ''' </summary>
    Private Overloads Sub OnKeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F5 Then
            _refreshMenuItem.PerformClick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Delete Then
            _deleteButton.PerformClick()
            e.Handled = True
        ElseIf e.Alt AndAlso e.KeyCode = Keys.F4 Then
            Close()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the width at the start of a drag so ResizeColumns can compute the change. ResizeEnd
    ''' also fires after a plain move, where both widths match.
    ''' </summary>
    Private Sub RecordWidth(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        _startWidth = Size.Width
    End Sub

    Private Sub ResizeColumns(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Dim delta As Integer
        Dim newWidth As Integer = Size.Width
        Dim column As ColumnHeader
        ' Half the width change goes to each of the name and target columns. The division yields a
        ' Double that VB rounds to even on assignment to Integer: widening from 800 to 903 gives
        ' 103 / 2 = 51.5, stored as 52, so each column grows by 52. An unchanged width takes the
        ' Else branch with a delta of 0.
        If newWidth > _startWidth Then
            delta = (newWidth - _startWidth) / 2
            column = _nameColumn
            column.Width += delta
            column = _targetColumn
            column.Width += delta
        Else
            delta = (_startWidth - newWidth) / 2
            column = _nameColumn
            column.Width -= delta
            column = _targetColumn
            column.Width -= delta
        End If
    End Sub

    ''' <summary>
    ''' Runs for every close, including Alt+F4. Each list item needs at least three subitems,
    ''' because the loop reads SubItems(2) unconditionally.
    ''' </summary>
    Private Overloads Sub OnFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim found As Boolean
        ' Stops at the first item whose third column matches any of the four strings. Only whether
        ' a match exists is used.
        For index As Integer = 0 To _startupList.Items.Count - 1
            Select Case _startupList.Items(index).SubItems(2).Text
                Case StringLookup.GetString(-684252944), StringLookup.GetString(-684253045), StringLookup.GetString(-684252692), StringLookup.GetString(-684252897)
                    found = True
                    Exit For
            End Select
        Next

        ' The registry value is written only when a match was found and this file exists under the
        ' application folder; otherwise nothing is changed.
        If found AndAlso File.Exists(Application.StartupPath & StringLookup.GetString(-684248029)) Then
            My.Computer.Registry.SetValue(StringLookup.GetString(-684248007), StringLookup.GetString(-684248190), Application.StartupPath & StringLookup.GetString(-684248164), RegistryValueKind.String)
        End If

        ' Save settings to the registry
        If largeIconsMenuItem.Checked Then
            My.Computer.Registry.SetValue(StringLookup.GetString(-684247682), StringLookup.GetString(-684248034), 1, RegistryValueKind.DWord)
        ElseIf viewDetailsMenuItem.Checked Then
            My.Computer.Registry.SetValue(StringLookup.GetString(-684247682), StringLookup.GetString(-684248034), 2, RegistryValueKind.DWord)
        Else
            ' Neither large icons nor details checked means tile, stored as 3.
            My.Computer.Registry.SetValue(StringLookup.GetString(-684247682), StringLookup.GetString(-684248034), 3, RegistryValueKind.DWord)
        End If

        ' A missing value reads as 0, so the upgrade dialog is shown modally at every close until
        ' that value is set to something other than 0. The form closes only after the dialog
        ' returns.
        If CInt(My.Computer.Registry.GetValue(StringLookup.GetString(-684248133), StringLookup.GetString(-684248072), 0)) = 0 Then
            My.Forms.FrmUpgrade.ShowDialog(Me)
        End If
    End Sub
#End Region

#Region "Button Click Events"
    Private Sub OpenHelpLink(sender As Object, e As EventArgs) Handles adButton.Click
        ' Only Win32Exception is caught, so a failure to launch the target is ignored silently
        ' while other exceptions still propagate.
        Try
            Process.Start(StringLookup.GetString(-684248297))
        Catch eex As Win32Exception
        End Try
    End Sub

    Private Sub OpenOptionsDialog(sender As Object, e As EventArgs) Handles settingsButton.Click
        ' FrmSettings is the shared default instance, so the tab chosen on a previous open would
        ' persist. Setting the index first makes this button always open on the first tab, and an
        ' OK result triggers a refresh.
        My.Forms.FrmSettings.TabMain.SelectedIndex = 0

        If My.Forms.FrmSettings.ShowDialog(Me) = DialogResult.OK Then
            _refreshMenuItem.PerformClick()
        End If
    End Sub


    ''' <summary>
    ''' Collapsing shrinks the panel to 28 pixels high, moves it down by 93 and lengthens the list
    ''' by 93, while expanding undoes the same 93-pixel shifts and restores a height of 120. The
    ''' list and panel shift by equal amounts, so changing one offset without the others misaligns
    ''' them. The Checked state decides the branch.
    ''' </summary>
    Private Sub ToggleDetailsPanel(sender As Object, e As EventArgs) Handles _showDetailsMenuItem.Click
        If Not _showDetailsMenuItem.Checked Then
            _detailsHeaderGroup.Size = New Size(_detailsHeaderGroup.Size.Width, 28)
            _detailsHeaderGroup.Location = New Point(_detailsHeaderGroup.Location.X, _detailsHeaderGroup.Location.Y + 93)
            _startupList.Size = New Size(_startupList.Size.Width, _startupList.Size.Height + 93)
            searchButton.Visible = False
            _collapseButton.Type = PaletteButtonSpecStyle.RibbonMinimize
        Else
            _startupList.Size = New Size(_startupList.Size.Width, _startupList.Size.Height - 93)
            _detailsHeaderGroup.Location = New Point(_detailsHeaderGroup.Location.X, _detailsHeaderGroup.Location.Y - 93)
            _detailsHeaderGroup.Size = New Size(_detailsHeaderGroup.Size.Width, 120)

            ' The search button returns only when the list has items, so an empty list keeps it
            ' hidden.
            If _startupList.Items.Count <> 0 Then
                searchButton.Visible = True
            End If

            _collapseButton.Type = PaletteButtonSpecStyle.RibbonExpand
        End If
    End Sub

    ''' <summary>
    ''' Routing through the menu item keeps the collapse button and the menu item's check state on a
    ''' single code path.
    ''' </summary>
    Private Sub ToggleDetailsPanelOnClick(sender As Object, e As EventArgs) Handles _collapseButton.Click
        _showDetailsMenuItem.PerformClick()
    End Sub

#End Region

#Region "Timer Events"

    ''' <summary>
    ''' Raises opacity by 0.2 per tick. Starting from 0, five ticks reach full opacity and the
    ''' following tick turns the timer off.
    ''' </summary>
    Private Sub FadeInTimerTick(sender As Object, e As EventArgs) Handles fadeTimer.Tick
        If Opacity < 1 Then
            Opacity += 0.2
        Else
            fadeTimer.Enabled = False
        End If
    End Sub
#End Region

#Region "Context Menu Events"
    Private Sub OpenProjectLink(sender As Object, e As EventArgs) Handles supportMenuItem.Click
        ' Same pattern as OpenHelpLink: a launch failure is silently ignored.
        Try
            Process.Start(StringLookup.GetString(-684248256))
        Catch win32Ex As Win32Exception
        End Try
    End Sub

    Private Sub ShowUpgradeDialog(sender As Object, e As EventArgs) Handles upgradeMenuItem.Click
        ' Shown modally, and its result is not used.
        My.Forms.FrmUpgrade.ShowDialog(Me)
    End Sub

    Private Sub OpenWebsite(sender As Object, e As EventArgs) Handles updateMenuItem.Click
        ' Same pattern as OpenHelpLink: a launch failure is silently ignored.
        Try
            Process.Start(StringLookup.GetString(-684248195))
        Catch win32Ex As Win32Exception
        End Try
    End Sub

    Private Sub ShowAboutTab(sender As Object, e As EventArgs) Handles aboutMenuItem.Click
        ' Same as OpenOptionsDialog, but opens the shared settings form on tab index 2.
        My.Forms.FrmSettings.TabMain.SelectedIndex = 2

        If My.Forms.FrmSettings.ShowDialog(Me) = DialogResult.OK Then
            _refreshMenuItem.PerformClick()
        End If
    End Sub
#End Region

End Class
