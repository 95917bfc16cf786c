Imports System.IO
Imports Microsoft.Win32
Imports MainForms = StartupMaster.My.MyProject

''' <summary>
''' The main window's jobs, through the window as the program makes it (My.Forms.FrmMain), its
''' menu items and buttons clicked. Every registry value a test sets or the window writes is put
''' back, and keys that did not exist before are removed again.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' The first run key and the first key of disabled values that the current-user views read.
    ''' </summary>
    Private Shared ReadOnly RunKey As String = StringLookup.GetString(-684252074)
    Private Shared ReadOnly OptionsKey As String = StringLookup.GetString(-684247682).Substring(18)
    Private ReadOnly restores As New List(Of Action)
    Private form As FrmMain

    Public Sub New()
        ' Closing the window opens the notice unless this value is 1.
        Track(Registry.CurrentUser, StringLookup.GetString(-684248133).Substring(18), StringLookup.GetString(-684248072))
        Registry.CurrentUser.OpenSubKey(StringLookup.GetString(-684248133).Substring(18), True).SetValue(StringLookup.GetString(-684248072), 1)
        Track(Registry.CurrentUser, OptionsKey, StringLookup.GetString(-684248034))
        Track(Registry.CurrentUser, RunKey)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If form IsNot Nothing AndAlso Not form.IsDisposed Then form.Close()
        restores.Reverse()
        restores.ForEach(Sub(restore) restore())
    End Sub

    ''' <summary>
    ''' Notes the values' present state, and whether the key exists, to put them back after.
    ''' </summary>
    Private Sub Track(hive As RegistryKey, path As String, ParamArray names As String())
        Dim existed As Boolean = hive.OpenSubKey(path) IsNot Nothing
        Dim key As RegistryKey = hive.CreateSubKey(path)
        If Not existed Then restores.Add(Sub() hive.DeleteSubKeyTree(path, False))
        For Each name As String In names
            Dim old As Object = key.GetValue(name)
            restores.Add(Sub() If old Is Nothing Then key.DeleteValue(name, False) Else key.SetValue(name, old))
        Next
    End Sub

    Private Sub PutValue(hive As RegistryKey, path As String, name As String, value As Object)
        Track(hive, path, name)
        hive.OpenSubKey(path, True).SetValue(name, value)
    End Sub

    ''' <summary>
    ''' Makes and shows the main window as the program's start does; its Load runs.
    ''' </summary>
    Private Function Open() As FrmMain
        form = MainForms.Forms.FrmMain
        form.Show()
        Return form
    End Function

    Private Function Rows() As String()
        Return form.FileList.Items.Cast(Of ListViewItem).Select(Function(row) row.Text & "=" & row.SubItems(1).Text).ToArray()
    End Function

    <Fact>
    Public Sub WindowOpensWithTheRunKeyListedAndSavesTheViewModeOnClosing()
        PutValue(Registry.CurrentUser, RunKey, "TestOne", "/usr/bin/true")
        PutValue(Registry.CurrentUser, RunKey, "TestTwo", "/bin/sh -c exit")
        Open()
        Assert.True(form.MenuItemTwelve.Checked)
        Assert.Contains("TestOne=/usr/bin/true", Rows())
        Assert.Contains("TestTwo=/bin/sh -c exit", Rows())
        form.Close()
        Assert.True(form.IsDisposed)
        Assert.Equal(2, Registry.CurrentUser.OpenSubKey(OptionsKey).GetValue(StringLookup.GetString(-684248034)))
    End Sub

End Class
