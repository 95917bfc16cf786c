Imports System.IO
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The dialogs the main window opens, driven while they show as the main window shows them.
''' </summary>
Public Class DialogTests

    ''' <summary>
    ''' The run key and the delayed folder that the main window's views read.
    ''' </summary>
    Private ReadOnly RunKey As String = StringLookup.GetString(-684252074)

    ''' <summary>
    ''' Shows the dialog modally and runs the steps once it is on screen.
    ''' </summary>
    Private Shared Function ShowAndDo(ByVal dialog As Form, ByVal steps As Action) As DialogResult
        AddHandler dialog.Shown, Sub() steps()
        Return dialog.ShowDialog()
    End Function

    <Fact>
    Public Sub AddWritesTheEntryUnderTheRunKeyTheViewsRead()
        Registry.CurrentUser.CreateSubKey(RunKey).DeleteValue("TestAdded", False)
        Using dialog As New FrmAdd
            Dim result As DialogResult = ShowAndDo(dialog, Sub()
                                                              dialog.TxtName.Text = "TestAdded"
                                                              dialog.TxtCommand.Text = "/usr/bin/true -x"
                                                              dialog.BtnOK.PerformClick()
                                                          End Sub)
            Assert.Equal(DialogResult.OK, result)
        End Using
        Assert.Equal("/usr/bin/true -x", Registry.CurrentUser.OpenSubKey(RunKey).GetValue("TestAdded"))
        Registry.CurrentUser.CreateSubKey(RunKey).DeleteValue("TestAdded")
    End Sub

    <Fact>
    Public Sub AddToAFolderWritesAShortcutThroughTheShellObject()
        Dim shortcut As String = Path.Combine(SelectionState.UserStartupFolder, "true.lnk")
        File.Delete(shortcut)
        Using dialog As New FrmAdd
            ShowAndDo(dialog, Sub()
                                  dialog.TxtCommand.Text = "/usr/bin/true"
                                  dialog.cmbRegistry.SelectedIndex = 4
                                  dialog.BtnOK.PerformClick()
                              End Sub)
        End Using
        Assert.Contains("TargetPath=/usr/bin/true", File.ReadAllLines(shortcut))
    End Sub

    <Fact>
    Public Sub NoticeHideChoiceIsSavedAndReadBack()
        Using notice As New FrmUpgrade
            ShowAndDo(notice, Sub()
                                  notice.ChkHideDlg.Checked = True
                                  notice.BtnNotNow.PerformClick()
                              End Sub)
        End Using
        Using notice As New FrmUpgrade
            ShowAndDo(notice, Sub() notice.BtnNotNow.PerformClick())
            Assert.True(notice.ChkHideDlg.Checked)
        End Using
        Registry.CurrentUser.CreateSubKey("Software\Startup-Master").SetValue("Hide Upgrade Notice", 0)
    End Sub

    <Fact>
    Public Sub OptionsShowTheSavedOptionsAndReorderTheDelayedGroups()
        My.Computer.Registry.SetValue(SettingNames.Setting, SettingNames.SettingSearch, SettingNames.SettingAsk)
        My.Computer.Registry.SetValue(SettingNames.Setting, SettingNames.SettingDelayBefore, 300)
        For x As Integer = 0 To 3
            My.Computer.Registry.SetValue(SettingNames.Setting, SettingNames.SettingPriority & x, "Group " & x)
        Next
        My.Computer.Registry.SetValue(SettingNames.SettingGuardLocation, SettingNames.SettingGuardItems, 1)
        My.Computer.Registry.SetValue(SettingNames.SettingGuardRunKey, SettingNames.SettingGuardPath, Application.StartupPath & SettingNames.GuardFile)
        Using options As New FrmSettings
            ShowAndDo(options, Sub()
                                   options.LstDelayed.SelectedIndex = 1
                                   options.BtnUp.PerformClick()
                                   options.BtnCancel.PerformClick()
                               End Sub)
            Assert.Equal(1, options.CboSearchEngine.SelectedIndex)
            Assert.Equal(300D, options.NumDelayBefore.Value)
            Assert.True(options.ChkEnableGuard.Checked)
            Assert.True(options.ChkGuardAlert.Enabled)
            Assert.Equal({"Group 1", "Group 0", "Group 2", "Group 3"}, options.LstDelayed.Items.Cast(Of String)())
            Assert.False(options.BtnUp.Enabled)
        End Using
        Using settings As RegistryKey = Registry.CurrentUser.CreateSubKey(SettingNames.Setting.Substring(18))
            For Each name As String In {SettingNames.SettingSearch, SettingNames.SettingDelayBefore, "Priority0", "Priority1", "Priority2", "Priority3"}
                settings.DeleteValue(name)
            Next
        End Using
        Registry.CurrentUser.CreateSubKey(SettingNames.SettingGuardLocation.Substring(18)).DeleteValue(SettingNames.SettingGuardItems)
        Registry.LocalMachine.OpenSubKey(SettingNames.SettingGuardCommand, True).DeleteValue(SettingNames.SettingGuardPath)
    End Sub

End Class
