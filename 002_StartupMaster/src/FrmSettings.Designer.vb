<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSettings))
        Me.TabMain = New System.Windows.Forms.TabControl()
        Me.TabSettings = New System.Windows.Forms.TabPage()
        Me.LblDelayPriority = New System.Windows.Forms.Label()
        Me.BtnDown = New System.Windows.Forms.Button()
        Me.BtnUp = New System.Windows.Forms.Button()
        Me.LstDelayed = New System.Windows.Forms.ListBox()
        Me.LblDelayed = New System.Windows.Forms.Label()
        Me.LblGeneral = New System.Windows.Forms.Label()
        Me.NumDelayBetween = New System.Windows.Forms.NumericUpDown()
        Me.LblDelayBetween = New System.Windows.Forms.Label()
        Me.NumDelayBefore = New System.Windows.Forms.NumericUpDown()
        Me.LblDelayBefore = New System.Windows.Forms.Label()
        Me.ChkMalware = New System.Windows.Forms.CheckBox()
        Me.CboSearchEngine = New System.Windows.Forms.ComboBox()
        Me.LblSearchEngine = New System.Windows.Forms.Label()
        Me.TabGuard = New System.Windows.Forms.TabPage()
        Me.ChkGuardAlert = New System.Windows.Forms.CheckBox()
        Me.ChkMonDelStart = New System.Windows.Forms.CheckBox()
        Me.ChkGuardLog = New System.Windows.Forms.CheckBox()
        Me.ChkEnableGuard = New System.Windows.Forms.CheckBox()
        Me.LblGuard = New System.Windows.Forms.Label()
        Me.TabAbout = New System.Windows.Forms.TabPage()
        Me.LblEmail = New System.Windows.Forms.Label()
        Me.TxtLicense = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.LinAbout = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.LblLicense = New System.Windows.Forms.Label()
        Me.LblCRight = New System.Windows.Forms.Label()
        Me.LblHdr = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.LnkEmail = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.LnkInternet = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.LblInternet = New System.Windows.Forms.Label()
        Me.LblVersion = New System.Windows.Forms.Label()
        Me.BtnCancel = New System.Windows.Forms.Button()
        Me.BtnOK = New System.Windows.Forms.Button()
        Me.TabMain.SuspendLayout()
        Me.TabSettings.SuspendLayout()
        CType(Me.NumDelayBetween, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumDelayBefore, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGuard.SuspendLayout()
        Me.TabAbout.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabMain
        '
        Me.TabMain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabMain.Controls.Add(Me.TabSettings)
        Me.TabMain.Controls.Add(Me.TabGuard)
        Me.TabMain.Controls.Add(Me.TabAbout)
        Me.TabMain.Location = New System.Drawing.Point(12, 12)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedIndex = 0
        Me.TabMain.Size = New System.Drawing.Size(410, 375)
        Me.TabMain.TabIndex = 1
        '
        'TabSettings
        '
        Me.TabSettings.AutoScroll = True
        Me.TabSettings.BackColor = System.Drawing.Color.White
        Me.TabSettings.Controls.Add(Me.LblDelayPriority)
        Me.TabSettings.Controls.Add(Me.BtnDown)
        Me.TabSettings.Controls.Add(Me.BtnUp)
        Me.TabSettings.Controls.Add(Me.LstDelayed)
        Me.TabSettings.Controls.Add(Me.LblDelayed)
        Me.TabSettings.Controls.Add(Me.LblGeneral)
        Me.TabSettings.Controls.Add(Me.NumDelayBetween)
        Me.TabSettings.Controls.Add(Me.LblDelayBetween)
        Me.TabSettings.Controls.Add(Me.NumDelayBefore)
        Me.TabSettings.Controls.Add(Me.LblDelayBefore)
        Me.TabSettings.Controls.Add(Me.ChkMalware)
        Me.TabSettings.Controls.Add(Me.CboSearchEngine)
        Me.TabSettings.Controls.Add(Me.LblSearchEngine)
        Me.TabSettings.Location = New System.Drawing.Point(4, 24)
        Me.TabSettings.Name = "TabSettings"
        Me.TabSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.TabSettings.Size = New System.Drawing.Size(402, 347)
        Me.TabSettings.TabIndex = 0
        Me.TabSettings.Text = "General"
        '
        'LblDelayPriority
        '
        Me.LblDelayPriority.AutoSize = True
        Me.LblDelayPriority.Location = New System.Drawing.Point(18, 220)
        Me.LblDelayPriority.Name = "LblDelayPriority"
        Me.LblDelayPriority.Size = New System.Drawing.Size(134, 15)
        Me.LblDelayPriority.TabIndex = 0
        Me.LblDelayPriority.Text = "Priority of Delayed Items"
        '
        'BtnDown
        '
        Me.BtnDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnDown.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnDown.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnDown.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.BtnDown.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.BtnDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnDown.Location = New System.Drawing.Point(355, 280)
        Me.BtnDown.Name = "BtnDown"
        Me.BtnDown.Size = New System.Drawing.Size(30, 30)
        Me.BtnDown.TabIndex = 7
        Me.BtnDown.Text = "6"
        Me.BtnDown.UseVisualStyleBackColor = False
        '
        'BtnUp
        '
        Me.BtnUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnUp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BtnUp.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.BtnUp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.BtnUp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.BtnUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnUp.Location = New System.Drawing.Point(355, 246)
        Me.BtnUp.Name = "BtnUp"
        Me.BtnUp.Size = New System.Drawing.Size(30, 30)
        Me.BtnUp.TabIndex = 6
        Me.BtnUp.Text = "5"
        Me.BtnUp.UseVisualStyleBackColor = False
        '
        'LstDelayed
        '
        Me.LstDelayed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LstDelayed.FormattingEnabled = True
        Me.LstDelayed.ItemHeight = 15
        Me.LstDelayed.Location = New System.Drawing.Point(20, 246)
        Me.LstDelayed.Name = "LstDelayed"
        Me.LstDelayed.Size = New System.Drawing.Size(326, 64)
        Me.LstDelayed.TabIndex = 5
        '
        'LblDelayed
        '
        Me.LblDelayed.AutoSize = True
        Me.LblDelayed.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDelayed.ForeColor = System.Drawing.Color.Navy
        Me.LblDelayed.Location = New System.Drawing.Point(12, 125)
        Me.LblDelayed.Name = "LblDelayed"
        Me.LblDelayed.Size = New System.Drawing.Size(176, 20)
        Me.LblDelayed.TabIndex = 0
        Me.LblDelayed.Text = "Delayed Startup Settings"
        '
        'LblGeneral
        '
        Me.LblGeneral.AutoSize = True
        Me.LblGeneral.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGeneral.ForeColor = System.Drawing.Color.Navy
        Me.LblGeneral.Location = New System.Drawing.Point(12, 20)
        Me.LblGeneral.Name = "LblGeneral"
        Me.LblGeneral.Size = New System.Drawing.Size(120, 20)
        Me.LblGeneral.TabIndex = 0
        Me.LblGeneral.Text = "General Settings"
        '
        'NumDelayBetween
        '
        Me.NumDelayBetween.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumDelayBetween.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumDelayBetween.Location = New System.Drawing.Point(340, 190)
        Me.NumDelayBetween.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumDelayBetween.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumDelayBetween.Name = "NumDelayBetween"
        Me.NumDelayBetween.Size = New System.Drawing.Size(45, 23)
        Me.NumDelayBetween.TabIndex = 4
        Me.NumDelayBetween.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'LblDelayBetween
        '
        Me.LblDelayBetween.AutoSize = True
        Me.LblDelayBetween.Location = New System.Drawing.Point(18, 192)
        Me.LblDelayBetween.Name = "LblDelayBetween"
        Me.LblDelayBetween.Size = New System.Drawing.Size(311, 15)
        Me.LblDelayBetween.TabIndex = 0
        Me.LblDelayBetween.Text = "Delay Between Each Delayed Start Item (Milliseconds)"
        '
        'NumDelayBefore
        '
        Me.NumDelayBefore.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumDelayBefore.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumDelayBefore.Location = New System.Drawing.Point(340, 162)
        Me.NumDelayBefore.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumDelayBefore.Minimum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumDelayBefore.Name = "NumDelayBefore"
        Me.NumDelayBefore.Size = New System.Drawing.Size(45, 23)
        Me.NumDelayBefore.TabIndex = 3
        Me.NumDelayBefore.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'LblDelayBefore
        '
        Me.LblDelayBefore.AutoSize = True
        Me.LblDelayBefore.Location = New System.Drawing.Point(18, 164)
        Me.LblDelayBefore.Name = "LblDelayBefore"
        Me.LblDelayBefore.Size = New System.Drawing.Size(300, 15)
        Me.LblDelayBefore.TabIndex = 0
        Me.LblDelayBefore.Text = "Delay Before Start Of Delayed Items (Seconds after Login)"
        '
        'ChkMalware
        '
        Me.ChkMalware.AutoSize = True
        Me.ChkMalware.Location = New System.Drawing.Point(22, 56)
        Me.ChkMalware.Name = "ChkMalware"
        Me.ChkMalware.Size = New System.Drawing.Size(302, 19)
        Me.ChkMalware.TabIndex = 1
        Me.ChkMalware.Text = "Enable Reporting of Malware Items On Start Up"
        Me.ChkMalware.UseVisualStyleBackColor = True
        '
        'CboSearchEngine
        '
        Me.CboSearchEngine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CboSearchEngine.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CboSearchEngine.FormattingEnabled = True
        Me.CboSearchEngine.Items.AddRange(New Object() {"Bing", "Ask", "Google"})
        Me.CboSearchEngine.Location = New System.Drawing.Point(190, 83)
        Me.CboSearchEngine.Name = "CboSearchEngine"
        Me.CboSearchEngine.Size = New System.Drawing.Size(110, 23)
        Me.CboSearchEngine.TabIndex = 2
        '
        'LblSearchEngine
        '
        Me.LblSearchEngine.AutoSize = True
        Me.LblSearchEngine.Location = New System.Drawing.Point(18, 86)
        Me.LblSearchEngine.Name = "LblSearchEngine"
        Me.LblSearchEngine.Size = New System.Drawing.Size(171, 15)
        Me.LblSearchEngine.TabIndex = 0
        Me.LblSearchEngine.Text = "Default Malware Search Engine"
        '
        'TabGuard
        '
        Me.TabGuard.AutoScroll = True
        Me.TabGuard.BackColor = System.Drawing.Color.White
        Me.TabGuard.Controls.Add(Me.ChkGuardAlert)
        Me.TabGuard.Controls.Add(Me.ChkMonDelStart)
        Me.TabGuard.Controls.Add(Me.ChkGuardLog)
        Me.TabGuard.Controls.Add(Me.ChkEnableGuard)
        Me.TabGuard.Controls.Add(Me.LblGuard)
        Me.TabGuard.Location = New System.Drawing.Point(4, 24)
        Me.TabGuard.Name = "TabGuard"
        Me.TabGuard.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGuard.Size = New System.Drawing.Size(402, 347)
        Me.TabGuard.TabIndex = 2
        Me.TabGuard.Text = "Guard"
        '
        'ChkGuardAlert
        '
        Me.ChkGuardAlert.AutoSize = True
        Me.ChkGuardAlert.Location = New System.Drawing.Point(22, 106)
        Me.ChkGuardAlert.Name = "ChkGuardAlert"
        Me.ChkGuardAlert.Size = New System.Drawing.Size(274, 17)
        Me.ChkGuardAlert.TabIndex = 3
        Me.ChkGuardAlert.Text = "Guard Alerts for Suspicious Items"
        Me.ChkGuardAlert.UseVisualStyleBackColor = True
        '
        'ChkMonDelStart
        '
        Me.ChkMonDelStart.AutoSize = True
        Me.ChkMonDelStart.Location = New System.Drawing.Point(22, 81)
        Me.ChkMonDelStart.Name = "ChkMonDelStart"
        Me.ChkMonDelStart.Size = New System.Drawing.Size(202, 17)
        Me.ChkMonDelStart.TabIndex = 2
        Me.ChkMonDelStart.Text = "Do Not Run Guard At Program Start"
        Me.ChkMonDelStart.UseVisualStyleBackColor = True
        '
        'ChkGuardLog
        '
        Me.ChkGuardLog.AutoSize = True
        Me.ChkGuardLog.Location = New System.Drawing.Point(22, 131)
        Me.ChkGuardLog.Name = "ChkGuardLog"
        Me.ChkGuardLog.Size = New System.Drawing.Size(182, 17)
        Me.ChkGuardLog.TabIndex = 4
        Me.ChkGuardLog.Text = "Enable Logging of Suspicious Items Detected By System Guard"
        Me.ChkGuardLog.UseVisualStyleBackColor = True
        '
        'ChkEnableGuard
        '
        Me.ChkEnableGuard.AutoSize = True
        Me.ChkEnableGuard.Location = New System.Drawing.Point(22, 56)
        Me.ChkEnableGuard.Name = "ChkEnableGuard"
        Me.ChkEnableGuard.Size = New System.Drawing.Size(313, 17)
        Me.ChkEnableGuard.TabIndex = 1
        Me.ChkEnableGuard.Text = "Enable System Guard"
        Me.ChkEnableGuard.UseVisualStyleBackColor = True
        '
        'LblGuard
        '
        Me.LblGuard.AutoSize = True
        Me.LblGuard.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblGuard.ForeColor = System.Drawing.Color.Navy
        Me.LblGuard.Location = New System.Drawing.Point(12, 20)
        Me.LblGuard.Name = "LblGuard"
        Me.LblGuard.Size = New System.Drawing.Size(161, 20)
        Me.LblGuard.TabIndex = 0
        Me.LblGuard.Text = "System Guard Settings"
        '
        'TabAbout
        '
        Me.TabAbout.AutoScroll = True
        Me.TabAbout.BackColor = System.Drawing.Color.White
        Me.TabAbout.Controls.Add(Me.LblEmail)
        Me.TabAbout.Controls.Add(Me.TxtLicense)
        Me.TabAbout.Controls.Add(Me.LinAbout)
        Me.TabAbout.Controls.Add(Me.LblLicense)
        Me.TabAbout.Controls.Add(Me.LblCRight)
        Me.TabAbout.Controls.Add(Me.LblHdr)
        Me.TabAbout.Controls.Add(Me.LnkEmail)
        Me.TabAbout.Controls.Add(Me.LnkInternet)
        Me.TabAbout.Controls.Add(Me.LblInternet)
        Me.TabAbout.Controls.Add(Me.LblVersion)
        Me.TabAbout.Location = New System.Drawing.Point(4, 24)
        Me.TabAbout.Name = "TabAbout"
        Me.TabAbout.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAbout.Size = New System.Drawing.Size(402, 347)
        Me.TabAbout.TabIndex = 1
        Me.TabAbout.Text = "About"
        '
        'LblEmail
        '
        Me.LblEmail.AutoSize = True
        Me.LblEmail.Location = New System.Drawing.Point(20, 173)
        Me.LblEmail.Name = "LblEmail"
        Me.LblEmail.Size = New System.Drawing.Size(44, 15)
        Me.LblEmail.TabIndex = 0
        Me.LblEmail.Text = "Email:"
        '
        'TxtLicense
        '
        Me.TxtLicense.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtLicense.Location = New System.Drawing.Point(15, 204)
        Me.TxtLicense.Multiline = True
        Me.TxtLicense.Name = "TxtLicense"
        Me.TxtLicense.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        Me.TxtLicense.ReadOnly = True
        Me.TxtLicense.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtLicense.Size = New System.Drawing.Size(369, 126)
        Me.TxtLicense.StateActive.Back.Color1 = System.Drawing.Color.Ivory
        Me.TxtLicense.StateActive.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.TxtLicense.StateNormal.Back.Color1 = System.Drawing.Color.Ivory
        Me.TxtLicense.StateNormal.Border.DrawBorders = CType((ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Top Or ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom), ComponentFactory.Krypton.Toolkit.PaletteDrawBorders)
        Me.TxtLicense.TabIndex = 0
        Me.TxtLicense.TabStop = False
        Me.TxtLicense.Text = resources.GetString("TxtLicense.Text")
        '
        'LinAbout
        '
        Me.LinAbout.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinAbout.Location = New System.Drawing.Point(15, 135)
        Me.LinAbout.Name = "LinAbout"
        Me.LinAbout.Size = New System.Drawing.Size(360, 1)
        Me.LinAbout.StateNormal.Color1 = System.Drawing.Color.LightSteelBlue
        '
        'LblLicense
        '
        Me.LblLicense.Location = New System.Drawing.Point(20, 83)
        Me.LblLicense.Name = "LblLicense"
        Me.LblLicense.Size = New System.Drawing.Size(350, 15)
        Me.LblLicense.TabIndex = 0
        '
        'LblCRight
        '
        Me.LblCRight.Location = New System.Drawing.Point(20, 106)
        Me.LblCRight.Name = "LblCRight"
        Me.LblCRight.Size = New System.Drawing.Size(350, 15)
        Me.LblCRight.TabIndex = 0
        '
        'LblHdr
        '
        Me.LblHdr.Location = New System.Drawing.Point(10, 13)
        Me.LblHdr.Name = "LblHdr"
        Me.LblHdr.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2007Blue
        Me.LblHdr.Size = New System.Drawing.Size(176, 37)
        Me.LblHdr.StateNormal.ShortText.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblHdr.TabIndex = 0
        Me.LblHdr.TabStop = False
        Me.LblHdr.Values.Text = "Startup Master"
        '
        'LnkEmail
        '
        Me.LnkEmail.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.HoverUnderline
        Me.LnkEmail.Location = New System.Drawing.Point(77, 171)
        Me.LnkEmail.Name = "LnkEmail"
        Me.LnkEmail.OverrideFocus.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.LnkEmail.OverrideNotVisited.ShortText.Color1 = System.Drawing.Color.MediumBlue
        Me.LnkEmail.OverridePressed.ShortText.Color1 = System.Drawing.Color.RoyalBlue
        Me.LnkEmail.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        Me.LnkEmail.Size = New System.Drawing.Size(174, 20)
        Me.LnkEmail.StateNormal.ShortText.Color1 = System.Drawing.Color.MediumBlue
        Me.LnkEmail.TabIndex = 0
        Me.LnkEmail.TabStop = False
        Me.LnkEmail.Values.Text = "support@startuptools.example"
        '
        'LnkInternet
        '
        Me.LnkInternet.LinkBehavior = ComponentFactory.Krypton.Toolkit.KryptonLinkBehavior.HoverUnderline
        Me.LnkInternet.Location = New System.Drawing.Point(77, 148)
        Me.LnkInternet.Name = "LnkInternet"
        Me.LnkInternet.OverrideFocus.DrawFocus = ComponentFactory.Krypton.Toolkit.InheritBool.[False]
        Me.LnkInternet.OverrideNotVisited.ShortText.Color1 = System.Drawing.Color.MediumBlue
        Me.LnkInternet.OverridePressed.ShortText.Color1 = System.Drawing.Color.RoyalBlue
        Me.LnkInternet.PaletteMode = ComponentFactory.Krypton.Toolkit.PaletteMode.Office2010Blue
        Me.LnkInternet.Size = New System.Drawing.Size(259, 20)
        Me.LnkInternet.StateNormal.ShortText.Color1 = System.Drawing.Color.MediumBlue
        Me.LnkInternet.TabIndex = 0
        Me.LnkInternet.TabStop = False
        Me.LnkInternet.Values.Text = "http://www.startuptools.example"
        '
        'LblInternet
        '
        Me.LblInternet.AutoSize = True
        Me.LblInternet.Location = New System.Drawing.Point(20, 150)
        Me.LblInternet.Name = "LblInternet"
        Me.LblInternet.Size = New System.Drawing.Size(52, 15)
        Me.LblInternet.TabIndex = 0
        Me.LblInternet.Text = "Website:"
        '
        'LblVersion
        '
        Me.LblVersion.Location = New System.Drawing.Point(20, 60)
        Me.LblVersion.Name = "LblVersion"
        Me.LblVersion.Size = New System.Drawing.Size(350, 15)
        Me.LblVersion.TabIndex = 0
        '
        'BtnCancel
        '
        Me.BtnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BtnCancel.Location = New System.Drawing.Point(337, 397)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(85, 25)
        Me.BtnCancel.TabIndex = 3
        Me.BtnCancel.Text = "Cancel"
        Me.BtnCancel.UseVisualStyleBackColor = True
        '
        'BtnOK
        '
        Me.BtnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(246, 397)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(85, 25)
        Me.BtnOK.TabIndex = 2
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'FrmSettings
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CancelButton = Me.BtnCancel
        Me.ClientSize = New System.Drawing.Size(434, 434)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.BtnCancel)
        Me.Controls.Add(Me.TabMain)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Startup Master Settings"
        Me.TabMain.ResumeLayout(False)
        Me.TabSettings.ResumeLayout(False)
        Me.TabSettings.PerformLayout()
        CType(Me.NumDelayBetween, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumDelayBefore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGuard.ResumeLayout(False)
        Me.TabGuard.PerformLayout()
        Me.TabAbout.ResumeLayout(False)
        Me.TabAbout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabSettings As System.Windows.Forms.TabPage
    Friend WithEvents TabAbout As System.Windows.Forms.TabPage
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents NumDelayBetween As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblDelayBetween As System.Windows.Forms.Label
    Friend WithEvents NumDelayBefore As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblDelayBefore As System.Windows.Forms.Label
    Friend WithEvents ChkMalware As System.Windows.Forms.CheckBox
    Friend WithEvents CboSearchEngine As System.Windows.Forms.ComboBox
    Friend WithEvents LblSearchEngine As System.Windows.Forms.Label
    Friend WithEvents LblEmail As System.Windows.Forms.Label
    Friend WithEvents TxtLicense As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents LinAbout As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents LblLicense As System.Windows.Forms.Label
    Friend WithEvents LblCRight As System.Windows.Forms.Label
    Friend WithEvents LblHdr As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents LnkEmail As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents LnkInternet As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents LblInternet As System.Windows.Forms.Label
    Friend WithEvents LblVersion As System.Windows.Forms.Label
    Friend WithEvents LstDelayed As System.Windows.Forms.ListBox
    Friend WithEvents LblDelayed As System.Windows.Forms.Label
    Friend WithEvents LblGeneral As System.Windows.Forms.Label
    Friend WithEvents BtnDown As System.Windows.Forms.Button
    Friend WithEvents BtnUp As System.Windows.Forms.Button
    Friend WithEvents LblDelayPriority As System.Windows.Forms.Label
    Friend WithEvents TabMain As System.Windows.Forms.TabControl
    Friend WithEvents TabGuard As System.Windows.Forms.TabPage
    Friend WithEvents ChkGuardLog As System.Windows.Forms.CheckBox
    Friend WithEvents ChkEnableGuard As System.Windows.Forms.CheckBox
    Friend WithEvents LblGuard As System.Windows.Forms.Label
    Friend WithEvents ChkMonDelStart As System.Windows.Forms.CheckBox
    Friend WithEvents ChkGuardAlert As System.Windows.Forms.CheckBox
End Class
