''' <summary>
''' Shows one detected startup entry and lets the user either undo it or allow it, then closes. The
''' caller sets EntryKind and EntryData before the user clicks: kind 0 means a registry value, any
''' other kind means a file. EntryData holds '?'-separated fields that both buttons split and read
''' by position. Both buttons update the shared AppState lists, and OK also writes to its History
''' log.
''' </summary>
Public Class FrmNotify

    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    Friend EntryKind As Byte
    Friend EntryData As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmNotify_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        If AppState.EnableSounds Then My.Computer.Audio.Play(Resources2.MessageSound, AudioPlayMode.Background)
    End Sub

    Private Sub BtnUndo_Click(sender As System.Object, e As System.EventArgs) Handles BtnUndo.Click
        Dim s As String() = Me.EntryData.Split("?"c)
        If EntryKind = 0 Then
            ' The hive is matched without regard to case: CURRENTUSER, then LOCALMACHINE, and any
            ' other text falls through to the Users hive. Field 5 is the subkey path and field 0
            ' is the value name.
            If s(4).ToUpper = "CURRENTUSER" Then
                Try
                    Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(s(5), True)
                    ' Passing False means a missing value raises no error. A subkey that can't be
                    ' opened leaves key as Nothing, and the exception this causes is swallowed.
                    key.DeleteValue(s(0), False)
                    key.Close()
                Catch ex As Exception
                End Try
            ElseIf s(4).ToUpper = "LOCALMACHINE" Then
                Try
                    Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(s(5), True)
                    key.DeleteValue(s(0), False)
                    key.Close()
                Catch ex As Exception
                End Try
            Else
                Try
                    Dim key As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.Users.OpenSubKey(s(5), True)
                    key.DeleteValue(s(0), False)
                    key.Close()
                Catch ex As Exception
                End Try
            End If
            ' The entry leaves the detected list even when the deletion failed.
            AppState.DetectedValues.Remove(Me.EntryData)
        Else
            Try
                IO.File.Delete(s(1))
            Catch ex As Exception
            End Try
            AppState.DetectedStartupFiles.Remove(Me.EntryData)
        End If
        Me.Close()
    End Sub

    Private Sub BtnOK_Click(sender As System.Object, e As System.EventArgs) Handles BtnOK.Click
        ' The entry is recorded as allowed only when the caption is exactly this text. Any other
        ' caption just closes the form.
        If Me.Text = "New registry value detected" Then
            If EntryKind = 0 Then
                AppState.AllowedValues.Add(Me.EntryData)
                AppState.DetectedValues.Remove(Me.EntryData)
            Else
                AppState.AllowedStartupFiles.Add(Me.EntryData)
                AppState.DetectedStartupFiles.Remove(Me.EntryData)
            End If
            Dim s As String() = Me.EntryData.Split("?"c)
            AppState.History.AppendLine("---------------------------------" & vbNewLine & "New registry or file entry allowed" & vbNewLine & s(0).Trim & " : " & s(1).Trim & vbNewLine & "on " & DateTime.Now.ToString & vbNewLine & "---------------------------------")
        End If
        Me.Close()
    End Sub

    Private Sub TmrFade_Tick(sender As System.Object, e As System.EventArgs) Handles TmrFade.Tick
        'Fade into screen
        If Opacity < 1 Then
            ' Starting from 0, five ticks of 0.2 reach full opacity, and the tick after that stops
            ' the timer.
            Opacity += 0.2
        Else
            TmrFade.Enabled = False
        End If
    End Sub

End Class
