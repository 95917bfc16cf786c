' The settings dialog copies option values from the registry into its controls when it opens, and
' writes them back when OK is clicked, also updating live fields on MainWindow. ShowSettings runs
' on load and SaveSettings runs from BtnOK, and both use the same index mappings for the search
' combo and the four priority slots. The up and down buttons reorder the four delayed-start
' priorities, and the selection handler keeps each button disabled where a move would leave the
' list. The guard checkbox enables or disables its three dependent options. On save it either
' registers and launches the guard executable, or removes its run entry and sends a close command
' to running guard processes.
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

Public Class FrmSettings

#Region "Main Form Procedures"

    ''' <summary>
    ''' ShowSettings fills every control before the labels are set, so any selection and
    ''' checked-change handlers it triggers run against a fully built form.
    ''' </summary>
    Private Sub FrmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call ShowSettings()
        LblVersion.Text = "Version: " & Application.ProductVersion
        LblLicense.Text = "© " & Environment.UserName
        LblCRight.Text = My.Application.Info.Copyright
    End Sub
#End Region

#Region "Form Events"

    ''' <summary>
    ''' Index 3 counts as the last item because ShowSettings always loads exactly four entries.
    ''' Disabling Up at 0 and Down at 3 is what stops BtnUp_Click and BtnDown_Click from inserting
    ''' at -1 or 4.
    ''' </summary>
    Private Sub LstDelayed_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LstDelayed.SelectedIndexChanged
        If LstDelayed.SelectedIndex = 0 Then
            BtnUp.Enabled = False
            BtnDown.Enabled = True
        ElseIf LstDelayed.SelectedIndex = 3 Then
            BtnUp.Enabled = True
            BtnDown.Enabled = False
        Else
            BtnUp.Enabled = True
            BtnDown.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected text one slot up by removing it and reinserting it at index-1. For
    ''' example, an item at 2 ends up at 1 and the displaced item shifts to 2. Reselecting it fires
    ''' SelectionChanged again, so the buttons update for the new position.
    ''' </summary>
    Private Sub BtnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnUp.Click
        Dim ItemIndex = LstDelayed.SelectedIndex
        Dim ItemName = LstDelayed.SelectedItem.ToString
        LstDelayed.Items.RemoveAt(ItemIndex)
        LstDelayed.Items.Insert(ItemIndex - 1, ItemName)
        LstDelayed.SetSelected(ItemIndex - 1, True)
    End Sub

    ''' <summary>
    ''' Mirror of BtnUp_Click: an item at 1 is reinserted at 2. It depends on Down being disabled at
    ''' index 3.
    ''' </summary>
    Private Sub BtnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDown.Click
        Dim ItemIndex = LstDelayed.SelectedIndex
        Dim ItemName = LstDelayed.SelectedItem.ToString
        LstDelayed.Items.RemoveAt(ItemIndex)
        LstDelayed.Items.Insert(ItemIndex + 1, ItemName)
        LstDelayed.SetSelected(ItemIndex + 1, True)
    End Sub

    ''' <summary>
    ''' The monitor-start, alert and log options can only be edited while the guard is enabled;
    ''' ShowSettings applies the same rule on load.
    ''' </summary>
    Private Sub ChkEnableGuard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkEnableGuard.CheckedChanged
        If ChkEnableGuard.Checked Then
            ChkMonDelStart.Enabled = True
            ChkGuardAlert.Enabled = True
            ChkGuardLog.Enabled = True
        Else
            ChkMonDelStart.Enabled = False
            ChkGuardAlert.Enabled = False
            ChkGuardLog.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Process.Start hands the address to the shell's default handler. A Win32Exception, raised
    ''' when no handler is registered, is swallowed so the dialog stays open.
    ''' </summary>
    Private Sub LnkInternet_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LnkInternet.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.startuptools.example")
        Catch ex As System.ComponentModel.Win32Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Opens the default mail client the same way and ignores a missing handler.
    ''' </summary>
    Private Sub LnkEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LnkEmail.LinkClicked
        Try
            System.Diagnostics.Process.Start("mailto:support@startuptools.example")
        Catch ex As System.ComponentModel.Win32Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is written to the registry until OK is clicked; changes made in the controls stay
    ''' local to the dialog until then.
    ''' </summary>
    Private Sub BtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOK.Click
        Call SaveSettings()
    End Sub
#End Region

#Region "Private Procedures"

    Private Sub ShowSettings()
        ' A stored DWord of 1 means checked. A missing value returns the default 0, so the box is
        ' unchecked.
        If CType(My.Computer.Registry.GetValue(SettingsKey, SettingScan, 0), Integer) = 1 Then
            ChkMalware.Checked = True
        Else
            ChkMalware.Checked = False
        End If
        ' Combo positions map as 0 Bing, 1 Ask, 2 Google. A missing or unrecognised value selects
        ' 2, matching SaveSettings, whose Else branch writes Google for any index other than 0 or
        ' 1.
        If CType(My.Computer.Registry.GetValue(SettingsKey, SettingSearch, String.Empty), String) = SettingGoogle Then
            CboSearchEngine.SelectedIndex = 2
        ElseIf CType(My.Computer.Registry.GetValue(SettingsKey, SettingSearch, String.Empty), String) = SettingAsk Then
            CboSearchEngine.SelectedIndex = 1
        ElseIf CType(My.Computer.Registry.GetValue(SettingsKey, SettingSearch, String.Empty), String) = SettingBing Then
            CboSearchEngine.SelectedIndex = 0
        Else
            CboSearchEngine.SelectedIndex = 2
        End If
        Try
            ' SaveSettings stores the delays as strings such as "120", and CType converts them to
            ' Integer. A non-numeric value, or one outside the NumericUpDown range, throws and the
            ' default is used instead.
            NumDelayBefore.Value = CType(My.Computer.Registry.GetValue(SettingsKey, SettingDelayBefore, 120), Integer)
        Catch ex As Exception
            NumDelayBefore.Value = 120
        End Try
        Try
            NumDelayBetween.Value = CType(My.Computer.Registry.GetValue(SettingsKey, SettingDelayBetween, 30), Integer)
        Catch ex As Exception
            NumDelayBetween.Value = 30
        End Try
        LstDelayed.Items.Clear()
        ' When the settings key itself does not exist, GetValue returns Nothing, Trim throws, and
        ' the catch loads the four default names. When the key exists but one value is missing,
        ' the String.Empty default adds an empty entry instead.
        Try
            For x = 0 To 3
                LstDelayed.Items.Add(CType(My.Computer.Registry.GetValue(SettingsKey, SettingPriority & x, String.Empty), String).Trim)
            Next
        Catch ex As Exception
            LstDelayed.Items.AddRange(New Object() {"Windows Updater", "Windows Explorer", "Current User", "Other Users"})
        End Try
        ' Selecting the first item fires SelectionChanged, so Up starts disabled.
        LstDelayed.SelectedIndex = 0

        ' The guard reads as enabled only when its flag is 1 and the run entry holds exactly the
        ' guard file path under the current StartupPath. Moving the program folder therefore makes
        ' it read as disabled.
        If CType(My.Computer.Registry.GetValue(SettingGuardLocation, SettingGuardItems, 0), Integer) = 1 AndAlso CType(My.Computer.Registry.GetValue(SettingGuardRunKey, SettingGuardName, String.Empty), String) = Application.StartupPath & GuardFile Then
            ChkEnableGuard.Checked = True
            ChkMonDelStart.Enabled = True
            ChkGuardAlert.Enabled = True
            ChkGuardLog.Enabled = True
        Else
            ChkEnableGuard.Checked = False
            ChkMonDelStart.Enabled = False
            ChkGuardAlert.Enabled = False
            ChkGuardLog.Enabled = False
        End If

        ' The dependent checkboxes are loaded whatever the enable state is, so their saved values
        ' show even while greyed out.
        If CType(My.Computer.Registry.GetValue(SettingGuardLocation, SettingGuardStart, 0), Integer) = 1 Then
            ChkMonDelStart.Checked = True
        Else
            ChkMonDelStart.Checked = False
        End If
        If CType(My.Computer.Registry.GetValue(SettingGuardLocation, SettingGuardAlert, 0), Integer) = 1 Then
            ChkGuardAlert.Checked = True
        Else
            ChkGuardAlert.Checked = False
        End If
        If CType(My.Computer.Registry.GetValue(SettingGuardLocation, SettingGuardLogging, 0), Integer) = 1 Then
            ChkGuardLog.Checked = True
        Else
            ChkGuardLog.Checked = False
        End If
    End Sub

    Private Sub SaveSettings()
        'Enable Scan 
        If ChkMalware.Checked Then
            MainWindow.IsScanEnabled = True
            My.Computer.Registry.SetValue(SettingsKey, SettingScan, 1, Microsoft.Win32.RegistryValueKind.DWord)
            ' If the database is already loaded, the trusted column (width 70) and label appear at
            ' once. Otherwise LoadMalwareDB is tried, and a False result turns IsScanEnabled back
            ' off for this session.
            If MainWindow.IsDBLoaded Then
                MainWindow._trustedColumn.Width = 70
                MainWindow._trustedLabel.Visible = True
            Else
                If MainWindow.LoadMalwareDB Then
                Else
                    MainWindow.IsScanEnabled = False
                End If
            End If
        Else
            My.Computer.Registry.SetValue(SettingsKey, SettingScan, 0, Microsoft.Win32.RegistryValueKind.DWord)
            MainWindow.IsScanEnabled = False
            ' A width of 0 hides the trusted column without removing it.
            MainWindow._trustedColumn.Width = 0
            MainWindow._trustedLabel.Visible = False
        End If

        'Search Engine
        If CboSearchEngine.SelectedIndex = 0 Then
            ' Writes both MainWindow.SearchEngine and the registry, so the choice takes effect
            ' immediately and is also kept for the next run.
            MainWindow.SearchEngine = SettingBing
            My.Computer.Registry.SetValue(SettingsKey, SettingSearch, SettingBing, Microsoft.Win32.RegistryValueKind.String)
        ElseIf CboSearchEngine.SelectedIndex = 1 Then
            MainWindow.SearchEngine = SettingAsk
            My.Computer.Registry.SetValue(SettingsKey, SettingSearch, SettingAsk, Microsoft.Win32.RegistryValueKind.String)
        Else
            MainWindow.SearchEngine = SettingGoogle
            My.Computer.Registry.SetValue(SettingsKey, SettingSearch, SettingGoogle, Microsoft.Win32.RegistryValueKind.String)
        End If

        'RunOnce Delay
        My.Computer.Registry.SetValue(SettingsKey, SettingDelayBefore, NumDelayBefore.Value.ToString, Microsoft.Win32.RegistryValueKind.String)

        'Delay Between
        My.Computer.Registry.SetValue(SettingsKey, SettingDelayBetween, NumDelayBetween.Value.ToString, Microsoft.Win32.RegistryValueKind.String)

        'Delayed Item Priority
        For x = 0 To 3
            ' Slot x is saved under SettingPriority & x in displayed order, which ShowSettings
            ' reads back in the same order. It assumes the list still holds four items.
            My.Computer.Registry.SetValue(SettingsKey, SettingPriority & x, LstDelayed.Items.Item(x).ToString, Microsoft.Win32.RegistryValueKind.String)
        Next

        ' These three guard options are saved even when the guard is disabled, so they survive
        ' being switched off and on again.
        If ChkMonDelStart.Checked Then
            'Set Guard startup with delayed items = yes
            My.Computer.Registry.SetValue(SettingGuardLocation, SettingGuardStart, 1, Microsoft.Win32.RegistryValueKind.DWord)
        Else
            'Set Guard startup with delayed items = no
            My.Computer.Registry.SetValue(SettingGuardLocation, SettingGuardStart, 0, Microsoft.Win32.RegistryValueKind.DWord)
        End If

        If ChkGuardAlert.Checked Then
            'Set Guard Alert = Yes
            My.Computer.Registry.SetValue(SettingGuardLocation, SettingGuardAlert, 1, Microsoft.Win32.RegistryValueKind.DWord)
        Else
            'Set Guard Alert = No
            My.Computer.Registry.SetValue(SettingGuardLocation, SettingGuardAlert, 0, Microsoft.Win32.RegistryValueKind.DWord)
        End If

        If ChkGuardLog.Checked Then
            'Set Guard  logging = Yes
            My.Computer.Registry.SetValue(SettingGuardLocation, SettingGuardLogging, 1, Microsoft.Win32.RegistryValueKind.DWord)
        Else
            'Set Guard logging = No
            My.Computer.Registry.SetValue(SettingGuardLocation, SettingGuardLogging, 0, Microsoft.Win32.RegistryValueKind.DWord)
        End If

        ' With the guard enabled and its file present, the code sets the run flag, writes the full
        ' path into the run key, and starts the guard with GuardStartArgument. A launch failure
        ' shows a message, but the registry entries remain.
        If ChkEnableGuard.Checked AndAlso File.Exists(Application.StartupPath & GuardFile) Then
            'Set Monitor run = yes
            My.Computer.Registry.SetValue(SettingGuardLocation, SettingGuardItems, 1, Microsoft.Win32.RegistryValueKind.DWord)
            'Save path to registry
            My.Computer.Registry.SetValue(SettingGuardRunKey, SettingGuardName, Application.StartupPath & GuardFile, Microsoft.Win32.RegistryValueKind.String)
            'Execute monitor
            Try
                System.Diagnostics.Process.Start(Application.StartupPath & GuardFile, GuardStartArgument)
            Catch ex As System.ComponentModel.Win32Exception
                MessageBox.Show("Error Starting System Guard File", My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1, 0, False)
            End Try
        ElseIf ChkEnableGuard.Checked AndAlso Not File.Exists(Application.StartupPath & GuardFile) Then
            ' With the guard file missing, the code reports an error, clears the flag and run
            ' entry, and unchecks the box. Unchecking also fires CheckedChanged, which disables
            ' the dependent options.
            MessageBox.Show("Error Starting System Guard File", My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1, 0, False)
            'Set Monitor run = no
            My.Computer.Registry.SetValue(SettingGuardLocation, SettingGuardItems, 0, Microsoft.Win32.RegistryValueKind.DWord)
            'Clear path from registry
            Dim oKey As Microsoft.Win32.RegistryKey
            oKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SettingGuardRunSubKey, True)
            ' Passing False makes DeleteValue return quietly when the value is already absent.
            Call oKey.DeleteValue(SettingGuardName, False)   'Remove Key=Value from Registry
            Call oKey.Close()
            ChkEnableGuard.Checked = False
        ElseIf Not ChkEnableGuard.Checked Then
            'Set Monitor run = no
            My.Computer.Registry.SetValue(SettingGuardLocation, SettingGuardItems, 0, Microsoft.Win32.RegistryValueKind.DWord)
            'Clear path from registry
            Dim oKey As Microsoft.Win32.RegistryKey
            oKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(SettingGuardRunSubKey, True)
            Call oKey.DeleteValue(SettingGuardName, False)   'Remove Key=Value from Registry
            Call oKey.Close()
            'Close Guard if open
            Dim ExploreList() As Process
            ' GetProcessesByName matches on the process name without its extension. The guard file
            ' is started once with "/close" for each running instance found, so two instances
            ' receive two close commands.
            ExploreList = Process.GetProcessesByName(SettingGuardProcess)
            For Each MyProcess As Process In ExploreList
                System.Diagnostics.Process.Start(Application.StartupPath & GuardFile, "/close")
            Next
        End If
    End Sub

#End Region

End Class
