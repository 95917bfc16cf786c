Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography
Imports Microsoft.Win32
Imports ComponentFactory.Krypton.Toolkit
Imports MainForms = StartupMaster.My.MyProject

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The main window's jobs, through the window as the program makes it (My.Forms.FrmMain), its
''' menu items and buttons clicked. The entries are values and files of the tests' own; every
''' registry value a test sets or the window writes is put back, and keys, folders and files that
''' did not exist before are removed again.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable, IClassFixture(Of MainWindowTests.MadeKeys)

    ''' <summary>
    ''' Removes after the last test the keys that the tests and the window made. Mono's registry
    ''' refuses a key deleted and made again within one process, so a key goes once, at the end.
    ''' </summary>
    Public Class MadeKeys
        Implements IDisposable

        ''' <summary>
        ''' Each pair is a hive and a subkey path that was absent when the fixture was built. Only
        ''' these pairs are deleted at the end, so keys that existed before the tests are left in
        ''' place.
        ''' </summary>
        Private ReadOnly made As New List(Of (RegistryKey, String))

        ''' <summary>
        ''' xUnit builds a class fixture once, before the first test of the class. The check
        ''' therefore sees the keys as they were before any test or window wrote to them, and a key
        ''' made later is still removed because it was noted as missing here.
        ''' </summary>
        Public Sub New()
            For Each hive As RegistryKey In {Registry.CurrentUser, Registry.LocalMachine}
                For Each key As String In {RunKey, DisabledKey, DelayedKey, OptionsKey, NoticeKey, "Software\Startup-Master"}
                    ' OpenSubKey gives Nothing for an absent key, and only those keys are noted.
                    If hive.OpenSubKey(key) Is Nothing Then made.Add((hive, key))
                Next
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' With False as the second argument, DeleteSubKeyTree does not throw when the key is
            ' already gone, so one missing key does not stop the others from being removed.
            made.ForEach(Sub(key) key.Item1.DeleteSubKeyTree(key.Item2, False))
        End Sub
    End Class

    ''' <summary>
    ''' Key paths and value names come from the program's own string table, so the tests read and
    ''' write the same locations the window uses.
    ''' </summary>
    Private Shared ReadOnly RunKey As String = StringLookup.GetString(-684252074)
    Private Shared ReadOnly DisabledKey As String = StringLookup.GetString(-684245261)
    Private Shared ReadOnly DelayedKey As String = StringLookup.GetString(-684252230)
    ''' <summary>
    ''' Substring(18) drops the first 18 characters of the looked-up text. The rest is used as a
    ''' subkey path under Registry.CurrentUser, as OpenSubKey and CreateSubKey take it.
    ''' </summary>
    Private Shared ReadOnly OptionsKey As String = StringLookup.GetString(-684247682).Substring(18)
    ''' <summary>
    ''' Value name under OptionsKey for the saved list view. The tests expect 2 after closing in the
    ''' view the window opens with, and 3 after Tile.
    ''' </summary>
    Private Shared ReadOnly ViewMode As String = StringLookup.GetString(-684248034)
    Private Shared ReadOnly NoticeKey As String = StringLookup.GetString(-684248133).Substring(18)
    Private Shared ReadOnly GuardKey As String = SettingNames.SettingGuardLocation.Substring(18)
    ''' <summary>
    ''' The folder views list the files that their search pattern, a hidden string, asks for; under
    ''' the stand-in only a file of exactly that name fits.
    ''' </summary>
    Private Shared ReadOnly FolderEntry As String = StringLookup.GetString(-684252324)
    ''' <summary>
    ''' Texts that the window shows in the fourth column (SubItems(3)) of enabled and disabled
    ''' entries.
    ''' </summary>
    Private Shared ReadOnly Enabled As String = StringLookup.GetString(-684259913)
    Private Shared ReadOnly Disabled As String = StringLookup.GetString(-684248398)
    ''' <summary>
    ''' Undo steps, run in reverse order by Dispose. For example, PutFile registers the file's
    ''' deletion after MakeFolder registered the folder's, so the file is removed before its folder.
    ''' </summary>
    Private ReadOnly restores As New List(Of Action)
    ''' <summary>
    ''' xUnit makes a new class instance for each test, so each test gets its own empty folder. The
    ''' folder is named "main-" plus the 32 hex digits of a Guid in "N" format.
    ''' </summary>
    Private ReadOnly scratch As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "main-" & Guid.NewGuid().ToString("N"))).FullName
    ''' <summary>
    ''' The window from the last Open, or Nothing if the test opened none.
    ''' </summary>
    Private form As FrmMain

    ''' <summary>
    ''' Runs before each test. Tracking the view mode value here lets Dispose put back what the
    ''' window writes when it closes.
    ''' </summary>
    Public Sub New()
        ' Closing the window opens the notice unless this value is 1.
        PutValue(Registry.CurrentUser, NoticeKey, StringLookup.GetString(-684248072), 1)
        Track(Registry.CurrentUser, OptionsKey, ViewMode, SettingNames.SettingScan)
        ' Registered first, so it runs last, after every file and folder inside scratch has had
        ' its own undo step.
        restores.Add(Sub() Directory.Delete(scratch, True))
    End Sub

    ''' <summary>
    ''' The window is closed before the restores run. It writes the view mode while closing, and a
    ''' restore run earlier would be overwritten by that write.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing AndAlso Not form.IsDisposed Then form.Close()
        ' Reverse is done in place, so the latest registration runs first. When a value is tracked
        ' twice, the second capture holds the test's value and the first holds the original, so
        ' the original is written last.
        restores.Reverse()
        restores.ForEach(Sub(restore) restore())
    End Sub

    ''' <summary>
    ''' Notes the values' present state to put them back after; the keys go after the last test.
    ''' </summary>
    Private Sub Track(hive As RegistryKey, path As String, ParamArray names As String())
        ' One undo step is added per name. CreateSubKey makes the key if it is missing, so reading
        ' never fails; MadeKeys removes a new key later.
        For Each name As String In names
            Dim old As Object
            Using key As RegistryKey = hive.CreateSubKey(path)
                ' GetValue gives Nothing for an absent value. That Nothing is captured, so the
                ' undo step deletes the value instead of setting it.
                old = key.GetValue(name)
            End Using
            restores.Add(Sub()
                             Using key As RegistryKey = hive.CreateSubKey(path)
                                 ' False lets DeleteValue pass silently when the value is already
                                 ' gone.
                                 If old Is Nothing Then key.DeleteValue(name, False) Else key.SetValue(name, old)
                             End Using
                         End Sub)
        Next
    End Sub

    Private Sub PutValue(hive As RegistryKey, path As String, name As String, value As Object)
        ' Tracking comes before SetValue, so the captured state is the one from before the test.
        Track(hive, path, name)
        Using key As RegistryKey = hive.CreateSubKey(path)
            key.SetValue(name, value)
        End Using
    End Sub

    ''' <summary>
    ''' Puts a file in the folder, which is made if missing; both go again after the test.
    ''' </summary>
    Private Function PutFile(folder As String, Optional name As String = Nothing, Optional text As String = "") As String
        ' Missing parent folders are made first and are registered for removal.
        MakeFolder(folder)
        ' Without a name, the file takes FolderEntry's name, which the folder views list.
        Dim file As String = Path.Combine(folder, If(name, FolderEntry))
        IO.File.WriteAllText(file, text)
        restores.Add(Sub() IO.File.Delete(file))
        Return file
    End Function

    ''' <summary>
    ''' Makes the folder, and any missing folder above it, to remove again after.
    ''' </summary>
    Private Sub MakeFolder(folder As String)
        ' Walks up from the folder until an existing one is found, keeping the last missing one.
        ' Example: with /a existing and folder /a/b/c, the loop checks /a/b/c, then /a/b, then
        ' stops at /a, so topmost is /a/b. Deleting /a/b recursively also removes c.
        Dim topmost As String = Nothing
        Dim missing As String = folder
        While Not Directory.Exists(missing)
            topmost = missing
            missing = Path.GetDirectoryName(missing)
        End While
        Directory.CreateDirectory(folder)
        ' An already existing folder leaves topmost as Nothing, and then nothing is registered for
        ' removal.
        If topmost IsNot Nothing Then restores.Add(Sub() Directory.Delete(topmost, True))
    End Sub

    ''' <summary>
    ''' Notes the folder's files to put them back after, and removes it then if it is new.
    ''' </summary>
    Private Sub Keep(folder As String)
        Dim existed As Boolean = Directory.Exists(folder)
        ' The snapshot holds only the top-level files of the folder, keyed by full path, with
        ' their bytes. It is Nothing when the folder did not exist.
        Dim files As Dictionary(Of String, Byte()) = If(existed, Directory.GetFiles(folder).ToDictionary(Function(file) file, Function(file) IO.File.ReadAllBytes(file)), Nothing)
        restores.Add(Sub()
                         ' Nothing is done if the folder is gone by the time Dispose runs.
                         If Not Directory.Exists(folder) Then Return
                         If Not existed Then
                             Directory.Delete(folder, True)
                             Return
                         End If
                         ' Files present at the end are either rewritten with their saved bytes or
                         ' deleted if they were not in the snapshot. Subfolders are not touched.
                         For Each file As String In Directory.GetFiles(folder)
                             If files.ContainsKey(file) Then IO.File.WriteAllBytes(file, files(file)) Else IO.File.Delete(file)
                         Next
                     End Sub)
    End Sub

    ''' <summary>
    ''' Makes and shows the main window as the program's start does; its Load runs.
    ''' </summary>
    Private Function Open() As FrmMain
        ' The My.Forms property makes a new FrmMain when there is none or the last one was
        ' disposed. A second Open after Close therefore gives a fresh window whose Load reads the
        ' saved settings again.
        form = MainForms.Forms.FrmMain
        ' Show is used, not ShowDialog, so the test goes on while the window stays open.
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' The listed rows as "name=command".
    ''' </summary>
    Private Function Rows() As String()
        ' Text is the first column (name) and SubItems(1) the second (command), so a row reads,
        ' for example, "TestOne=/usr/bin/true".
        Return form._startupList.Items.Cast(Of ListViewItem).Select(Function(row) row.Text & "=" & row.SubItems(1).Text).ToArray()
    End Function

    Private Function Row(name As String) As ListViewItem
        ' Single throws when no row or more than one row has the name, so a missing or duplicated
        ' entry fails the test.
        Return form._startupList.Items.Cast(Of ListViewItem).Single(Function(item) item.Text = name)
    End Function

    Private Sub SelectRow(name As String)
        ' The window reacts to the selection as it does to a click. The tests check afterwards
        ' that the details panel and SelectionState are filled.
        Row(name).Selected = True
    End Sub

    ''' <summary>
    ''' Does the click; each window that fits and shows meanwhile is given a moment to settle (the
    ''' save dialog fills its file list first) and then the steps. Returns whether one showed.
    ''' </summary>
    Private Shared Function WhenShown(fits As Func(Of Form, Boolean), steps As Action(Of Form), click As Action, Optional settle As Integer = 3) As Boolean
        ' Windows already acted on. A window that stays visible for later ticks is not handled
        ' twice.
        Dim handled As New List(Of Form)
        Dim ticks As Integer
        ' A WinForms Timer ticks only while a message loop runs on this thread. The modal loop of
        ' the dialog or message box that click opens pumps the ticks, so steps run inside it. If
        ' click shows nothing modal, the Using disposes the timer before any tick, nothing is
        ' handled and False is returned.
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' At most one window is taken per tick: the first visible,
                                       ' unhandled one that fits.
                                       Dim window As Form = Application.OpenForms.OfType(Of Form)().FirstOrDefault(Function(open) open.Visible AndAlso Not handled.Contains(open) AndAlso fits(open))
                                       If window Is Nothing Then Return
                                       ' ticks counts the ticks on which a window was waiting.
                                       ' With the default settle of 3 and a 100 ms interval, steps
                                       ' run about 300 ms after the window shows; settle:=10 gives
                                       ' about a second.
                                       ticks += 1
                                       If ticks < settle Then Return
                                       ' The count is reset so the next window that shows waits
                                       ' its own settle period.
                                       ticks = 0
                                       handled.Add(window)
                                       steps(window)
                                   End Sub
            timer.Start()
            click()
        End Using
        Return handled.Count > 0
    End Function

    ''' <summary>
    ''' Does the click and presses the named button of each message box it shows; a box without
    ''' that button is closed, so that the test goes on and fails.
    ''' </summary>
    Private Shared Function Answer(button As String, click As Action) As Boolean
        ' The box is matched by its runtime type name rather than by a referenced type. If the
        ' button is missing, Close ends the modal loop so that click can return.
        Return WhenShown(Function(open) open.GetType().Name = "MessageBoxForm", Sub(box) If Not Press(box, button) Then box.Close(), click)
    End Function

    ''' <summary>
    ''' Searches nested controls depth-first and clicks the first Button whose text matches exactly,
    ''' including case. Returns False if none is found.
    ''' </summary>
    Private Shared Function Press(window As Control, text As String) As Boolean
        For Each control As Control In window.Controls
            If TypeOf control Is Button AndAlso control.Text = text Then
                CType(control, Button).PerformClick()
                Return True
            End If
            If Press(control, text) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Calls a non-public instance method such as OnColumnClick, whose single parameter has exactly
    ''' the type of args, so the event goes to its handlers as if the user acted. If no such method
    ''' exists, GetMethod gives Nothing and Invoke throws, failing the test.
    ''' </summary>
    Private Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    <Fact>
    Public Sub WindowOpensWithTheRunKeyListedAndSavesTheViewModeOnClosing()
        PutValue(Registry.CurrentUser, RunKey, "TestOne", "/usr/bin/true")
        PutValue(Registry.CurrentUser, RunKey, "TestTwo", "/bin/sh -c exit")
        Open()
        ' The window opens in the view that lists everything.
        Assert.True(form._allStartupMenuItem.Checked)
        Assert.Contains("TestOne=/usr/bin/true", Rows())
        Assert.Contains("TestTwo=/bin/sh -c exit", Rows())
        form.Close()
        ' A window shown modelessly is disposed by Close, which is also why Open makes a new one
        ' next time.
        Assert.True(form.IsDisposed)
        Assert.Equal(2, Registry.CurrentUser.OpenSubKey(OptionsKey).GetValue(ViewMode))
    End Sub

#Region "The list"

    <Fact>
    Public Sub EachViewListsItsOwnKeysAndFoldersWithTheCount()
        ' One value in each of four keys: the user's run key, the user's disabled key, the
        ' machine's run key and the user's delayed key.
        PutValue(Registry.CurrentUser, RunKey, "MWRun", "/usr/bin/true")
        PutValue(Registry.CurrentUser, DisabledKey, "MWOff", "/usr/bin/true")
        PutValue(Registry.LocalMachine, RunKey, "MWMachine", "/usr/bin/true")
        PutValue(Registry.CurrentUser, DelayedKey, "MWDelayed", "/usr/bin/true")
        ' Folder rows read as the file's name and its full path, built here in the same
        ' "name=command" form as Rows.
        Dim delayed As String = FolderEntry & "=" & PutFile(SelectionState.UserStartupFolder)
        Dim off As String = FolderEntry & "=" & PutFile(SelectionState.DisabledUserFolder)
        Dim run = "MWRun=/usr/bin/true", offValue = "MWOff=/usr/bin/true", machine = "MWMachine=/usr/bin/true", delayedValue = "MWDelayed=/usr/bin/true"
        ' Only the test's own entries are compared, because the registry and folders may hold
        ' others.
        Dim ours As String() = {run, offValue, machine, delayedValue, delayed, off}
        Open()
        ' Each pair is a view's menu item and the entries expected in it. For example, the user
        ' registry view holds the run and disabled values, the delayed view holds the delayed
        ' value and the user folder file, and the all-users folder view holds none of ours.
        For Each view In {(form._allStartupMenuItem, ours), (form._registryUserMenuItem, {run, offValue}), (form._registryAllUsersMenuItem, {machine}),
                          (form._registryMenuItem, {run, offValue, machine, delayedValue}), (form._startupDirUserMenuItem, {delayed, off}),
                          (form._startupDirMenuItem, {delayed, off}), (form._delayedStartupMenuItem, {delayedValue, delayed}), (form._startupDirAllUsersMenuItem, New String() {})}
            view.Item1.PerformClick()
            Assert.True(view.Item1.Checked)
            ' Both sides are sorted, so the list's display order does not matter.
            Assert.Equal(view.Item2.OrderBy(Function(text) text), Rows().Where(Function(text) ours.Contains(text)).OrderBy(Function(text) text))
            ' The label is a prefix, the count and, unless the count is 0, a suffix. For an empty
            ' view it is just the prefix followed by "0".
            Assert.Equal(StringLookup.GetString(-684259719) & form._startupList.Items.Count & If(form._startupList.Items.Count = 0, "", StringLookup.GetString(-684260589)), form._itemsCountLabel.Text)
        Next
        form._registryUserMenuItem.PerformClick()
        Assert.Equal(Disabled, Row("MWOff").SubItems(3).Text)
        Assert.Equal(Enabled, Row("MWRun").SubItems(3).Text)
        ' A value written after opening appears only after Refresh, and Refresh keeps the view
        ' that was chosen.
        PutValue(Registry.CurrentUser, RunKey, "MWLate", "/usr/bin/true")
        form._refreshMenuItem.PerformClick()
        Assert.True(form._registryUserMenuItem.Checked)
        Assert.Contains("MWLate=/usr/bin/true", Rows())
    End Sub

    <Fact>
    Public Sub SelectingARowFillsTheStatusPanelAndActionForItsState()
        ' The enabled entry's command is scratch, a folder that exists, while the disabled one
        ' points to a path that does not. The run button is expected enabled for the first and
        ' disabled for the second.
        PutValue(Registry.CurrentUser, RunKey, "MWRun", scratch)
        PutValue(Registry.CurrentUser, DisabledKey, "MWOff", "/nowhere/missing")
        Open()
        form._registryUserMenuItem.PerformClick()
        SelectRow("MWOff")
        Assert.Equal(StringLookup.GetText(-684247254), form._enableButton.Text)
        Assert.Equal(StringLookup.GetText(-684249200), form._enableMenuItem.Text)
        Assert.Equal("/nowhere/missing", form.targetLabel.Text)
        ' ButtonEnabled is the toolkit's three-state enum, not a Boolean.
        Assert.Equal(ButtonEnabled.False, form._runButton.Enabled)
        Assert.Equal(StringLookup.GetText(-684248825), form._productLabel.Text)
        ' SelectionState holds the selected entry's location. After the disabled row is selected,
        ' it holds the disabled key.
        Assert.Equal(DisabledKey, SelectionState.KeyPath)
        SelectRow("MWRun")
        Assert.Equal(StringLookup.GetText(-684248381), form._enableButton.Text)
        Assert.Equal(StringLookup.GetText(-684248552), form._enableMenuItem.Text)
        Assert.Equal(scratch, form.targetLabel.Text)
        Assert.Equal(ButtonEnabled.True, form._runButton.Enabled)
        Assert.Equal(StringLookup.GetText(-684248743), form._productLabel.Text)
        ' The tuple checks name, key path and hive in one comparison.
        Assert.Equal(("MWRun", RunKey, Registry.CurrentUser), (SelectionState.EntryName, SelectionState.KeyPath, SelectionState.RootKey))
    End Sub

    <Fact>
    Public Sub ColumnClickSortsByThatColumnAndASecondClickReverses()
        PutValue(Registry.CurrentUser, RunKey, "MWSortA", "/usr/bin/true")
        PutValue(Registry.CurrentUser, RunKey, "MWSortB", "/usr/bin/true")
        Open()
        ' A Func, so the rows are read anew after each sort. It keeps only this test's two rows.
        Dim ours As Func(Of String()) = Function() Rows().Where(Function(text) text.StartsWith("MWSort")).ToArray()
        ' Column 0 is the name. The first click sorts ascending (A before B), and the second
        ' reverses the order.
        Raise(form._startupList, "OnColumnClick", New ColumnClickEventArgs(0))
        Assert.Equal({"MWSortA=/usr/bin/true", "MWSortB=/usr/bin/true"}, ours())
        Raise(form._startupList, "OnColumnClick", New ColumnClickEventArgs(0))
        Assert.Equal({"MWSortB=/usr/bin/true", "MWSortA=/usr/bin/true"}, ours())
    End Sub

    <Fact>
    Public Sub ViewModeIsSavedOnClosingAndRestoredOnTheNextStart()
        Open()
        form.largeIconsMenuItem.PerformClick()
        Assert.Equal(View.LargeIcon, form._startupList.View)
        form.Close()
        Open()
        Assert.True(form.largeIconsMenuItem.Checked)
        Assert.Equal(View.LargeIcon, form._startupList.View)
        form.tileMenuItem.PerformClick()
        Assert.Equal(View.Tile, form._startupList.View)
        Assert.False(form.largeIconsMenuItem.Checked)
        form.Close()
        ' Tile is saved as 3.
        Assert.Equal(3, Registry.CurrentUser.OpenSubKey(OptionsKey).GetValue(ViewMode))
    End Sub

    <Fact>
    Public Sub PanelCollapsesAndExpandsColumnsFollowTheWidthAndTheWindowFadesIn()
        Open()
        Dim listHeight As Integer = form._startupList.Height
        form._collapseButton.PerformClick()
        ' Collapsing sets the details header to 28 pixels and makes the list 93 pixels taller.
        ' Expanding restores 120 and the old list height, and switches the button style back.
        Assert.Equal((28, listHeight + 93, PaletteButtonSpecStyle.RibbonMinimize), (form._detailsHeaderGroup.Height, form._startupList.Height, form._collapseButton.Type))
        form._showDetailsMenuItem.PerformClick()
        Assert.Equal((120, listHeight, PaletteButtonSpecStyle.RibbonExpand), (form._detailsHeaderGroup.Height, form._startupList.Height, form._collapseButton.Type))
        Dim widths = (form._nameColumn.Width, form._targetColumn.Width)
        ' Setting Width does not raise ResizeBegin or ResizeEnd, so both are raised by hand around
        ' it. The 100 added pixels are split so that the name and target columns each grow by 50.
        Raise(form, "OnResizeBegin", EventArgs.Empty)
        form.Width += 100
        Raise(form, "OnResizeEnd", EventArgs.Empty)
        Assert.Equal((widths.Item1 + 50, widths.Item2 + 50), (form._nameColumn.Width, form._targetColumn.Width))
        ' Six fade ticks bring Opacity to 1, compared to 3 decimals, and stop the timer.
        For tick As Integer = 1 To 6
            Raise(form.fadeTimer, "OnTick", EventArgs.Empty)
        Next
        Assert.Equal(1.0, form.Opacity, 3)
        Assert.False(form.fadeTimer.Enabled)
    End Sub

#End Region

#Region "The entry's actions"

    <Fact>
    Public Sub DisableMovesTheValueToTheDisabledKeyAndEnableMovesItBack()
        PutValue(Registry.CurrentUser, RunKey, "MWRun", "/usr/bin/true -x")
        ' The disabled key's value is tracked, so the value that disabling writes there is removed
        ' afterwards.
        Track(Registry.CurrentUser, DisabledKey, "MWRun")
        Open()
        form._registryUserMenuItem.PerformClick()
        SelectRow("MWRun")
        ' For an enabled entry, the enable button disables it. The command text moves unchanged
        ' from the run key to the disabled key.
        form._enableButton.PerformClick()
        Assert.Null(Registry.CurrentUser.OpenSubKey(RunKey).GetValue("MWRun"))
        Assert.Equal("/usr/bin/true -x", Registry.CurrentUser.OpenSubKey(DisabledKey).GetValue("MWRun"))
        Assert.Equal(Disabled, Row("MWRun").SubItems(3).Text)
        ' The row is selected again by name before the second action, and the menu item enables
        ' the entry again.
        SelectRow("MWRun")
        form._enableMenuItem.PerformClick()
        Assert.Null(Registry.CurrentUser.OpenSubKey(DisabledKey).GetValue("MWRun"))
        Assert.Equal(Enabled, Row("MWRun").SubItems(3).Text)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheValueOrTheFolderFileOnlyAfterYes()
        PutValue(Registry.CurrentUser, RunKey, "MWRun", "/usr/bin/true")
        Dim file As String = PutFile(SelectionState.UserStartupFolder)
        Open()
        form._registryUserMenuItem.PerformClick()
        SelectRow("MWRun")
        ' True shows that a confirmation box appeared. No leaves the value and its row in place.
        Assert.True(Answer("No", Sub() form._deleteButton.PerformClick()))
        Assert.Contains("MWRun=/usr/bin/true", Rows())
        SelectRow("MWRun")
        Assert.True(Answer("Yes", Sub() form._deleteMenuItem.PerformClick()))
        Assert.Null(Registry.CurrentUser.OpenSubKey(RunKey).GetValue("MWRun"))
        Assert.DoesNotContain("MWRun=/usr/bin/true", Rows())
        form._startupDirUserMenuItem.PerformClick()
        SelectRow(FolderEntry)
        ' The Delete key is sent through the form's OnKeyDown. After Yes, the folder entry's file
        ' is deleted and its row goes.
        Assert.True(Answer("Yes", Sub() Raise(form, "OnKeyDown", New KeyEventArgs(Keys.Delete))))
        Assert.False(IO.File.Exists(file))
        Assert.DoesNotContain(FolderEntry & "=" & file, Rows())
    End Sub

    <Fact>
    Public Sub WithNoEntryTheActionsAndTheDeleteKeyDoNothing()
        Open()
        ' This view holds none of the test's entries and is expected to be empty, so no row is
        ' selected (index -1) and delete is disabled.
        form._startupDirAllUsersMenuItem.PerformClick()
        Assert.Empty(form._startupList.Items)
        Assert.Equal((-1, ButtonEnabled.False), (SelectionState.SelectedIndex, form._deleteButton.Enabled))
        ' False means no message box appeared: with nothing selected, the Delete key and the
        ' enable button show nothing.
        Assert.False(Answer("No", Sub() Raise(form, "OnKeyDown", New KeyEventArgs(Keys.Delete))))
        Assert.False(Answer("OK", Sub() form._enableButton.PerformClick()))
    End Sub

    <Fact>
    Public Sub RunHandsTheCommandToTheShell()
        Dim marker As String = Path.Combine(scratch, "ran")
        ' A shell script with Unix line ends writes the marker file when run. chmod makes the
        ' script executable so that it can be started directly.
        Dim script As String = PutFile(scratch, "run.sh", "#!/bin/sh" & vbLf & "echo ran > '" & marker & "'" & vbLf)
        Process.Start("chmod", "+x " & script).WaitForExit()
        PutValue(Registry.CurrentUser, RunKey, "MWRun", script)
        Open()
        SelectRow("MWRun")
        form._runButton.PerformClick()
        ' Running does not wait for the command, so the marker is polled every 200 ms for up to 10
        ' seconds.
        Assert.True(WaitFor(Function() IO.File.Exists(marker), 10))
    End Sub

    <Fact>
    Public Sub AddShowsTheNewValueInTheListAfterOK()
        PutValue(Registry.CurrentUser, RunKey, "MWRun", "/usr/bin/true")
        ' Tracked so the value that the add dialog writes is removed afterwards.
        Track(Registry.CurrentUser, RunKey, "MWAdded")
        Open()
        SelectRow("MWRun")
        ' The add dialog's fields are filled and OK is pressed inside its modal loop. The main
        ' window then shows the new row.
        Assert.True(WhenShown(Function(open) TypeOf open Is FrmAdd, Sub(dialog)
                                                                        CType(dialog, FrmAdd).TxtName.Text = "MWAdded"
                                                                        CType(dialog, FrmAdd).TxtCommand.Text = "/usr/bin/true -a"
                                                                        CType(dialog, FrmAdd).BtnOK.PerformClick()
                                                                    End Sub, Sub() form._addButton.PerformClick()))
        Assert.Equal("/usr/bin/true -a", Registry.CurrentUser.OpenSubKey(RunKey).GetValue("MWAdded"))
        Assert.Contains("MWAdded=/usr/bin/true -a", Rows())
    End Sub

    <Fact>
    Public Sub AddToAFolderWritesAShortcutThroughTheShellObject()
        ' The folder must exist before the shortcut is written. The add dialog is opened on its
        ' own here, not through the main window.
        MakeFolder(SelectionState.UserStartupFolder)
        Using dialog As New FrmAdd
            WhenShown(Function(open) open Is dialog, Sub()
                                                         dialog.TxtCommand.Text = "/usr/bin/true"
                                                         ' Index 4 is expected to pick the user startup
                                                         ' folder, where the assert looks for the shortcut.
                                                         dialog.cmbRegistry.SelectedIndex = 4
                                                         dialog.BtnOK.PerformClick()
                                                     End Sub, Sub() dialog.ShowDialog())
        End Using
        ' The shortcut is named after the command's file name, "true". Read as text, it holds a
        ' TargetPath line.
        Assert.Contains("TargetPath=/usr/bin/true", IO.File.ReadAllLines(Path.Combine(SelectionState.UserStartupFolder, "true.lnk")))
    End Sub

    <Fact>
    Public Sub BackUpWritesARegFileForTheSelectedValue()
        ' The command holds quotes and backslashes to check escaping. "C:\App\a.exe" /s becomes
        ' "\"C:\\App\\a.exe\" /s", with each backslash doubled and each inner quote escaped.
        PutValue(Registry.CurrentUser, RunKey, "MWRun", """C:\App\a.exe"" /s")
        Dim backup As String = Path.Combine(Sources.BackupDir, "MWRun.reg")
        MakeFolder(Sources.BackupDir)
        ' Registered after MakeFolder's own step, so the file goes before any folder that was made
        ' for it.
        restores.Add(Sub() IO.File.Delete(backup))
        Open()
        SelectRow("MWRun")
        Assert.True(Answer("OK", Sub() form.backupMenuItem.PerformClick()))
        ' The file has a header, a blank line, the key in brackets with the full hive name, and
        ' the value line.
        Assert.Equal({"Windows Registry Editor Version 5.00", "", "[HKEY_CURRENT_USER\" & RunKey & "]", """MWRun""=""\""C:\\App\\a.exe\"" /s"""}, IO.File.ReadAllLines(backup))
    End Sub

    <Fact>
    Public Sub ExportReportSavesTheListedEntries()
        PutValue(Registry.CurrentUser, RunKey, "MWRun", "/usr/bin/true")
        Dim report As String = Path.Combine(scratch, "report.txt")
        Open()
        form._registryUserMenuItem.PerformClick()
        ' The file name is set before showing, so the dialog starts with it and its Save button
        ' writes there.
        form._saveFileDialog.FileName = report
        Assert.True(WhenShown(Function(open) open.GetType().Name = "DialogForm", Sub(dialog) Press(dialog, "Save"), Sub() form._exportMenuItem.PerformClick(), settle:=10))
        Dim lines As String() = IO.File.ReadAllLines(report)
        ' The report has the item on a tab-indented line and each column as name and value on a
        ' line with two tabs. The third line from the end is a comma and the listed count.
        Assert.Contains(vbTab & "Item: MWRun.", lines)
        Assert.Contains(vbTab & vbTab & form._targetColumn.Text & ": /usr/bin/true.", lines)
        Assert.Equal("," & form._startupList.Items.Count, lines(lines.Length - 3))
    End Sub

    ''' <summary>
    ''' Mono opens no folder or address with the shell: where the code reports that, its message
    ''' box shows that the call was reached; the properties, tools and links end quietly.
    ''' </summary>
    <Fact>
    Public Sub FolderSearchPropertiesToolsAndLinksReachTheShell()
        ' The command is an existing file in scratch, so the folder and search actions have a real
        ' target.
        PutValue(Registry.CurrentUser, RunKey, "MWRun", PutFile(scratch, "tool"))
        Open()
        SelectRow("MWRun")
        Assert.True(Answer("OK", Sub() form._openLocationMenuItem.PerformClick()))
        Assert.True(Answer("OK", Sub() form.searchButton.PerformClick()))
        Assert.True(Answer("OK", Sub() form._tasksMenuItem.PerformClick()))
        ' The services action asks a question, so it is answered No. The three actions before it
        ' show an OK box.
        Assert.True(Answer("No", Sub() form._servicesMenuItem.PerformClick()))
        For Each quiet As Action In {Sub() form.propertiesMenuItem.PerformClick(), Sub() form.propertiesButton.PerformClick(), Sub() form.adButton.PerformClick(),
                                     Sub() form.supportMenuItem.PerformClick(), Sub() form.updateMenuItem.PerformClick()}
            ' False means no box appeared, because no modal loop ran during the click.
            Assert.False(Answer("OK", quiet))
        Next
    End Sub

#End Region

#Region "Options, scan and notice"

    <Fact>
    Public Sub MalwareColumnMarksTheFileWhoseHashIsListedAndOnlyThat()
        ' The two files have different content, so only the first one's hash matches.
        Dim listed As String = PutFile(scratch, "listed", "bad")
        PutValue(Registry.CurrentUser, RunKey, "MWListed", listed)
        PutValue(Registry.CurrentUser, RunKey, "MWClean", PutFile(scratch, "clean", "good"))
        ' Scanning is switched on in the options. The constructor tracked this value, so it is put
        ' back.
        PutValue(Registry.CurrentUser, OptionsKey, SettingNames.SettingScan, 1)
        ' Without the database file scanning turns off and its column stays hidden.
        Open()
        Assert.False(form.IsScanEnabled)
        Assert.Equal(0, form._trustedColumn.Width)
        ' Closed so that the next Open makes a window whose Load finds the database.
        form.Close()
        ' The database holds the hash in the form the scan writes it, with the stand-in's format.
        Dim hash As String = String.Concat(MD5.Create().ComputeHash(IO.File.ReadAllBytes(listed)).Select(Function(part) part.ToString(StringLookup.GetString(-684260596)))).ToUpper()
        Dim database As String = Application.StartupPath & StringLookup.GetString(-684260357)
        ' The hash sits between two other entries separated by semicolons, so the whole field must
        ' match.
        IO.File.WriteAllText(database, "0A;" & hash & ";0B")
        restores.Add(Sub() IO.File.Delete(database))
        Open()
        ' With scanning on, the column is 70 wide. The listed row gets the marking text in the
        ' seventh column and a MistyRose background, while the other row gets different text.
        Assert.Equal(70, form._trustedColumn.Width)
        Assert.Equal((StringLookup.GetString(-684248943), Color.MistyRose), (Row("MWListed").SubItems(6).Text, Row("MWListed").BackColor))
        Assert.Equal(StringLookup.GetString(-684248713), Row("MWClean").SubItems(6).Text)
        SelectRow("MWListed")
        Assert.Equal(StringLookup.GetText(-684248936), form._trustedLabel.Text)
        ' A listed entry is enabled again only after a Yes.
        Track(Registry.CurrentUser, DisabledKey, "MWListed")
        ' The listed entry is still enabled here, so this first click disables it with no question
        ' asked.
        form._enableMenuItem.PerformClick()
        SelectRow("MWListed")
        ' Enabling it again asks first. No leaves the value in the disabled key.
        Assert.True(Answer("No", Sub() form._enableMenuItem.PerformClick()))
        Assert.NotNull(Registry.CurrentUser.OpenSubKey(DisabledKey).GetValue("MWListed"))
    End Sub

    <Fact>
    Public Sub OptionsOKSavesStartsAndStopsTheGuardAndReloadsTheList()
        ' Every option the settings dialog may write on OK is tracked, so everything it saves is
        ' put back.
        Track(Registry.CurrentUser, OptionsKey, SettingNames.SettingSearch, SettingNames.SettingDelayBefore, SettingNames.SettingDelayBetween, "Priority0", "Priority1", "Priority2", "Priority3")
        Track(Registry.CurrentUser, GuardKey, SettingNames.SettingGuardItems, SettingNames.SettingGuardStart, SettingNames.SettingGuardAlert, SettingNames.SettingGuardLogging)
        Track(Registry.LocalMachine, SettingNames.SettingGuardRunSubKey, SettingNames.SettingGuardName)
        ' The guard keeps its baseline in its data folder.
        Keep(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".StartupGuard"))
        Open()
        ' Finally kills any guard process still running, even when an assert fails.
        Try
            Assert.True(WhenShown(Function(open) TypeOf open Is FrmSettings, Sub(dialog)
                                                                                 Dim options = CType(dialog, FrmSettings)
                                                                                 ' Malware off, search index 0, guard on with alerts,
                                                                                 ' then OK.
                                                                                 options.ChkMalware.Checked = False
                                                                                 options.CboSearchEngine.SelectedIndex = 0
                                                                                 options.ChkEnableGuard.Checked = True
                                                                                 options.ChkGuardAlert.Checked = True
                                                                                 options.BtnOK.PerformClick()
                                                                             End Sub, Sub() form.settingsButton.PerformClick()))
            ' Index 0 is saved as SettingNames.SettingBing, both in the window's property and in
            ' the registry.
            Assert.Equal(SettingNames.SettingBing, form.SearchEngine)
            Assert.Equal(SettingNames.SettingBing, Registry.CurrentUser.OpenSubKey(OptionsKey).GetValue(SettingNames.SettingSearch))
            Assert.Equal(1, Registry.CurrentUser.OpenSubKey(GuardKey).GetValue(SettingNames.SettingGuardAlert))
            ' Turning the guard on adds a machine run value pointing to the guard file next to the
            ' program, and it shows as a row.
            Assert.Contains("StartupGuard=" & Application.StartupPath & SettingNames.GuardFile, Rows())
            ' The guard answers a second start once it listens on its single-instance pipe.
            Assert.True(WaitFor(Function() Guards().Any() AndAlso Directory.GetFiles(Path.GetTempPath(), "CoreFxPipe_*").Any(), 20))
            ' The test expects the about item to open the settings dialog as well.
            Assert.True(WhenShown(Function(open) TypeOf open Is FrmSettings, Sub(dialog)
                                                                                 CType(dialog, FrmSettings).ChkEnableGuard.Checked = False
                                                                                 CType(dialog, FrmSettings).BtnOK.PerformClick()
                                                                             End Sub, Sub() form.aboutMenuItem.PerformClick()))
            ' Turning the guard off writes 0, removes its run row, and the guard process ends
            ' within 15 seconds.
            Assert.Equal(0, Registry.CurrentUser.OpenSubKey(GuardKey).GetValue(SettingNames.SettingGuardItems))
            Assert.DoesNotContain("StartupGuard=" & Application.StartupPath & SettingNames.GuardFile, Rows())
            Assert.True(WaitFor(Function() Not Guards().Any(), 15))
        Finally
            Guards().ForEach(Sub(guard) guard.Kill())
        End Try
    End Sub

    <Fact>
    Public Sub OptionsShowTheSavedOptionsAndReorderTheDelayedGroups()
        ' Saved options that the dialog should show: search SettingAsk, a 300 delay, four named
        ' groups, and the guard turned on with its machine run value.
        PutValue(Registry.CurrentUser, OptionsKey, SettingNames.SettingSearch, SettingNames.SettingAsk)
        PutValue(Registry.CurrentUser, OptionsKey, SettingNames.SettingDelayBefore, 300)
        For x As Integer = 0 To 3
            PutValue(Registry.CurrentUser, OptionsKey, SettingNames.SettingPriority & x, "Group " & x)
        Next
        PutValue(Registry.CurrentUser, GuardKey, SettingNames.SettingGuardItems, 1)
        PutValue(Registry.LocalMachine, SettingNames.SettingGuardRunSubKey, SettingNames.SettingGuardName, Application.StartupPath & SettingNames.GuardFile)
        Using options As New FrmSettings
            ' The second group is moved up, then Cancel closes the dialog. The dialog object stays
            ' readable inside the Using.
            WhenShown(Function(open) open Is options, Sub()
                                                          options.LstDelayed.SelectedIndex = 1
                                                          options.BtnUp.PerformClick()
                                                          options.BtnCancel.PerformClick()
                                                      End Sub, Sub() options.ShowDialog())
            ' SettingAsk shows as index 1.
            Assert.Equal(1, options.CboSearchEngine.SelectedIndex)
            Assert.Equal(300D, options.NumDelayBefore.Value)
            Assert.True(options.ChkEnableGuard.Checked)
            Assert.True(options.ChkGuardAlert.Enabled)
            ' The moved group is now first, so the up button is disabled.
            Assert.Equal({"Group 1", "Group 0", "Group 2", "Group 3"}, options.LstDelayed.Items.Cast(Of String)())
            Assert.False(options.BtnUp.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' The running guards, found by their command line.
    ''' </summary>
    Private Shared Function Guards() As List(Of Process)
        ' Processes are filtered by reading /proc/<id>/cmdline, which is Linux-only. A process
        ' that exits meanwhile throws IOException and counts as no guard.
        Return Process.GetProcessesByName(SettingNames.SettingGuardProcess).Where(Function(running)
                                                                                    Try
                                                                                        Return IO.File.ReadAllText("/proc/" & running.Id & "/cmdline").Contains("StartupGuard.exe")
                                                                                    Catch ex As IOException
                                                                                        Return False
                                                                                    End Try
                                                                                End Function).ToList()
    End Function

    ''' <summary>
    ''' Polls every 200 ms until the deadline. It checks once more at the end, so a condition that
    ''' turns true at the last moment still counts.
    ''' </summary>
    Private Shared Function WaitFor(condition As Func(Of Boolean), seconds As Integer) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not condition() AndAlso DateTime.Now < deadline
            Threading.Thread.Sleep(200)
        End While
        Return condition()
    End Function

    <Fact>
    Public Sub NoticeShowsOnClosingUntilItsHideBoxIsChecked()
        ' The hide value is tracked, then set to 0 so the notice starts with its box unchecked.
        Track(Registry.CurrentUser, "Software\Startup-Master", "Hide Upgrade Notice")
        Registry.CurrentUser.OpenSubKey("Software\Startup-Master", True).SetValue("Hide Upgrade Notice", 0)
        Open()
        Dim notice As Func(Of Form, Boolean) = Function(open) TypeOf open Is FrmUpgrade
        Assert.True(WhenShown(notice, Sub(dialog)
                                          Dim upgrade = CType(dialog, FrmUpgrade)
                                          Assert.False(upgrade.ChkHideDlg.Checked)
                                          ' Upgrade is pressed first, and then the hide box is
                                          ' checked and Not Now closes the notice.
                                          upgrade.BtnUpgrade.PerformClick()
                                          upgrade.ChkHideDlg.Checked = True
                                          upgrade.BtnNotNow.PerformClick()
                                      End Sub, Sub() form.upgradeMenuItem.PerformClick()))
        ' A new notice, as at the next start, reads the choice back.
        MainForms.Forms.FrmUpgrade = Nothing
        Assert.True(WhenShown(notice, Sub(dialog)
                                          Assert.True(CType(dialog, FrmUpgrade).ChkHideDlg.Checked)
                                          CType(dialog, FrmUpgrade).BtnNotNow.PerformClick()
                                      End Sub, Sub() form.upgradeMenuItem.PerformClick()))
        ' With this value 0, closing the window shows the notice. Pressing Not Now lets the close
        ' finish, and the window is disposed.
        Registry.CurrentUser.OpenSubKey(NoticeKey, True).SetValue(StringLookup.GetString(-684248072), 0)
        Assert.True(WhenShown(notice, Sub(dialog) CType(dialog, FrmUpgrade).BtnNotNow.PerformClick(), Sub() form.Close()))
        Assert.True(form.IsDisposed)
    End Sub

#End Region

End Class
