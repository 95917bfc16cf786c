Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The guard's jobs, through FrmMain and FrmNotify as the program joins them. Each test gets its
''' own watched folders, baseline files and log, a value of its own at the HKEY_CURRENT_USER root
''' (a key that the guard scans) and the saved options it needs; it puts the options back after.
''' The records that the scans build join their fields with hidden separators that hold no "?",
''' while the tick splits them on "?"; so the test data carries the "?" itself.
''' </summary>
Public Class GuardTests
    Implements IDisposable

    Private Shared ReadOnly OptionNames As String() = {"Guard Items", "Guard Start", "Guard Logging", "Guard Alert"}
    Private ReadOnly optionsKey As RegistryKey = Registry.CurrentUser.CreateSubKey(AppState.OptionsKey.Substring(AppState.OptionsKey.IndexOf("\") + 1))
    Private ReadOnly savedOptions As Object() = OptionNames.Select(Function(name) optionsKey.GetValue(name)).ToArray()
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "guard-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly valueName As String = "GuardTest" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private form As FrmMain

    Public Sub New()
        AppState.AppDataFolder = Directory.CreateDirectory(Path.Combine(folder, "appdata")).FullName
        AppState.LocalAppDataFolder = Directory.CreateDirectory(Path.Combine(folder, "localappdata")).FullName
        AppState.RegistryBaselineFile = Path.Combine(folder, "registry.xml")
        AppState.FolderBaselineFile = Path.Combine(folder, "folders.xml")
        AppState.LogFile = Path.Combine(folder, "activity.txt")
        For Each list In {AppState.AllowedValues, AppState.ScannedValues, AppState.DetectedValues, AppState.RemovedValues, AppState.AllowedStartupFiles, AppState.ScannedStartupFiles, AppState.DetectedStartupFiles, AppState.RemovedStartupFiles}
            list.Clear()
        Next
        AppState.History.Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each notice In Notices()
            notice.Dispose()
        Next
        form?.Dispose()
        Registry.CurrentUser.DeleteValue(valueName, False)
        For i = 0 To OptionNames.Length - 1
            If savedOptions(i) Is Nothing Then optionsKey.DeleteValue(OptionNames(i), False) Else optionsKey.SetValue(OptionNames(i), savedOptions(i))
        Next
        optionsKey.Close()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>
    ''' Saves the options as StartupMaster's settings do and starts the form, whose Load reads them.
    ''' The one-second timer is stopped: the tests raise its ticks themselves.
    ''' </summary>
    Private Sub Start(guard As Integer, removal As Integer, Optional log As Integer = 0, Optional alert As Integer = 0)
        Dim values = {guard, removal, log, alert}
        For i = 0 To OptionNames.Length - 1
            optionsKey.SetValue(OptionNames(i), values(i), RegistryValueKind.DWord)
        Next
        form = New FrmMain
        form.Show()
        form.TmrMonitor.Stop()
    End Sub

    Private Sub Tick()
        GetType(System.Windows.Forms.Timer).GetMethod("OnTick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.TmrMonitor, {EventArgs.Empty})
    End Sub

    Private Function Drop(name As String) As String
        Dim fileName = Path.Combine(AppState.AppDataFolder, name)
        File.WriteAllText(fileName, "")
        Return fileName
    End Function

    Private Shared Function Notices() As List(Of FrmNotify)
        Return Application.OpenForms.OfType(Of FrmNotify)().ToList()
    End Function

    Private Shared Function Pixel(icon As Icon) As Color
        Return icon.ToBitmap().GetPixel(8, 8)
    End Function

    <Fact>
    Public Sub StartFollowsSavedOptionsAndSavesFirstBaseline()
        Drop("present.desktop")
        Start(guard:=1, removal:=0, log:=1)
        Assert.Equal(Pixel(Resources2.aj()), Pixel(form.NIcon.Icon))
        Assert.True(form.ItmEnableGuard.Checked AndAlso form.ItmEnableLog.Checked AndAlso form.ItmOpenLog.Enabled)
        Assert.False(form.ItmPlayAlert.Checked)
        Assert.Contains(AppState.AllowedStartupFiles, Function(entry) entry.StartsWith("present.desktop"))
        Assert.Contains("present.desktop", File.ReadAllText(AppState.FolderBaselineFile))
        Assert.True(File.Exists(AppState.RegistryBaselineFile))
    End Sub

    <Fact>
    Public Sub WatchRaisesNoticesForNewValueAndNewFile()
        Start(guard:=1, removal:=0, alert:=1)
        Registry.CurrentUser.SetValue(valueName, "a?b?c?d")
        Drop("x?y")
        Tick()
        ' Lets the windows' Shown handlers play the alert.
        Application.DoEvents()
        Dim value = Notices().Single(Function(notice) notice.EntryKind = 0)
        Assert.StartsWith(valueName, value.LblName.Text)
        Assert.Contains(value.EntryData, AppState.DetectedValues)
        Dim file = Notices().Single(Function(notice) notice.EntryKind = 1)
        Assert.Equal("x", file.LblName.Text)
        Assert.Contains(file.EntryData, AppState.DetectedStartupFiles)
    End Sub

    <Fact>
    Public Sub NewValueWithGuardOffJoinsBaselineAndStaysQuietOnceGuardIsOn()
        Start(guard:=0, removal:=0)
        Registry.CurrentUser.SetValue(valueName, "/usr/bin/true")
        Tick()
        Assert.Empty(Notices())
        Assert.Contains(AppState.AllowedValues, Function(entry) entry.StartsWith(valueName))
        ' As Enable Guard does.
        AppState.EnableGuard = True
        Tick()
        Assert.Empty(Notices())
    End Sub

    <Fact>
    Public Sub AlertedValueDoesNotRaiseAgain()
        Start(guard:=1, removal:=0)
        Registry.CurrentUser.SetValue(valueName, "a?b?c?d")
        Tick()
        Tick()
        Assert.Single(Notices())
    End Sub

    <Fact>
    Public Sub NoticeFadesIn()
        Start(guard:=1, removal:=0)
        Drop("x?y")
        Tick()
        Dim notice = Notices().Single()
        Assert.Equal(0.0, notice.Opacity)
        Dim deadline = DateTime.Now.AddSeconds(3)
        While notice.TmrFade.Enabled AndAlso DateTime.Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Assert.Equal(1.0, notice.Opacity, 3)
        Assert.False(notice.TmrFade.Enabled)
    End Sub

    <Fact>
    Public Sub AllowMovesEntryIntoBaseline()
        Start(guard:=1, removal:=0)
        Drop("x?y")
        Tick()
        Dim notice = Notices().Single()
        ' The tick gives the window a hidden caption; Allow records the entry only under this one.
        notice.Text = "New registry value detected"
        notice.BtnOK.PerformClick()
        Assert.True(notice.IsDisposed)
        Assert.Contains(notice.EntryData, AppState.AllowedStartupFiles)
        Assert.DoesNotContain(notice.EntryData, AppState.DetectedStartupFiles)
        Assert.Contains("New registry or file entry allowed", AppState.History.ToString())
        Tick()
        Assert.Empty(Notices())
    End Sub

    <Fact>
    Public Sub UndoForgetsEntryAndCloses()
        Start(guard:=1, removal:=0)
        Drop("x?y")
        Tick()
        Dim notice = Notices().Single()
        ' Undo deletes the file named by field 1, which the hidden separators leave short of the
        ' path here; what it always does is forget the entry and close.
        notice.BtnUndo.PerformClick()
        Assert.True(notice.IsDisposed)
        Assert.DoesNotContain(notice.EntryData, AppState.DetectedStartupFiles)
    End Sub

    <Fact>
    Public Sub RemovedFileRaisesRemovalNoticeAndLogLine()
        Dim gone = Drop("r?s")
        Start(guard:=1, removal:=1)
        AppState.History.Clear()
        File.Delete(gone)
        Tick()
        Assert.False(Notices().Single().BtnUndo.Visible)
        Assert.DoesNotContain(AppState.AllowedStartupFiles, Function(entry) entry.StartsWith("r?s"))
        ' The log line quotes field 1, which ends with the path up to the file name's "?".
        Assert.Contains(Path.Combine(AppState.AppDataFolder, "r"), AppState.History.ToString())
    End Sub

    <Fact>
    Public Sub RemovalGoesUnseenWhileRemovalWatchIsOff()
        Dim gone = Drop("r?s")
        Start(guard:=1, removal:=0)
        File.Delete(gone)
        Tick()
        Assert.Empty(Notices())
        Assert.Contains(AppState.AllowedStartupFiles, Function(entry) entry.StartsWith("r?s"))
    End Sub

    <Fact>
    Public Sub MenuTogglesFlipFlagCheckAndDependentsBeforeSaveFails()
        Start(guard:=0, removal:=0)
        ' Each handler saves under a hidden key name, which My.Computer.Registry refuses once the
        ' flag, the check mark and what depends on them have flipped.
        Assert.Throws(Of ArgumentException)(Sub() form.ItmEnableGuard.PerformClick())
        Assert.True(AppState.EnableGuard AndAlso form.ItmEnableGuard.Checked)
        Assert.Equal(Pixel(Resources2.aj()), Pixel(form.NIcon.Icon))
        Assert.Throws(Of ArgumentException)(Sub() form.ItmEnableLog.PerformClick())
        Assert.True(AppState.EnableLog AndAlso form.ItmEnableLog.Checked AndAlso form.ItmOpenLog.Enabled)
        Assert.Throws(Of ArgumentException)(Sub() form.ItmPlayAlert.PerformClick())
        Assert.True(AppState.EnableSounds AndAlso form.ItmPlayAlert.Checked)
        Assert.Throws(Of ArgumentException)(Sub() form.ItmEnableGuard.PerformClick())
        Assert.False(AppState.EnableGuard OrElse form.ItmEnableGuard.Checked)
        Assert.Equal(Pixel(Resources2.er()), Pixel(form.NIcon.Icon))
    End Sub

    <Fact>
    Public Sub OpenLogWritesHistoryToLog()
        Start(guard:=0, removal:=0, log:=1)
        AppState.History.AppendLine("guard test line")
        ' Opening may end in an error box, which this timer closes.
        Using closer As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler closer.Tick, Sub()
                                        For Each box In Application.OpenForms.OfType(Of Form)().Where(Function(open) open IsNot form).ToList()
                                            box.Close()
                                        Next
                                    End Sub
            closer.Start()
            form.ItmOpenLog.PerformClick()
        End Using
        Assert.Contains("guard test line", File.ReadAllText(AppState.LogFile))
    End Sub

    <Fact>
    Public Sub ExitClosesFormAndDisposesTrayIcon()
        Start(guard:=0, removal:=0)
        Dim iconDisposed = False
        AddHandler form.NIcon.Disposed, Sub() iconDisposed = True
        form.ItmExit.PerformClick()
        Assert.True(form.IsDisposed)
        Assert.True(iconDisposed)
    End Sub

    <Fact>
    Public Sub CloseArgumentEndsRunningGuardAndShowsNothing()
        Dim guard = StartGuard("")
        Try
            ' A second start reaches the guard once it listens on its single-instance pipe.
            Dim deadline = DateTime.Now.AddSeconds(20)
            While Directory.GetFiles(Path.GetTempPath(), "CoreFxPipe_*").Length = 0 AndAlso DateTime.Now < deadline
                Threading.Thread.Sleep(100)
            End While
            Assert.False(guard.HasExited)
            Dim closer = StartGuard("/close")
            Assert.True(closer.WaitForExit(10000))
            Assert.Equal("", closer.StandardOutput.ReadToEnd() & closer.StandardError.ReadToEnd())
            Assert.True(guard.WaitForExit(10000))
        Finally
            If Not guard.HasExited Then guard.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Starts the real program from the tests' folder. A home of its own gives it a fresh registry
    ''' and profile, so it runs with the guard off and nothing new to raise.
    ''' </summary>
    Private Function StartGuard(arguments As String) As Process
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "StartupGuard.exe") & """ " & arguments) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        info.EnvironmentVariables("HOME") = folder
        Return Process.Start(info)
    End Function

End Class
