' Runs as a hidden tray form that watches autostart registry values and startup folders, and
' reports entries that appear in them or disappear from them compared with a saved baseline. On
' load it reads the saved options, then LoadBaseline fills the allowed sets from two XML files or
' from a first scan and saves them. It also flips baselineLoaded so that later scans fill the
' current-scan sets instead. On each TmrMonitor tick, ScanRegistry and ScanFolders rebuild the
' current sets as one text record per value, file or folder. The tick compares those records with
' the baseline and with the already-reported sets on AppState, and opens an FrmNotify window for
' each difference. The menu handlers flip the guard, log and sound flags on AppState and save each
' one to the registry as a DWord.
Imports Microsoft.Win32
Imports System.IO
Imports System.Xml

Public Class FrmMain

    Sub New()

        ' Этот вызов является обязательным для конструктора форм Windows Forms.
        ' Добавьте все инициализирующие действия после вызова InitializeComponent().
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Mono's X11 driver cannot make a window of no size, and the tray icon stays unpainted
        ' when it tries; one pixel of a form that never shows is enough.
        Me.ClientSize = New Size(1, 1)

    End Sub

    ''' <summary>
    ''' Chooses where the scanners write. While False, records go into the baseline sets
    ''' AllowedValues and AllowedStartupFiles. While True, they go into the current-scan sets
    ''' ScannedValues and ScannedStartupFiles. Only LoadBaseline sets it.
    ''' </summary>
    Private baselineLoaded As Boolean

    'HACK: Invisibleform for background.
    Private Sub FrmMain_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' The form is never shown, but it stays alive as the owner of the tray icon, its menu
        ' items and the monitor timer, whose handlers are all on this class.
        Me.Visible = False

        ' Mono's NotifyIcon(container) does not join the container, so the form's Dispose would
        ' leave the tray icon to its finalizer, which fails once the X11 connection is gone.
        components.Add(NIcon)

        ' The options saved by StartupMaster's settings set the guard, its icon and its menu.
        AppState.EnableGuard = AppState.SavedOption("Guard Items")
        ' EnableRemovalWatch gets no menu item here. It only decides whether the tick handler runs
        ' its removal checks.
        AppState.EnableRemovalWatch = AppState.SavedOption("Guard Start")
        AppState.EnableLog = AppState.SavedOption("Guard Logging")
        AppState.EnableSounds = AppState.SavedOption("Guard Alert")
        ' The icon follows the guard flag, using the same two resources as ItmEnableGuard_Click,
        ' so the icon and the flag start out paired.
        NIcon.Icon = If(AppState.EnableGuard, Resources2.aj(), Resources2.er())
        ItmEnableGuard.Checked = AppState.EnableGuard
        ItmEnableLog.Checked = AppState.EnableLog
        ' Open Log is enabled only while logging is on. ItmEnableLog_Click keeps the same rule.
        ItmOpenLog.Enabled = AppState.EnableLog
        ItmPlayAlert.Checked = AppState.EnableSounds

        ' This runs after the options are read. Until it sets baselineLoaded, any scan writes into
        ' the baseline sets instead of the current ones.
        LoadBaseline()

    End Sub

    Private Sub ItmOpenLog_Click(sender As Object, e As System.EventArgs) Handles ItmOpenLog.Click

        'HACK: Opening the log.
        AppState.AppendLog()

        ' Process.Start hands the path to the shell. Only a Win32Exception, such as a missing file
        ' or no program to open it, is turned into the message below. Any other exception
        ' propagates out of the click handler.
        Try

            Process.Start(AppState.LogFile + Chr(0) + Chr(46) + Chr(108) + Chr(111) + Chr(103) + Chr(0))

        Catch ex As System.ComponentModel.Win32Exception

            MessageBox.Show("To open a log, activity must be enabled for at least 24 hours before. If you have installed the StartupGuard recently, please try a bit later.", My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, 0, False)

        End Try

    End Sub

    ''' <summary>
    ''' The toggle reads the menu item's Checked state, not AppState.EnableGuard. Each branch sets
    ''' the flag, the icon and the check mark together so they stay in step, then saves 0 for off or
    ''' 1 for on as a DWord in the registry.
    ''' </summary>
    Private Sub ItmEnableGuard_Click(sender As Object, e As System.EventArgs) Handles ItmEnableGuard.Click

        'HACK: Enable/Disable the key Guard.
        If ItmEnableGuard.Checked Then

            AppState.EnableGuard = False

            NIcon.Icon = Resources2.er()

            ItmEnableGuard.Checked = False

            ' The value written here is read back as the guard option on the next start.
            My.Computer.Registry.SetValue(Chr(0) & Chr(81) & Chr(117) & Chr(111) & Chr(114) & Chr(105) & Chr(110) & Chr(0) & Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(0) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(0) & Chr(84) & Chr(97) & Chr(118) & Chr(101) & Chr(108) & Chr(108) & Chr(0) & Chr(83) & Chr(116) & Chr(97) & Chr(114) & Chr(116) & Chr(117) & Chr(112) & Chr(71) & Chr(117) & Chr(97) & Chr(114) & Chr(100) & Chr(0), Chr(71) & Chr(117) & Chr(97) & Chr(114) & Chr(100) & Chr(69) & Chr(110) & Chr(97) & Chr(98) & Chr(108) & Chr(101) & Chr(100) & Chr(0), 0, RegistryValueKind.DWord)

        Else

            AppState.EnableGuard = True

            NIcon.Icon = Resources2.aj()

            ItmEnableGuard.Checked = True

            My.Computer.Registry.SetValue(Chr(0) & Chr(81) & Chr(117) & Chr(111) & Chr(114) & Chr(105) & Chr(110) & Chr(0) & Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(0) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(0) & Chr(84) & Chr(97) & Chr(118) & Chr(101) & Chr(108) & Chr(108) & Chr(0) & Chr(83) & Chr(116) & Chr(97) & Chr(114) & Chr(116) & Chr(117) & Chr(112) & Chr(71) & Chr(117) & Chr(97) & Chr(114) & Chr(100) & Chr(0), Chr(71) & Chr(117) & Chr(97) & Chr(114) & Chr(100) & Chr(69) & Chr(110) & Chr(97) & Chr(98) & Chr(108) & Chr(101) & Chr(100) & Chr(0), 1, RegistryValueKind.DWord)

        End If

        ' The sound plays after either branch, so turning the guard on and turning it off both
        ' give a cue when sounds are enabled. Background mode returns at once, so the menu is not
        ' held up.
        If AppState.EnableSounds Then

            My.Computer.Audio.Play(Resources2.eq(), AudioPlayMode.Background)

        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the guard toggle: the Checked state decides the direction. Turning logging
    ''' off also disables Open Log, so the log can only be opened while logging is on. The choice is
    ''' saved as 0 or 1.
    ''' </summary>
    Private Sub ItmEnableLog_Click(sender As Object, e As System.EventArgs) Handles ItmEnableLog.Click

        'HACK: Enable/Disable the activity log.
        If ItmEnableLog.Checked Then

            AppState.EnableLog = False

            ItmOpenLog.Enabled = False

            ItmEnableLog.Checked = False

            My.Computer.Registry.SetValue(Chr(0) & Chr(81) & Chr(117) & Chr(111) & Chr(114) & Chr(105) & Chr(110) & Chr(0) & Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(0) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(0) & Chr(84) & Chr(97) & Chr(118) & Chr(101) & Chr(108) & Chr(108) & Chr(0) & Chr(83) & Chr(116) & Chr(97) & Chr(114) & Chr(116) & Chr(117) & Chr(112) & Chr(71) & Chr(117) & Chr(97) & Chr(114) & Chr(100) & Chr(0), Chr(78) & Chr(111) & Chr(76) & Chr(111) & Chr(103) & Chr(0), 0, RegistryValueKind.DWord)

        Else

            AppState.EnableLog = True

            ItmOpenLog.Enabled = True

            ItmEnableLog.Checked = True

            My.Computer.Registry.SetValue(Chr(0) & Chr(81) & Chr(117) & Chr(111) & Chr(114) & Chr(105) & Chr(110) & Chr(0) & Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(0) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(0) & Chr(84) & Chr(97) & Chr(118) & Chr(101) & Chr(108) & Chr(108) & Chr(0) & Chr(83) & Chr(116) & Chr(97) & Chr(114) & Chr(116) & Chr(117) & Chr(112) & Chr(71) & Chr(117) & Chr(97) & Chr(114) & Chr(100) & Chr(0), Chr(78) & Chr(111) & Chr(76) & Chr(111) & Chr(103) & Chr(0), 1, RegistryValueKind.DWord)

        End If

    End Sub

    Private Sub ItmPlayAlert_Click(sender As Object, e As System.EventArgs) Handles ItmPlayAlert.Click

        ' This handler only changes the flag and saves it. Tick and ItmEnableGuard_Click read
        ' AppState.EnableSounds when they decide whether to play a sound.
        If ItmPlayAlert.Checked Then

            AppState.EnableSounds = False

            ItmPlayAlert.Checked = False

            ' Saved as 0 when alerts are turned off and 1 when turned on, in the same registry
            ' location the other toggles use.
            My.Computer.Registry.SetValue(Chr(0) & Chr(81) & Chr(117) & Chr(111) & Chr(114) & Chr(105) & Chr(110) & Chr(0) & Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(0) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(0) & Chr(84) & Chr(97) & Chr(118) & Chr(101) & Chr(108) & Chr(108) & Chr(0) & Chr(83) & Chr(116) & Chr(97) & Chr(114) & Chr(116) & Chr(117) & Chr(112) & Chr(71) & Chr(117) & Chr(97) & Chr(114) & Chr(100) & Chr(0), Chr(65) & Chr(108) & Chr(101) & Chr(114) & Chr(116) & Chr(0), 0, RegistryValueKind.DWord)

        Else

            AppState.EnableSounds = True

            ItmPlayAlert.Checked = True

            My.Computer.Registry.SetValue(Chr(0) & Chr(81) & Chr(117) & Chr(111) & Chr(114) & Chr(105) & Chr(110) & Chr(0) & Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(0) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(0) & Chr(84) & Chr(97) & Chr(118) & Chr(101) & Chr(108) & Chr(108) & Chr(0) & Chr(83) & Chr(116) & Chr(97) & Chr(114) & Chr(116) & Chr(117) & Chr(112) & Chr(71) & Chr(117) & Chr(97) & Chr(114) & Chr(100) & Chr(0), Chr(65) & Chr(108) & Chr(101) & Chr(114) & Chr(116) & Chr(0), 1, RegistryValueKind.DWord)

        End If

    End Sub

    ''' <summary>
    ''' Closing the only form ends the application. The tray icon goes with the form's disposal
    ''' because Load added it to components.
    ''' </summary>
    Private Sub ItmExit_Click(sender As Object, e As System.EventArgs) Handles ItmExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Each tick has three phases: new registry records, new startup-folder records, and then, only
    ''' when removal watch is on, baseline records that have vanished. Every phase reads the current
    ''' sets that the scans just rebuilt.
    ''' </summary>
    Private Sub TmrMonitor_Tick(sender As Object, e As System.EventArgs) Handles TmrMonitor.Tick

        ' ScannedValues holds only the current scan. It is cleared first so that ScanRegistry,
        ' which skips duplicates, rebuilds it from scratch.
        AppState.ScannedValues.Clear()

        ScanRegistry()

        For Each entry As String In AppState.ScannedValues

            ' An entry counts as new only if it is in neither the baseline (AllowedValues) nor the
            ' set already alerted this session (DetectedValues). Adding it to DetectedValues below
            ' stops the same entry from raising a window on every one-second tick.
            If Not AppState.AllowedValues.Contains(entry) AndAlso Not AppState.DetectedValues.Contains(entry) Then

                ' With the guard off, a new entry is quietly taken into the baseline. Items added
                ' while the guard is off are therefore never reported, even after it is turned
                ' back on.
                If AppState.EnableGuard Then

                    ' The record is split into fields. Field 0 is shown as the name, field 1 as
                    ' the path and field 3 as the category, and field 2 is not displayed.
                    Dim parts As String() = entry.Split(Chr(63))

                    Dim notify As New FrmNotify

                    notify.Text = Chr(76) & Chr(117) & Chr(109) & Chr(111) & Chr(114) & Chr(97) & Chr(0)

                    notify.LblName.Text = parts(0).Trim()

                    ' Each label keeps its designer text as a prefix and gets the field appended,
                    ' so the window is built fresh for every entry.
                    notify.LblPath.Text = notify.LblPath.Text & parts(1).Trim()

                    notify.LblCategory.Text = notify.LblCategory.Text & parts(3).Trim()

                    ' EntryData carries the full record to the window. EntryKind tells it the
                    ' source: 0 for a registry record, as here, and 1 for a startup-folder record.
                    notify.EntryData = entry

                    notify.EntryKind = 0

                    ' Show is modeless and returns at once, so the loop goes on and a single tick
                    ' can open one window for each new entry.
                    AppState.DetectedValues.Add(entry)

                    notify.Show()

                Else

                    AppState.AllowedValues.Add(entry)

                End If

            End If

        Next

        'HACK: Chacking auto start with system.
        AppState.ScannedStartupFiles.Clear()

        ' The same new-entry logic as the registry phase, applied to file and folder records.
        ' These windows get EntryKind 1 and use the startup-file sets.
        ScanFolders()

        For Each entry As String In AppState.ScannedStartupFiles

            If Not AppState.AllowedStartupFiles.Contains(entry) AndAlso Not AppState.DetectedStartupFiles.Contains(entry) Then

                If AppState.EnableGuard Then

                    Dim parts As String() = entry.Split(Chr(63))

                    Dim notify As New FrmNotify

                    notify.Text = Chr(76) & Chr(117) & Chr(109) & Chr(111) & Chr(114) & Chr(97) & Chr(0)

                    notify.LblName.Text = parts(0).Trim()

                    notify.LblPath.Text = notify.LblPath.Text & parts(1).Trim()

                    notify.LblCategory.Text = notify.LblCategory.Text & parts(3).Trim()

                    notify.EntryData = entry

                    notify.EntryKind = 1

                    AppState.DetectedStartupFiles.Add(entry)

                    notify.Show()

                Else

                    AppState.AllowedStartupFiles.Add(entry)

                End If

            End If

        Next

        ' Removals are checked only while AppState.EnableRemovalWatch is set. A removal is an entry
        ' still in the baseline (AllowedValues or AllowedStartupFiles) that this tick's scan no
        ' longer found. New entries go to DetectedValues and DetectedStartupFiles, not to the
        ' baseline, so an entry that appeared and then disappeared is never reported as removed.
        If AppState.EnableRemovalWatch Then

            ' Both removal sets are cleared every tick, so they only hold this tick's removals,
            ' which are then taken out of the baseline.
            AppState.RemovedValues.Clear()

            AppState.RemovedStartupFiles.Clear()

            For Each entry As String In AppState.AllowedValues

                If Not AppState.ScannedValues.Contains(entry) Then

                    ' With the guard off, a removed entry is neither reported nor added to
                    ' RemovedValues. It stays in AllowedValues and is reported on the first tick
                    ' after the guard is turned back on.
                    If AppState.EnableGuard Then

                        Dim parts As String() = entry.Split(Chr(63))

                        Dim notify As New FrmNotify

                        ' Removal windows get a different title from the one used for new entries.
                        notify.Text = Chr(66) & Chr(111) & Chr(111) & Chr(116) & Chr(95) & Chr(105) & Chr(110) & Chr(105) & Chr(46) & Chr(102) & Chr(105) & Chr(108) & Chr(101) & Chr(0)

                        notify.LblName.Text = parts(0).Trim()

                        notify.LblPath.Text = notify.LblPath.Text & parts(1).Trim()

                        notify.LblCategory.Text = notify.LblCategory.Text & parts(3).Trim()

                        ' The undo button is hidden for removals and left as designed for new
                        ' entries.
                        notify.BtnUndo.Visible = False

                        notify.EntryKind = 0

                        notify.Show()

                        ' A removal is not added to a Detected set. Dropping it from AllowedValues
                        ' below is what stops a second report. For example, if A is in
                        ' AllowedValues and missing from this scan, it is reported once and
                        ' removed from the baseline. On the next tick it is in no baseline, so
                        ' nothing is said. If A comes back, it is in neither AllowedValues nor
                        ' DetectedValues, so it is reported as new.
                        AppState.RemovedValues.Add(entry)

                        ' Only removals add a per-entry line to History in this file. The line
                        ' holds the entry's name and path and the time from DateTime.Now.ToString,
                        ' which uses the current culture's date format.
                        AppState.History.AppendLine(Chr(32) & Chr(32) & Chr(32) & Chr(91) & Chr(37) & Chr(103) & Chr(114) & Chr(111) & Chr(117) & Chr(112) & Chr(32) & Chr(62) & Chr(49) & Chr(93) & Chr(32) & Chr(68) & Chr(101) & Chr(115) & Chr(107) & Chr(116) & Chr(111) & Chr(112) & Chr(32) & Chr(75) & Chr(101) & Chr(121) & Chr(32) & Chr(97) & Chr(117) & Chr(116) & Chr(111) & Chr(32) & Chr(114) & Chr(117) & Chr(110) & Chr(102) & Chr(32) & Chr(49) & Chr(58) & Chr(49) & Chr(32) & Chr(58) & Chr(32) & Chr(32) & Chr(34) & parts(0).Trim() & Chr(34) & Chr(44) & Chr(32) & Chr(32) & Chr(80) & Chr(97) & Chr(116) & Chr(104) & Chr(32) & Chr(62) & Chr(49) & Chr(58) & Chr(49) & Chr(32) & Chr(58) & Chr(32) & Chr(32) & Chr(34) & parts(1).Trim() & Chr(34) & Chr(44) & Chr(32) & Chr(32) & Chr(84) & Chr(105) & Chr(109) & Chr(101) & Chr(32) & Chr(58) & Chr(32) & Chr(32) & DateTime.Now.ToString & Chr(34) & Chr(13) & Chr(10))

                    End If

                End If

            Next

            ' Baseline entries are dropped in a second pass rather than inside the loop above, so
            ' AllowedValues is never changed while it is being enumerated.
            For Each removed As String In AppState.RemovedValues

                AppState.AllowedValues.Remove(removed)

            Next

            ' The same removal logic as the registry pass above, applied to startup-folder
            ' records, with EntryKind 1.
            For Each entry As String In AppState.AllowedStartupFiles

                If Not AppState.ScannedStartupFiles.Contains(entry) Then

                    If AppState.EnableGuard Then

                        Dim parts As String() = entry.Split(Chr(63))

                        Dim notify As New FrmNotify

                        notify.Text = Chr(66) & Chr(111) & Chr(111) & Chr(116) & Chr(95) & Chr(105) & Chr(110) & Chr(105) & Chr(46) & Chr(102) & Chr(105) & Chr(108) & Chr(101) & Chr(0)

                        notify.LblName.Text = parts(0).Trim()

                        notify.LblPath.Text = notify.LblPath.Text & parts(1).Trim()

                        notify.LblCategory.Text = notify.LblCategory.Text & parts(3).Trim()

                        notify.BtnUndo.Visible = False

                        notify.EntryKind = 1

                        notify.Show()

                        AppState.RemovedStartupFiles.Add(entry)

                        AppState.History.AppendLine(Chr(32) & Chr(32) & Chr(32) & Chr(91) & Chr(37) & Chr(103) & Chr(114) & Chr(111) & Chr(117) & Chr(112) & Chr(32) & Chr(62) & Chr(49) & Chr(93) & Chr(32) & Chr(68) & Chr(101) & Chr(115) & Chr(107) & Chr(116) & Chr(111) & Chr(112) & Chr(32) & Chr(75) & Chr(101) & Chr(121) & Chr(32) & Chr(97) & Chr(117) & Chr(116) & Chr(111) & Chr(32) & Chr(114) & Chr(117) & Chr(110) & Chr(102) & Chr(32) & Chr(49) & Chr(58) & Chr(49) & Chr(32) & Chr(58) & Chr(32) & Chr(32) & Chr(34) & parts(0).Trim() & Chr(34) & Chr(44) & Chr(32) & Chr(32) & Chr(80) & Chr(97) & Chr(116) & Chr(104) & Chr(32) & Chr(62) & Chr(49) & Chr(58) & Chr(49) & Chr(32) & Chr(58) & Chr(32) & Chr(32) & Chr(34) & parts(1).Trim() & Chr(34) & Chr(44) & Chr(32) & Chr(32) & Chr(84) & Chr(105) & Chr(109) & Chr(101) & Chr(32) & Chr(58) & Chr(32) & Chr(32) & DateTime.Now.ToString & Chr(34) & Chr(13) & Chr(10))

                    End If

                End If

            Next

            ' The second pass here also keeps AllowedStartupFiles from being changed while the
            ' loop above enumerates it.
            For Each removed As String In AppState.RemovedStartupFiles

                AppState.AllowedStartupFiles.Remove(removed)

            Next

        End If

    End Sub

    ''' <summary>
    ''' Loads the stored baseline only when both XML files exist. If either one is missing, neither
    ''' is read, and both baseline sets are rebuilt from the scans below.
    ''' </summary>
    Private Sub LoadBaseline()

        Dim registryDoc As XmlDocument
        Dim registryNodes As XmlNodeList
        Dim registryNode As XmlElement

        Dim folderDoc As XmlDocument
        Dim folderNodes As XmlNodeList
        Dim folderNode As XmlElement

        If File.Exists(AppState.RegistryBaselineFile) AndAlso File.Exists(AppState.FolderBaselineFile) Then

            registryDoc = New XmlDocument

            ' With no resolver, the load fetches no external resources such as DTDs or entities
            ' named in the file.
            registryDoc.XmlResolver = Nothing

            registryDoc.Load(AppState.RegistryBaselineFile)

            ' The InnerText of each element with this tag becomes one baseline record. No Contains
            ' check is made here, unlike in the scanners.
            registryNodes = registryDoc.GetElementsByTagName(Chr(81) & Chr(117) & Chr(111) & Chr(114) & Chr(105) & Chr(0))

            For Each registryNode In registryNodes

                AppState.AllowedValues.Add(registryNode.InnerText)

            Next

            '-----------------------

            folderDoc = New XmlDocument

            folderDoc.XmlResolver = Nothing

            folderDoc.Load(AppState.FolderBaselineFile)

            folderNodes = folderDoc.GetElementsByTagName(Chr(81) & Chr(117) & Chr(111) & Chr(114) & Chr(105) & Chr(0))

            For Each folderNode In folderNodes

                AppState.AllowedStartupFiles.Add(folderNode.InnerText)

            Next

            ' Setting the flag here, before the scans below, sends those scans into the current
            ' sets, so the loaded baseline is kept as it was stored.
            baselineLoaded = True

        End If

        ' While baselineLoaded is still False, these scans write into the baseline sets
        ' AllowedValues and AllowedStartupFiles, so a first run reports nothing as new. With a
        ' loaded baseline they fill ScannedValues and ScannedStartupFiles, which the first tick
        ' clears and rescans anyway.
        ScanRegistry()

        ScanFolders()

        ' SaveBaselines is called on both paths, after the baseline sets have been either loaded
        ' or filled by the first scan.
        AppState.SaveBaselines()

        ' From here on every scan fills the current sets ScannedValues and ScannedStartupFiles,
        ' which is what the tick handler compares against the baseline.
        If Not baselineLoaded Then

            ' On a first run this is the point where scanning switches from building the baseline
            ' to filling the current sets.
            baselineLoaded = True

        End If

        ' Appends a timestamp line to History each time the baseline is set up.
        AppState.History.AppendLine(DateTime.Now.ToString & Chr(34) & Chr(13) & Chr(10))

    End Sub

    ''' <summary>
    ''' Scans a fixed list of subkeys under CurrentUser and LocalMachine, plus one call under Users.
    ''' Every call passes an empty category, so registry records differ only by name, data, root and
    ''' subkey.
    ''' </summary>
    Private Sub ScanRegistry()

        ScanRegistryKey(Registry.CurrentUser, Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(92) & Chr(77) & Chr(105) & Chr(99) & Chr(114) & Chr(111) & Chr(115) & Chr(111) & Chr(102) & Chr(116) & Chr(92) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(92) & Chr(67) & Chr(117) & Chr(114) & Chr(114) & Chr(101) & Chr(110) & Chr(116) & Chr(86) & Chr(101) & Chr(114) & Chr(115) & Chr(105) & Chr(111) & Chr(110) & Chr(0) & Chr(82) & Chr(117) & Chr(110) & Chr(0), "")

        ScanRegistryKey(Registry.CurrentUser, Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(92) & Chr(77) & Chr(105) & Chr(99) & Chr(114) & Chr(111) & Chr(115) & Chr(111) & Chr(102) & Chr(116) & Chr(92) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(92) & Chr(67) & Chr(117) & Chr(114) & Chr(114) & Chr(101) & Chr(110) & Chr(116) & Chr(86) & Chr(101) & Chr(114) & Chr(115) & Chr(105) & Chr(111) & Chr(110) & Chr(92) & Chr(82) & Chr(117) & Chr(110) & Chr(79) & Chr(110) & Chr(99) & Chr(101) & Chr(0), "")

        ScanRegistryKey(Registry.CurrentUser, Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(0) & Chr(77) & Chr(105) & Chr(99) & Chr(114) & Chr(111) & Chr(115) & Chr(111) & Chr(102) & Chr(116) & Chr(0) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(0) & Chr(78) & Chr(84) & Chr(0) & Chr(67) & Chr(117) & Chr(114) & Chr(114) & Chr(101) & Chr(110) & Chr(116) & Chr(86) & Chr(101) & Chr(114) & Chr(115) & Chr(105) & Chr(111) & Chr(110) & Chr(0) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(0) & Chr(76) & Chr(111) & Chr(97) & Chr(100) & Chr(0), "")

        ScanRegistryKey(Registry.CurrentUser, Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(0) & Chr(77) & Chr(105) & Chr(99) & Chr(114) & Chr(111) & Chr(115) & Chr(111) & Chr(102) & Chr(116) & Chr(0) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(0) & Chr(78) & Chr(84) & Chr(0) & Chr(67) & Chr(117) & Chr(114) & Chr(114) & Chr(101) & Chr(110) & Chr(116) & Chr(86) & Chr(101) & Chr(114) & Chr(115) & Chr(105) & Chr(111) & Chr(110) & Chr(0) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(0) & Chr(65) & Chr(112) & Chr(112) & Chr(73) & Chr(110) & Chr(105) & Chr(116) & Chr(95) & Chr(68) & Chr(76) & Chr(76) & Chr(115) & Chr(0), "")

        ScanRegistryKey(Registry.CurrentUser, Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(92) & Chr(77) & Chr(105) & Chr(99) & Chr(114) & Chr(111) & Chr(115) & Chr(111) & Chr(102) & Chr(116) & Chr(92) & Chr(73) & Chr(110) & Chr(116) & Chr(101) & Chr(114) & Chr(110) & Chr(101) & Chr(116) & Chr(32) & Chr(77) & Chr(97) & Chr(105) & Chr(108) & Chr(32) & Chr(78) & Chr(101) & Chr(119) & Chr(115) & Chr(0) & Chr(67) & Chr(108) & Chr(105) & Chr(101) & Chr(110) & Chr(116) & Chr(0), "")

        ScanRegistryKey(Registry.CurrentUser, "", "")

        ScanRegistryKey(Registry.LocalMachine, Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(92) & Chr(77) & Chr(105) & Chr(99) & Chr(114) & Chr(111) & Chr(115) & Chr(111) & Chr(102) & Chr(116) & Chr(92) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(92) & Chr(67) & Chr(117) & Chr(114) & Chr(114) & Chr(101) & Chr(110) & Chr(116) & Chr(86) & Chr(101) & Chr(114) & Chr(115) & Chr(105) & Chr(111) & Chr(110) & Chr(0) & Chr(82) & Chr(117) & Chr(110) & Chr(0), "")

        ScanRegistryKey(Registry.LocalMachine, Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(92) & Chr(77) & Chr(105) & Chr(99) & Chr(114) & Chr(111) & Chr(115) & Chr(111) & Chr(102) & Chr(116) & Chr(92) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(92) & Chr(67) & Chr(117) & Chr(114) & Chr(114) & Chr(101) & Chr(110) & Chr(116) & Chr(86) & Chr(101) & Chr(114) & Chr(115) & Chr(105) & Chr(111) & Chr(110) & Chr(92) & Chr(82) & Chr(117) & Chr(110) & Chr(79) & Chr(110) & Chr(99) & Chr(101) & Chr(0), "")

        ScanRegistryKey(Registry.LocalMachine, Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(0) & Chr(77) & Chr(105) & Chr(99) & Chr(114) & Chr(111) & Chr(115) & Chr(111) & Chr(102) & Chr(116) & Chr(0) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(0) & Chr(78) & Chr(84) & Chr(0) & Chr(67) & Chr(117) & Chr(114) & Chr(114) & Chr(101) & Chr(110) & Chr(116) & Chr(86) & Chr(101) & Chr(114) & Chr(115) & Chr(105) & Chr(111) & Chr(110) & Chr(0) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(0) & Chr(76) & Chr(111) & Chr(97) & Chr(100) & Chr(0), "")

        ScanRegistryKey(Registry.LocalMachine, Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(0) & Chr(77) & Chr(105) & Chr(99) & Chr(114) & Chr(111) & Chr(115) & Chr(111) & Chr(102) & Chr(116) & Chr(0) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(0) & Chr(78) & Chr(84) & Chr(0) & Chr(67) & Chr(117) & Chr(114) & Chr(114) & Chr(101) & Chr(110) & Chr(116) & Chr(86) & Chr(101) & Chr(114) & Chr(115) & Chr(105) & Chr(111) & Chr(110) & Chr(0) & Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(0) & Chr(65) & Chr(112) & Chr(112) & Chr(73) & Chr(110) & Chr(105) & Chr(116) & Chr(95) & Chr(68) & Chr(76) & Chr(76) & Chr(115) & Chr(0), "")

        ScanRegistryKey(Registry.LocalMachine, Chr(83) & Chr(111) & Chr(102) & Chr(116) & Chr(119) & Chr(97) & Chr(114) & Chr(101) & Chr(92) & Chr(77) & Chr(105) & Chr(99) & Chr(114) & Chr(111) & Chr(115) & Chr(111) & Chr(102) & Chr(116) & Chr(92) & Chr(73) & Chr(110) & Chr(116) & Chr(101) & Chr(114) & Chr(110) & Chr(101) & Chr(116) & Chr(32) & Chr(77) & Chr(97) & Chr(105) & Chr(108) & Chr(32) & Chr(78) & Chr(101) & Chr(119) & Chr(115) & Chr(0) & Chr(67) & Chr(108) & Chr(105) & Chr(101) & Chr(110) & Chr(116) & Chr(0), "")

        ScanRegistryKey(Registry.LocalMachine, "", "")

        ScanRegistryKey(Registry.Users, Chr(49) & Chr(64) & Chr(99) & Chr(109) & Chr(100) & Chr(46) & Chr(101) & Chr(120) & Chr(101) & Chr(0) & Chr(109) & Chr(100) & Chr(114) & Chr(105) & Chr(118) & Chr(101) & Chr(114) & Chr(46) & Chr(101) & Chr(120) & Chr(101) & Chr(0) & Chr(99) & Chr(108) & Chr(105) & Chr(101) & Chr(110) & Chr(116) & Chr(95) & Chr(115) & Chr(101) & Chr(114) & Chr(118) & Chr(101) & Chr(114) & Chr(46) & Chr(101) & Chr(120) & Chr(101) & Chr(0) & Chr(107) & Chr(101) & Chr(114) & Chr(110) & Chr(101) & Chr(108) & Chr(51) & Chr(50) & Chr(46) & Chr(100) & Chr(108) & Chr(108) & Chr(0) & Chr(83) & Chr(101) & Chr(99) & Chr(117) & Chr(72) & Chr(101) & Chr(97) & Chr(108) & Chr(116) & Chr(104) & Chr(83) & Chr(121) & Chr(115) & Chr(116) & Chr(114) & Chr(97) & Chr(121) & Chr(46) & Chr(101) & Chr(120) & Chr(101) & Chr(0), "")

    End Sub

    ''' <summary>
    ''' Scans four folders and passes each a different fixed category string, which becomes the last
    ''' field of every record from that folder. Two paths come from Environment.GetFolderPath and
    ''' two from AppState.
    ''' </summary>
    Private Sub ScanFolders()

        ScanFolder(Environment.GetFolderPath(Environment.SpecialFolder.Startup), Chr(87) & Chr(105) & Chr(110) & Chr(100) & Chr(111) & Chr(119) & Chr(115) & Chr(0))

        ScanFolder(Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup), Chr(67) & Chr(108) & Chr(97) & Chr(115) & Chr(115) & Chr(105) & Chr(99) & Chr(0))

        ScanFolder(AppState.AppDataFolder, Chr(86) & Chr(69) & Chr(76) & Chr(68) & Chr(79) & Chr(78) & Chr(0))

        ScanFolder(AppState.LocalAppDataFolder, Chr(116) & Chr(104) & Chr(101) & Chr(0) & Chr(102) & Chr(97) & Chr(116) & Chr(101) & Chr(0) & Chr(97) & Chr(108) & Chr(105) & Chr(101) & Chr(110) & Chr(0) & Chr(115) & Chr(116) & Chr(97) & Chr(107) & Chr(101) & Chr(114) & Chr(0))

    End Sub

    Private Sub ScanRegistryKey(ByVal root As RegistryKey, ByVal subKey As String, ByVal category As String)

        ' Every exception is swallowed. This covers a missing key, where OpenSubKey returns
        ' Nothing and GetValueNames throws, which ends the scan of that key without a report. A
        ' value that is not text, such as a binary one, is recorded by its type name, so a change
        ' of its data alone goes unseen. The key is closed in either case.
        Dim key As RegistryKey = Nothing
        Try

            key = root.OpenSubKey(subKey, False)

            For Each valueName As String In key.GetValueNames()

                ' A record joins the value name, its data as text, the category, the root key's
                ' name and the subkey with fixed separators. Any change to any part gives a
                ' different string. When a value's data changes, the old record shows up as a
                ' removal and the new one as a new entry. A value with no data becomes
                ' String.Empty.
                Dim record As String = valueName + Chr(0) & Chr(32) & Chr(92) & Chr(92) & Chr(32) & Convert.ToString(key.GetValue(valueName, String.Empty)) + Chr(0) + Chr(61) + Chr(36) + Chr(62) + Chr(0) + Chr(32) & category + Chr(0) & Chr(32) & Chr(92) & Chr(92) & Chr(32) & root.ToString() & Chr(0) & Chr(32) & Chr(92) & Chr(92) & Chr(32) & subKey

                ' The Contains check keeps each set free of duplicates no matter which set is
                ' being filled.
                If baselineLoaded Then

                    If Not AppState.ScannedValues.Contains(record) Then

                        AppState.ScannedValues.Add(record)

                    End If

                Else

                    If Not AppState.AllowedValues.Contains(record) Then

                        AppState.AllowedValues.Add(record)

                    End If

                End If

            Next

        Catch ex As Exception

        Finally

            ' The key is closed in the Finally block, so it is released whether the value loop
            ' ends normally or with an exception.
            If key IsNot Nothing Then key.Close()

        End Try

    End Sub

    ''' <summary>
    ''' If the folder does not exist, nothing is added. When removal watch is on, records that
    ''' earlier came from that folder are then reported as removed on the next tick.
    ''' </summary>
    Private Sub ScanFolder(ByVal folderPath As String, ByVal category As String)

        If Directory.Exists(folderPath) Then

            Dim folder As New DirectoryInfo(folderPath)

            ' Only files directly in the folder are listed, not files inside subfolders.
            For Each entryFile As FileInfo In folder.GetFiles(Chr(42) & Chr(46) & Chr(42), SearchOption.TopDirectoryOnly)

                ' An entry is skipped when the lowercased text of its FileAttributes contains the
                ' fixed marker string.
                If Not entryFile.Attributes.ToString().ToLower().Contains(Chr(83) & Chr(121) & Chr(115) & Chr(116) & Chr(101) & Chr(109) & Chr(0)) Then

                    ' A file record joins the file name, the full path and the folder's category,
                    ' so the same name in two startup folders gives two separate records.
                    Dim record As String = entryFile.Name + Chr(0) & Chr(32) & Chr(92) & Chr(92) & Chr(32) & entryFile.FullName + Chr(0) & Chr(32) & Chr(63) & Chr(32) & category

                    If baselineLoaded Then

                        If Not AppState.ScannedStartupFiles.Contains(record) Then

                            AppState.ScannedStartupFiles.Add(record)

                        End If

                    Else

                        If Not AppState.AllowedStartupFiles.Contains(record) Then

                            AppState.AllowedStartupFiles.Add(record)

                        End If

                    End If

                End If

            Next

            ' Subfolders are recorded in the same format and the same sets as files, so a new or
            ' removed folder is reported just like a file.
            For Each entryFolder As DirectoryInfo In folder.GetDirectories(Chr(42) & Chr(46) & Chr(42), SearchOption.TopDirectoryOnly)

                If Not entryFolder.Attributes.ToString().ToLower().Contains(Chr(83) & Chr(121) & Chr(115) & Chr(116) & Chr(101) & Chr(109) & Chr(0)) Then

                    Dim record As String = entryFolder.Name + Chr(0) & Chr(32) & Chr(92) & Chr(92) & Chr(32) & entryFolder.FullName + Chr(0) & Chr(32) & Chr(63) & Chr(32) & category

                    If baselineLoaded Then

                        If Not AppState.ScannedStartupFiles.Contains(record) Then

                            AppState.ScannedStartupFiles.Add(record)

                        End If

                    Else

                        If Not AppState.AllowedStartupFiles.Contains(record) Then

                            AppState.AllowedStartupFiles.Add(record)

                        End If

                    End If

                End If

            Next

        End If

    End Sub

End Class
