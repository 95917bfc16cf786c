' Helpers for the main form that keep the startup list's selection, toolbar, menus and details
' pane in step with the shared SelectionState, and that turn startup commands or shortcut files
' into file paths. RefreshSelection reads SelectionState.SelectedIndex and clears that state when
' the list turns out to be empty, so the next call goes straight to its fallback. Get_TruePath and
' ResolveShortcutTarget are standalone and return their input whenever they cannot resolve it. The
' two structures give shell data a fixed field layout for marshalling.
Imports System.IO
Imports System.Runtime.InteropServices

Imports ComponentFactory.Krypton.Toolkit

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Tries the remembered index first. An index of -1 or one beyond the list skips to the first
    ''' item. For example, SelectedIndex 5 with 3 items throws ArgumentOutOfRangeException, which is
    ''' swallowed, so item 0 is selected instead.
    ''' </summary>
    Private Sub RefreshSelection()
        If SelectionState.SelectedIndex <> -1 Then
            Try
                _startupList.Items(SelectionState.SelectedIndex).Selected = True
                _enableButton.Enabled = ButtonEnabled.True
                _deleteButton.Enabled = ButtonEnabled.True

                propertiesButton.Enabled = True
                _enableMenuItem.Enabled = True
                _deleteMenuItem.Enabled = True

                propertiesMenuItem.Enabled = True
                _editMenuItem.Enabled = True
                _deleteMenuItem.Enabled = True

                _detailsHeaderGroup.Visible = True

                ' A non-empty list adds a second looked-up string after the count, while an empty
                ' list shows only the prefix and the count.
                If _startupList.Items.Count <> 0 Then
                    _itemsCountLabel.Text = StringLookup.GetString(-684259719) & _startupList.Items.Count & StringLookup.GetString(-684260589)
                Else
                    _itemsCountLabel.Text = StringLookup.GetString(-684259719) & _startupList.Items.Count
                End If
                ' Returning here skips the fallback block and the duplicate count update below.
                Return
            Catch ex As ArgumentOutOfRangeException
            End Try
        End If

        ' Selecting item 0 throws only when the list has no items, which sends control to the
        ' reset branch.
        Try
            _startupList.Items(0).Selected = True
            _enableButton.Enabled = ButtonEnabled.True
            _deleteButton.Enabled = ButtonEnabled.True

            propertiesButton.Enabled = True
            _enableMenuItem.Enabled = True
            _deleteMenuItem.Enabled = True

            propertiesMenuItem.Enabled = True
            _editMenuItem.Enabled = True
            _deleteMenuItem.Enabled = True

            _detailsHeaderGroup.Visible = True
        Catch ex As ArgumentOutOfRangeException
            ' Empty list: buttons revert to their default text and icon, every action except the
            ' form's own stays disabled, and the details pane is blanked.
            _enableButton.Image = StringResources.Registry_24x24
            _enableButton.Text = StringLookup.GetString(-684247254)
            _enableButton.ToolTipBody = StringLookup.GetString(-684247237)
            _enableButton.Enabled = ButtonEnabled.False

            _deleteButton.Enabled = ButtonEnabled.False

            _delayButton.Text = StringLookup.GetString(-684251015)
            _delayButton.ToolTipBody = StringLookup.GetString(-684248684)
            _delayButton.Enabled = ButtonEnabled.False

            _runButton.Enabled = ButtonEnabled.False
            _addButton.Enabled = ButtonEnabled.False
            backupButton.Enabled = ButtonEnabled.False

            propertiesButton.Enabled = False
            openRegButton.Enabled = False

            _detailsHeaderGroup.Visible = False

            _detailsPictureBox.Image = Nothing
            _productLabel.Text = String.Empty
            _descriptionLabel.Text = String.Empty

            _companyLabel.Text = String.Empty

            _trustedLabel.Image = Nothing
            _trustedLabel.Text = String.Empty

            _enableMenuItem.Text = StringLookup.GetString(-684249200)
            _delayMenuItem.Text = StringLookup.GetString(-684249130)

            ' Disables menu entries 1 through Count-2, leaving the first and last enabled. With 5
            ' entries, indices 1, 2 and 3 are disabled.
            For i As Integer = 1 To _startupMenu.Items.Count - 2
                _startupMenu.Items(i).Enabled = False
            Next

            targetLabel.Text = String.Empty
            ' Resetting the index to -1 makes later calls bypass the remembered-index branch until
            ' something sets it again.
            SelectionState.SelectedIndex = -1
            SelectionState.RootKey = Nothing
            SelectionState.EntryName = String.Empty
            SelectionState.FolderPath = String.Empty
            SelectionState.EntryKind = String.Empty
            SelectionState.EntryCommand = String.Empty
            SelectionState.KeyPath = String.Empty
        End Try

        ' This update runs after both the fallback selection and the reset, so the label matches
        ' the current item count either way.
        If _startupList.Items.Count <> 0 Then
            _itemsCountLabel.Text = StringLookup.GetString(-684259719) & _startupList.Items.Count & StringLookup.GetString(-684260589)
        Else
            _itemsCountLabel.Text = StringLookup.GetString(-684259719) & _startupList.Items.Count
        End If
    End Sub

    ''' <summary>
    ''' Tries to find the true path of a startup file.
    ''' </summary>
    ''' <param name="TargetPath">The file path to the startup file or partial command to find.</param>
    ''' <returns>The full path to the file.</returns>
    Protected Friend Shared Function Get_TruePath(ByVal TargetPath As String) As String
        ' Tries three candidates in order: the input as given, the input with its extension cut at
        ' the first space, and the text before the first slash. The first candidate that exists as
        ' a file wins.
        Try
            If File.Exists(TargetPath) Then
                Return TargetPath
            Else
                ' Strips every occurrence of a looked-up substring before the later candidates are
                ' built.
                Dim filePath As String = TargetPath.Replace(StringLookup.GetString(-684252540), String.Empty)

                ' GetExtension on "C:\dir\app.exe -min" returns ".exe -min", and splitting on a
                ' space keeps ".exe". The path is rebuilt as "C:\dir\app.exe".
                Dim extension() As String = Path.GetExtension(filePath).Split(CChar(" "))
                Dim newPath As String = Path.Combine(Path.GetDirectoryName(filePath), Path.GetFileNameWithoutExtension(filePath) & extension(0))

                If File.Exists(newPath) Then
                    Return newPath
                Else
                    ' Keeps only the text before the first slash, trimmed, to drop switch-style
                    ' arguments.
                    Dim param() As String = filePath.Split(CChar("/"))

                    If File.Exists(param(0).Trim) Then
                        Return param(0).Trim()
                    Else
                        Return TargetPath
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception from the path helpers, for example invalid characters, falls back to
            ' the unchanged input.
            Return TargetPath
        End Try
    End Function

    ''' <summary>
    ''' Resolves the full path of a lnk shortcuts target.
    ''' </summary>
    ''' <param name="shortcutFilename">The shortcut to resolve.</param>
    Private Shared Function ResolveShortcutTarget(ByVal shortcutFilename As String) As String
        ' Creates the COM class named by a looked-up CLSID as a WshShell. CreateShortcut then
        ' loads the existing shortcut, and its TargetPath is returned. Any failure returns the
        ' shortcut path itself.
        Try
            Dim shellLink As Type = Type.GetTypeFromCLSID(New Guid(StringLookup.GetString(-684253156)))
            Dim WshLinkObject As IWshRuntimeLibrary.WshShell = CType(Activator.CreateInstance(shellLink), IWshRuntimeLibrary.WshShell)
            Dim LinkObject As IWshRuntimeLibrary.IWshShortcut = CType(WshLinkObject.CreateShortcut(shortcutFilename), IWshRuntimeLibrary.IWshShortcut)

            Return LinkObject.TargetPath
        Catch ex As Exception
            Return shortcutFilename
        End Try
    End Function

    ''' <summary>
    ''' Structure fields marshal in declaration order, so this sequence fixes the unmanaged layout.
    ''' Reordering or retyping fields changes what native code reads.
    ''' </summary>
    Private Structure ShellExecuteInfo
        Friend cbSize As Integer
        Friend fMask As Integer
        Friend hwnd As IntPtr
        Friend lpVerb As String
        Friend lpFile As String
        Friend lpParameters As String
        Friend lpDirectory As String
        Friend nShow As Integer
        Friend hInstApp As IntPtr
        Friend lpIDList As IntPtr
        Friend lpClass As String
        Friend hkeyClass As IntPtr
        Friend dwHotKey As Integer
        Friend hIcon As IntPtr
        Friend hProcess As IntPtr
    End Structure

    Private Structure ShellFileInfo
        Friend hIcon As Integer
        Friend iIcon As Integer
        Friend dwAttributes As Integer
        ''' <summary>
        ''' ByValTStr embeds fixed 260- and 80-character buffers inline in the structure, and
        ''' SizeConst sets their lengths.
        ''' </summary>
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> <VBFixedString(260)> Friend szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)> <VBFixedString(80)> Friend szTypeName As String
    End Structure
End Class
