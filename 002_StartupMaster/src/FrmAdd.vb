Imports System.IO
Imports Microsoft.Win32

''' <summary>
''' Adds a startup entry to one of the places the main window's views read: a run key or a
''' startup folder. OK answers DialogResult.OK, which makes the main window reload.
''' </summary>
Public Class FrmAdd

    Private Sub FrmAdd_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If cmbRegistry.SelectedIndex < 0 Then cmbRegistry.SelectedIndex = 0
    End Sub

    Private Sub BtnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnOK.Click
        Try
            Select Case cmbRegistry.SelectedIndex
                Case 0, 1
                    Using key As RegistryKey = If(cmbRegistry.SelectedIndex = 0, Registry.CurrentUser, Registry.LocalMachine).CreateSubKey(RunKey1)
                        key.SetValue(TxtName.Text, TxtCommand.Text, RegistryValueKind.String)
                    End Using
                Case Else
                    ' A folder entry is a shortcut to the command.
                    Dim folder As String = {Environment.GetFolderPath(Environment.SpecialFolder.Startup), Environment.GetFolderPath(Environment.SpecialFolder.CommonStartup), SelectionState.UserStartupFolder, SelectionState.CommonStartupFolder}(cmbRegistry.SelectedIndex - 2)
                    Directory.CreateDirectory(folder)
                    Set_Shortcut(folder, TxtCommand.Text, String.Empty)
            End Select
            DialogResult = DialogResult.OK
        Catch ex As Exception
            MessageBox.Show(ex.Message, My.Application.Info.Description, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates in the folder a shortcut, named after the target, that starts the target with the
    ''' arguments.
    ''' </summary>
    Public Shared Sub Set_Shortcut(ByVal folder As String, ByVal target As String, ByVal arguments As String)
        Dim shell As IWshRuntimeLibrary.WshShell = CType(CreateObject("WScript.Shell"), IWshRuntimeLibrary.WshShell)
        Dim shortcut As IWshRuntimeLibrary.IWshShortcut = CType(shell.CreateShortcut(Path.Combine(folder, Path.GetFileNameWithoutExtension(target) & ".lnk")), IWshRuntimeLibrary.IWshShortcut)
        shortcut.TargetPath = target
        shortcut.Arguments = arguments
        shortcut.Save()
    End Sub

End Class
