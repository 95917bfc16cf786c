<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUpgrade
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmUpgrade))
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.HdrMain = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.LblMoneyBack = New System.Windows.Forms.Label()
        Me.PicCert = New System.Windows.Forms.PictureBox()
        Me.LblSupport = New System.Windows.Forms.Label()
        Me.LblSourceCode = New System.Windows.Forms.Label()
        Me.LblWinx64 = New System.Windows.Forms.Label()
        Me.LblUpdates = New System.Windows.Forms.Label()
        Me.BtnUpgrade = New System.Windows.Forms.Button()
        Me.BtnNotNow = New System.Windows.Forms.Button()
        Me.ChkHideDlg = New System.Windows.Forms.CheckBox()
        Me.PnlMain.SuspendLayout()
        CType(Me.PicCert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PnlMain
        '
        Me.PnlMain.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlMain.BackColor = System.Drawing.Color.White
        Me.PnlMain.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PnlMain.Controls.Add(Me.HdrMain)
        Me.PnlMain.Controls.Add(Me.LblMoneyBack)
        Me.PnlMain.Controls.Add(Me.PicCert)
        Me.PnlMain.Controls.Add(Me.LblSupport)
        Me.PnlMain.Controls.Add(Me.LblSourceCode)
        Me.PnlMain.Controls.Add(Me.LblWinx64)
        Me.PnlMain.Controls.Add(Me.LblUpdates)
        Me.PnlMain.Location = New System.Drawing.Point(-3, -2)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(450, 295)
        Me.PnlMain.TabIndex = 0
        '
        'HdrMain
        '
        Me.HdrMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.HdrMain.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.HdrMain.Location = New System.Drawing.Point(0, 0)
        Me.HdrMain.Name = "HdrMain"
        Me.HdrMain.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Silver
        Me.HdrMain.Size = New System.Drawing.Size(446, 41)
        Me.HdrMain.StateNormal.Back.ColorStyle = CType(42, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.HdrMain.StateNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom
        Me.HdrMain.StateNormal.Content.Padding = New System.Windows.Forms.Padding(-1, 2, -1, 3)
        Me.HdrMain.StateNormal.Content.ShortText.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HdrMain.TabIndex = 0
        Me.HdrMain.TabStop = False
        Me.HdrMain.Values.Description = String.Empty
        Me.HdrMain.Values.Heading = "A New Version Is Available"
        Me.HdrMain.Values.Image = Nothing
        '
        'LblMoneyBack
        '
        Me.LblMoneyBack.AutoSize = True
        Me.LblMoneyBack.Location = New System.Drawing.Point(18, 186)
        Me.LblMoneyBack.Name = "LblMoneyBack"
        Me.LblMoneyBack.Size = New System.Drawing.Size(252, 17)
        Me.LblMoneyBack.TabIndex = 0
        Me.LblMoneyBack.Text = "100% Money-Back guaranteed purchase"
        '
        'PicCert
        '
        Me.PicCert.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicCert.ErrorImage = Nothing
        Me.PicCert.Image = CType(resources.GetObject("PicCert.Image"), System.Drawing.Image)
        Me.PicCert.InitialImage = Nothing
        Me.PicCert.Location = New System.Drawing.Point(22, 225)
        Me.PicCert.Name = "PicCert"
        Me.PicCert.Size = New System.Drawing.Size(355, 47)
        Me.PicCert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PicCert.TabIndex = 0
        Me.PicCert.TabStop = False
        '
        'LblSupport
        '
        Me.LblSupport.AutoSize = True
        Me.LblSupport.Location = New System.Drawing.Point(18, 154)
        Me.LblSupport.Name = "LblSupport"
        Me.LblSupport.Size = New System.Drawing.Size(324, 17)
        Me.LblSupport.TabIndex = 0
        Me.LblSupport.Text = "New v2.x will bring premium direct support via forum"
        '
        'LblSourceCode
        '
        Me.LblSourceCode.AutoSize = True
        Me.LblSourceCode.Location = New System.Drawing.Point(18, 122)
        Me.LblSourceCode.Name = "LblSourceCode"
        Me.LblSourceCode.Size = New System.Drawing.Size(335, 17)
        Me.LblSourceCode.TabIndex = 0
        Me.LblSourceCode.Text = "Complete source code will be given upon registration"
        Me.LblSourceCode.UseMnemonic = False
        '
        'LblWinx64
        '
        Me.LblWinx64.AutoSize = True
        Me.LblWinx64.Location = New System.Drawing.Point(18, 90)
        Me.LblWinx64.Name = "LblWinx64"
        Me.LblWinx64.Size = New System.Drawing.Size(324, 17)
        Me.LblWinx64.TabIndex = 0
        Me.LblWinx64.Text = "Native compiled for x64 applications on all editions of Windows"
        '
        'LblUpdates
        '
        Me.LblUpdates.AutoSize = True
        Me.LblUpdates.Location = New System.Drawing.Point(18, 58)
        Me.LblUpdates.Name = "LblUpdates"
        Me.LblUpdates.Size = New System.Drawing.Size(294, 17)
        Me.LblUpdates.TabIndex = 0
        Me.LblUpdates.Text = "Receive immediate updates via RSS or Atom RSS feeds"
        '
        'BtnUpgrade
        '
        Me.BtnUpgrade.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUpgrade.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnUpgrade.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnUpgrade.Location = New System.Drawing.Point(256, 299)
        Me.BtnUpgrade.Name = "BtnUpgrade"
        Me.BtnUpgrade.Size = New System.Drawing.Size(85, 28)
        Me.BtnUpgrade.TabIndex = 1
        Me.BtnUpgrade.Text = "Upgrade"
        Me.BtnUpgrade.UseVisualStyleBackColor = True
        '
        'BtnNotNow
        '
        Me.BtnNotNow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnNotNow.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnNotNow.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnNotNow.Location = New System.Drawing.Point(347, 299)
        Me.BtnNotNow.Name = "BtnNotNow"
        Me.BtnNotNow.Size = New System.Drawing.Size(85, 28)
        Me.BtnNotNow.TabIndex = 2
        Me.BtnNotNow.Text = "Not Now"
        Me.BtnNotNow.UseVisualStyleBackColor = True
        '
        'ChkHideDlg
        '
        Me.ChkHideDlg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ChkHideDlg.AutoSize = True
        Me.ChkHideDlg.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkHideDlg.Location = New System.Drawing.Point(12, 308)
        Me.ChkHideDlg.Name = "ChkHideDlg"
        Me.ChkHideDlg.Size = New System.Drawing.Size(183, 19)
        Me.ChkHideDlg.TabIndex = 1
        Me.ChkHideDlg.Text = "Hide this dialog in the future"
        Me.ChkHideDlg.UseVisualStyleBackColor = True
        '
        'FrmUpgrade
        '
        Me.AcceptButton = Me.BtnUpgrade
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(444, 339)
        Me.Controls.Add(Me.ChkHideDlg)
        Me.Controls.Add(Me.BtnNotNow)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.BtnUpgrade)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUpgrade"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Notice"
        Me.PnlMain.ResumeLayout(False)
        Me.PnlMain.PerformLayout()
        CType(Me.PicCert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PnlMain As System.Windows.Forms.Panel
    Friend WithEvents BtnNotNow As System.Windows.Forms.Button
    Friend WithEvents BtnUpgrade As System.Windows.Forms.Button
    Friend WithEvents LblSupport As System.Windows.Forms.Label
    Friend WithEvents LblSourceCode As System.Windows.Forms.Label
    Friend WithEvents LblWinx64 As System.Windows.Forms.Label
    Friend WithEvents LblUpdates As System.Windows.Forms.Label
    Friend WithEvents ChkHideDlg As System.Windows.Forms.CheckBox
    Friend WithEvents PicCert As System.Windows.Forms.PictureBox
    Friend WithEvents LblMoneyBack As System.Windows.Forms.Label
    Friend WithEvents HdrMain As ComponentFactory.Krypton.Toolkit.KryptonHeader
End Class
