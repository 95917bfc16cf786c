' Upgrade notice dialog that keeps a per-user "Hide Upgrade Notice" registry DWORD in step with
' its checkbox. Load reads the flag into the box, and each toggle writes it back.
Imports Microsoft.Win32
Imports System.ComponentModel

Public Class FrmUpgrade


   Private Sub Form_Load(sender As Object, e As EventArgs) Handles Me.Load
      ' A missing value yields the default 0, and a missing key yields Nothing, which CInt turns
      ' into 0, so the box starts unchecked.
      If CInt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Startup-Master", "Hide Upgrade Notice", 0)) = 1 Then
         ChkHideDlg.Checked = True
      Else
         ChkHideDlg.Checked = False
      End If
   End Sub

   Private Sub PicCert_Click(sender As Object, e As EventArgs) Handles PicCert.Click
      ' A Win32Exception from Process.Start is swallowed, so a failed launch does nothing.
      Try
         Process.Start("http://www.vendor-home.example/")
      Catch Ex As Win32Exception

      End Try
   End Sub

   Private Sub BtnUpgrade_Click(sender As Object, e As EventArgs) Handles BtnUpgrade.Click
      Try
         Process.Start("http://www.vendor-home.example/")
      Catch Ex As Win32Exception

      End Try
   End Sub

   Private Sub ChkHideDlg_CheckedChanged(sender As Object, e As EventArgs) Handles ChkHideDlg.CheckedChanged
      If ChkHideDlg.Checked Then
         ' SetValue creates the key if it is absent.
         My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Startup-Master", "Hide Upgrade Notice", 1, RegistryValueKind.DWord)
      Else
         My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Startup-Master", "Hide Upgrade Notice", 0, RegistryValueKind.DWord)
      End If

   End Sub
End Class
