<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAdd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LblName = New System.Windows.Forms.Label()
        Me.TxtName = New System.Windows.Forms.TextBox()
        Me.LblCommand = New System.Windows.Forms.Label()
        Me.TxtCommand = New System.Windows.Forms.TextBox()
        Me.LblRegistry = New System.Windows.Forms.Label()
        Me.cmbRegistry = New System.Windows.Forms.ComboBox()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LblName
        '
        Me.LblName.AutoSize = True
        Me.LblName.Location = New System.Drawing.Point(12, 15)
        Me.LblName.Name = "LblName"
        Me.LblName.Text = "Name:"
        '
        'TxtName
        '
        Me.TxtName.Location = New System.Drawing.Point(100, 12)
        Me.TxtName.Name = "TxtName"
        Me.TxtName.Size = New System.Drawing.Size(300, 23)
        Me.TxtName.TabIndex = 0
        '
        'LblCommand
        '
        Me.LblCommand.AutoSize = True
        Me.LblCommand.Location = New System.Drawing.Point(12, 44)
        Me.LblCommand.Name = "LblCommand"
        Me.LblCommand.Text = "Command:"
        '
        'TxtCommand
        '
        Me.TxtCommand.Location = New System.Drawing.Point(100, 41)
        Me.TxtCommand.Name = "TxtCommand"
        Me.TxtCommand.Size = New System.Drawing.Size(300, 23)
        Me.TxtCommand.TabIndex = 1
        '
        'LblRegistry
        '
        Me.LblRegistry.AutoSize = True
        Me.LblRegistry.Location = New System.Drawing.Point(12, 73)
        Me.LblRegistry.Name = "LblRegistry"
        Me.LblRegistry.Text = "Location:"
        '
        'cmbRegistry
        '
        Me.cmbRegistry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbRegistry.Items.AddRange(New Object() {"Registry, current user", "Registry, all users", "Startup folder, current user", "Startup folder, all users", "Delayed folder, current user", "Delayed folder, all users"})
        Me.cmbRegistry.Location = New System.Drawing.Point(100, 70)
        Me.cmbRegistry.Name = "cmbRegistry"
        Me.cmbRegistry.Size = New System.Drawing.Size(300, 23)
        Me.cmbRegistry.TabIndex = 2
        '
        'BtnOK
        '
        Me.BtnOK.Location = New System.Drawing.Point(244, 108)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(75, 25)
        Me.BtnOK.TabIndex = 3
        Me.BtnOK.Text = "OK"
        '
        'BtnCancel
        '
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(325, 108)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(75, 25)
        Me.BtnCancel.TabIndex = 4
        Me.BtnCancel.Text = "Cancel"
        '
        'FrmAdd
        '
        Me.AcceptButton = Me.BtnOK
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(414, 145)
        Me.Controls.Add(Me.LblName)
        Me.Controls.Add(Me.TxtName)
        Me.Controls.Add(Me.LblCommand)
        Me.Controls.Add(Me.TxtCommand)
        Me.Controls.Add(Me.LblRegistry)
        Me.Controls.Add(Me.cmbRegistry)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAdd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add a startup entry"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents TxtName As System.Windows.Forms.TextBox
    Friend WithEvents LblCommand As System.Windows.Forms.Label
    Friend WithEvents TxtCommand As System.Windows.Forms.TextBox
    Friend WithEvents LblRegistry As System.Windows.Forms.Label
    Friend WithEvents cmbRegistry As System.Windows.Forms.ComboBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
End Class
