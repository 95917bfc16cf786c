Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmNotify
    Inherits ComponentFactory.Krypton.Toolkit.KryptonForm

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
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
    <DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FrmNotify))
        Me.LblName = New System.Windows.Forms.Label()
        Me.LblPath = New System.Windows.Forms.Label()
        Me.LblCategory = New System.Windows.Forms.Label()
        Me.PicGuard = New System.Windows.Forms.PictureBox()
        Me.BtnUndo = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.BtnOK = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.TmrFade = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PicGuard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LblName
        '
        Me.LblName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblName.AutoEllipsis = True
        Me.LblName.Font = New System.Drawing.Font("Ubuntu", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblName.Location = New System.Drawing.Point(85, 18)
        Me.LblName.Name = "LblName"
        Me.LblName.Size = New System.Drawing.Size(292, 18)
        Me.LblName.TabIndex = 0
        Me.LblName.UseMnemonic = False
        '
        'LblPath
        '
        Me.LblPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblPath.AutoEllipsis = True
        Me.LblPath.Location = New System.Drawing.Point(85, 52)
        Me.LblPath.Name = "LblPath"
        Me.LblPath.Size = New System.Drawing.Size(292, 16)
        Me.LblPath.TabIndex = 0
        Me.LblPath.Text = "Label4"
        Me.LblPath.UseMnemonic = False
        '
        'LblCategory
        '
        Me.LblCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCategory.AutoEllipsis = True
        Me.LblCategory.Location = New System.Drawing.Point(85, 80)
        Me.LblCategory.Name = "LblCategory"
        Me.LblCategory.Size = New System.Drawing.Size(292, 16)
        Me.LblCategory.TabIndex = 0
        Me.LblCategory.Text = "Label2"
        Me.LblCategory.UseMnemonic = False
        '
        'PicGuard
        '
        Me.PicGuard.ErrorImage = Nothing
        Me.PicGuard.Image = CType(resources.GetObject("PicGuard.Image"), System.Drawing.Image)
        Me.PicGuard.InitialImage = Nothing
        Me.PicGuard.Location = New System.Drawing.Point(12, 12)
        Me.PicGuard.Name = "PicGuard"
        Me.PicGuard.Size = New System.Drawing.Size(64, 64)
        Me.PicGuard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicGuard.TabIndex = 0
        Me.PicGuard.TabStop = False
        '
        'BtnUndo
        '
        Me.BtnUndo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUndo.Location = New System.Drawing.Point(196, 137)
        Me.BtnUndo.Name = "BtnUndo"
        Me.BtnUndo.OverrideDefault.Back.ColorStyle = CType(43, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.BtnUndo.OverrideFocus.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.BtnUndo.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me.BtnUndo.Size = New System.Drawing.Size(90, 25)
        Me.BtnUndo.StateNormal.Back.ColorStyle = CType(43, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.BtnUndo.TabIndex = 1
        Me.BtnUndo.Values.Text = "Undo"
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.Location = New System.Drawing.Point(292, 137)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.OverrideDefault.Back.ColorStyle = CType(43, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.BtnOK.OverrideFocus.Content.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.BtnOK.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me.BtnOK.Size = New System.Drawing.Size(90, 25)
        Me.BtnOK.StateNormal.Back.ColorStyle = CType(43, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.BtnOK.TabIndex = 2
        Me.BtnOK.Values.Text = "Allow"
        '
        'TmrFade
        '
        Me.TmrFade.Enabled = True
        Me.TmrFade.Interval = 40
        '
        'FrmNotify
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(394, 174)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnUndo)
        Me.Controls.Add(Me.PicGuard)
        Me.Controls.Add(Me.LblCategory)
        Me.Controls.Add(Me.LblPath)
        Me.Controls.Add(Me.LblName)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Ubuntu", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(410, 210)
        Me.Name = "FrmNotify"
        Me.Opacity = 0R
        Me.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.PicGuard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LblName As System.Windows.Forms.Label
    Friend WithEvents LblPath As System.Windows.Forms.Label
    Friend WithEvents LblCategory As System.Windows.Forms.Label
    Friend WithEvents PicGuard As System.Windows.Forms.PictureBox
    Friend WithEvents TmrFade As System.Windows.Forms.Timer
    Friend WithEvents BtnUndo As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents BtnOK As ComponentFactory.Krypton.Toolkit.KryptonButton

End Class
