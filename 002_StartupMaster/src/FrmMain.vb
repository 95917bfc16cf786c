' Declares the state of the main window: the Krypton and WinForms controls it shows (headers, a
' list view with name, target, status and related columns, menus and detail labels), fields for
' the sorted column, image lists and a scanned database, and native shell and user32 entry points.
' The constructor builds the control tree through InitializeComponent, after which the WithEvents
' fields hold the live controls. One StringBuilder and one MD5 provider are shared by every
' instance of the form. Dispose releases the component container before handing off to the base
' form.
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Text
Imports ComponentFactory.Krypton.Toolkit

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents lets handlers attach through Handles clauses, and assigning a different
    ''' control to any of these fields moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents _kryptonManager As KryptonManager
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents _exportButton As ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup
    Friend WithEvents _helpButton As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents _deleteMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _secondSeparator As ToolStripSeparator
    Friend WithEvents _itemsCountLabel As ToolStripStatusLabel
    Friend WithEvents _mainHeader As KryptonHeader
    Friend WithEvents _startupHeaderGroup As KryptonHeaderGroup
    Friend WithEvents _nameColumn As ColumnHeader
    Friend WithEvents _targetColumn As ColumnHeader
    Friend WithEvents _statusColumn As ColumnHeader
    Friend WithEvents _existsColumn As ColumnHeader
    Friend WithEvents _editButton As ButtonSpecHeaderGroup
    Friend WithEvents _runButton As ButtonSpecHeaderGroup
    Friend WithEvents _secondSeparatorButton As ButtonSpecHeaderGroup
    Friend WithEvents _deleteButton As ButtonSpecHeaderGroup
    Friend WithEvents _enableButton As ButtonSpecHeaderGroup
    Friend WithEvents _addButton As ButtonSpecHeaderGroup
    Friend WithEvents _delayButton As ButtonSpecHeaderGroup
    Friend WithEvents _startupList As ListView
    Friend WithEvents _delayMenuItem As ToolStripMenuItem
    Friend WithEvents _firstSeparator As ToolStripSeparator
    Friend WithEvents _refreshMenuItem As ToolStripMenuItem
    Friend WithEvents _viewMenu As ContextMenuStrip
    Friend WithEvents _showDetailsMenuItem As ToolStripMenuItem
    Friend WithEvents _startupLocationsMenuItem As ToolStripMenuItem
    Friend WithEvents _startupDirUserMenuItem As ToolStripMenuItem
    Friend WithEvents _startupDirAllUsersMenuItem As ToolStripMenuItem
    Friend WithEvents _startupDirMenuItem As ToolStripMenuItem
    Friend WithEvents _registryUserMenuItem As ToolStripMenuItem
    Friend WithEvents _registryAllUsersMenuItem As ToolStripMenuItem
    Friend WithEvents _registryMenuItem As ToolStripMenuItem
    Friend WithEvents _servicesMenuItem As ToolStripMenuItem
    Friend WithEvents _tasksMenuItem As ToolStripMenuItem
    Friend WithEvents _allStartupMenuItem As ToolStripMenuItem
    Friend WithEvents _typeColumn As ColumnHeader
    Friend WithEvents _detailsHeaderGroup As KryptonHeaderGroup
    Friend WithEvents _collapseButton As ButtonSpecHeaderGroup
    Friend WithEvents _companyLabel As Label
    Friend WithEvents _productLabel As Label
    Friend WithEvents _descriptionLabel As Label
    Friend WithEvents _detailsPictureBox As PictureBox
    Friend WithEvents _addMenuItem As ToolStripMenuItem
    Friend WithEvents _fourthSeparator As ToolStripSeparator
    Friend WithEvents _exportMenuItem As ToolStripMenuItem
    Friend WithEvents _thirdSeparatorButton As ButtonSpecHeaderGroup
    Friend WithEvents _trustedColumn As ColumnHeader
    Friend WithEvents _categoryColumn As ColumnHeader
    Friend WithEvents _saveFileDialog As SaveFileDialog
    Friend WithEvents _delayedStartupMenuItem As ToolStripMenuItem
    Friend WithEvents _viewButton As ButtonSpecHeaderGroup
    Friend WithEvents _trustedLabel As Label
    Friend WithEvents _viewMenuFirstSeparator As ToolStripSeparator
    Friend WithEvents _viewMenuSecondSeparator As ToolStripSeparator
    Friend WithEvents _viewMenuThirdSeparator As ToolStripSeparator
    Friend WithEvents _viewMenuFourthSeparator As ToolStripSeparator
    Friend WithEvents _startupMenu As ContextMenuStrip
    Friend WithEvents _enableMenuItem As ToolStripMenuItem
    Friend WithEvents _editMenuItem As ToolStripMenuItem
    Friend WithEvents _runMenuItem As ToolStripMenuItem
    Friend WithEvents _openLocationMenuItem As ToolStripMenuItem
    Private _sortedColumn As ColumnHeader
    Private _startWidth As Integer
    ''' <summary>
    ''' VB declares the upper bound, not the length, so this holds three image list handles at
    ''' indexes 0 to 2.
    ''' </summary>
    Private _imageLists(2) As Integer
    ''' <summary>
    ''' Protected Friend makes these three fields reachable from derived forms and from anywhere in
    ''' the assembly, so their values can be changed outside this class.
    ''' </summary>
    Protected Friend SearchEngine As String
    Protected Friend IsScanEnabled As Boolean
    Protected Friend IsDBLoaded As Boolean
    ''' <summary>
    ''' Holds Nothing until an array is assigned, so code that reads it has to check for Nothing
    ''' before indexing.
    ''' </summary>
    Private _databaseEntries() As String
    ''' <summary>
    ''' Untyped ArrayList, so items come back as Object and need a cast; unlike the array above it
    ''' starts empty rather than Nothing.
    ''' </summary>
    Private _malwareHashes As New ArrayList

    ''' <summary>
    ''' Releases an icon handle, such as one that SHGetFileInfoA returns in a ShellFileInfo; each
    ''' such handle is destroyed once, after its icon is no longer needed.
    ''' </summary>
    Private Declare Function DestroyIcon Lib "user32.dll" (ByVal hIcon As Integer) As Integer
    ''' <summary>
    ''' Every argument after the window handle is marshalled as a 32-bit integer.
    ''' </summary>
    Private Declare Function SendMessageA Lib "user32" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' cbFileInfo must be the byte size of the ShellFileInfo passed in psfi. The A entry point
    ''' marshals pszPath as an ANSI string.
    ''' Declare marshals String as ANSI for this entry, so path characters outside the system code
    ''' page are not passed through unchanged.
    ''' </summary>
    Private Declare Function SHGetFileInfoA Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As ShellFileInfo, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As Integer

    ''' <summary>
    ''' The structure is passed by reference so the shell can write results, such as the launched
    ''' process handle, back into it; its size field has to be set before the call, and a zero
    ''' return means the launch failed.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="ShellExecuteEx")>
    Private Shared Function ShellExecuteEx(ByRef info As ShellExecuteInfo) As Integer
    End Function

    ''' <summary>
    ''' InitializeComponent has to run first so that the control fields are assigned before any
    ''' other member of the form touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' These shared fields are created once for the type and used by every FrmMain instance rather
    ''' than one per form.
    ''' </summary>
    Private Shared _hexBuilder As New StringBuilder
    Private Shared _md5Provider As New MD5CryptoServiceProvider

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base form release its window and controls even if disposing the
        ' container throws.
        Try
            ' disposing is False when called from the finalizer, where managed objects must not be
            ' touched, so the container is released only on an explicit Dispose.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
