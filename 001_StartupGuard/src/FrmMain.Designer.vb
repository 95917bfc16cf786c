<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.NIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MnuMain = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ItmOpenLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sprtr1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItmEnableGuard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItmEnableLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ItmPlayAlert = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sprtr2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ItmExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.KMngr = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me.components)
        Me.TmrMonitor = New System.Windows.Forms.Timer(Me.components)
        Me.MnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'NIcon
        '
        Me.NIcon.ContextMenuStrip = Me.MnuMain
        Me.NIcon.Text = "StartupGuard"
        Me.NIcon.Visible = True
        '
        'MnuMain
        '
        Me.MnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItmOpenLog, Me.Sprtr1, Me.ItmEnableGuard, Me.ItmEnableLog, Me.ItmPlayAlert, Me.Sprtr2, Me.ItmExit})
        Me.MnuMain.Name = "mnuMain"
        Me.MnuMain.Size = New System.Drawing.Size(186, 126)
        '
        'ItmOpenLog
        '
        Me.ItmOpenLog.Name = "ItmOpenLog"
        Me.ItmOpenLog.Size = New System.Drawing.Size(185, 22)
        Me.ItmOpenLog.Text = "Open activity log..."
        '
        'Sprtr1
        '
        Me.Sprtr1.Name = "Sprtr1"
        Me.Sprtr1.Size = New System.Drawing.Size(182, 6)
        '
        'ItmEnableGuard
        '
        Me.ItmEnableGuard.Name = "ItmEnableGuard"
        Me.ItmEnableGuard.Size = New System.Drawing.Size(185, 22)
        Me.ItmEnableGuard.Text = "Enable Guard"
        '
        'ItmEnableLog
        '
        Me.ItmEnableLog.Name = "ItmEnableLog"
        Me.ItmEnableLog.Size = New System.Drawing.Size(185, 22)
        Me.ItmEnableLog.Text = "Track activity early"
        '
        'ItmPlayAlert
        '
        Me.ItmPlayAlert.Name = "ItmPlayAlert"
        Me.ItmPlayAlert.Size = New System.Drawing.Size(185, 22)
        Me.ItmPlayAlert.Text = "Play alert early"
        '
        'Sprtr2
        '
        Me.Sprtr2.Name = "Sprtr2"
        Me.Sprtr2.Size = New System.Drawing.Size(182, 6)
        '
        'ItmExit
        '
        Me.ItmExit.Name = "ItmExit"
        Me.ItmExit.Size = New System.Drawing.Size(185, 22)
        Me.ItmExit.Text = "Exit"
        '
        'KMngr
        '
        Me.KMngr.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2010Silver
        '
        'TmrMonitor
        '
        Me.TmrMonitor.Enabled = True
        Me.TmrMonitor.Interval = 1000
        '
        'FrmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(0, 0)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FrmMain"
        Me.Opacity = 0R
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MnuMain.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents NIcon As System.Windows.Forms.NotifyIcon
    Friend WithEvents MnuMain As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ItmEnableGuard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItmExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItmOpenLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sprtr2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Sprtr1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents KMngr As ComponentFactory.Krypton.Toolkit.KryptonManager
    Friend WithEvents ItmPlayAlert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItmEnableLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TmrMonitor As System.Windows.Forms.Timer
End Class
