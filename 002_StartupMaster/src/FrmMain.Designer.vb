Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas avec l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me._kryptonManager = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me._components)
        Me._startupMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me._addMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._firstSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me._enableMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._deleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._delayMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._secondSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me._runMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.searchMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.backupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.propertiesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.openRegMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.thirdSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me._editMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._openLocationMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._fourthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me._exportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._refreshMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me._itemsCountLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.targetLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me._mainHeader = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.adButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.settingsButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me._helpButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.helpMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.supportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpMenuFirstSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.aboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.helpMenuSecondSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.updateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.upgradeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.propertiesButton = New System.Windows.Forms.ToolStripMenuItem()
        Me._viewMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me._showDetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.viewMenuFifthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.largeIconsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.viewDetailsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.viewMenuSixthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me._startupLocationsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._allStartupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._viewMenuFirstSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me._startupDirMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._startupDirUserMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._startupDirAllUsersMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._viewMenuSecondSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me._registryMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._registryUserMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._registryAllUsersMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._viewMenuThirdSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me._delayedStartupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._viewMenuFourthSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me._servicesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._tasksMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me._startupHeaderGroup = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.moreToolsButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.moreToolsMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.openRegButton = New System.Windows.Forms.ToolStripMenuItem()
        Me.guardButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.firstSeparatorButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._viewButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._secondSeparatorButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.backupButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._addButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._runButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._thirdSeparatorButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._delayButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._deleteButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._enableButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.fourthSeparatorButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._exportButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._detailsHeaderGroup = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.searchButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._collapseButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._trustedLabel = New System.Windows.Forms.Label()
        Me._companyLabel = New System.Windows.Forms.Label()
        Me._productLabel = New System.Windows.Forms.Label()
        Me._descriptionLabel = New System.Windows.Forms.Label()
        Me._detailsPictureBox = New System.Windows.Forms.PictureBox()
        Me._startupList = New System.Windows.Forms.ListView()
        Me._nameColumn = New System.Windows.Forms.ColumnHeader()
        Me._targetColumn = New System.Windows.Forms.ColumnHeader()
        Me._categoryColumn = New System.Windows.Forms.ColumnHeader()
        Me._statusColumn = New System.Windows.Forms.ColumnHeader()
        Me._typeColumn = New System.Windows.Forms.ColumnHeader()
        Me._existsColumn = New System.Windows.Forms.ColumnHeader()
        Me._trustedColumn = New System.Windows.Forms.ColumnHeader()
        Me._saveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.fadeTimer = New System.Windows.Forms.Timer(Me._components)
        Me.separatorButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me._startupMenu.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.helpMenu.SuspendLayout()
        Me._viewMenu.SuspendLayout()
        CType(Me._startupHeaderGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._startupHeaderGroup.Panel.SuspendLayout()
        Me._startupHeaderGroup.SuspendLayout()
        Me.moreToolsMenu.SuspendLayout()
        CType(Me._detailsHeaderGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._detailsHeaderGroup.Panel.SuspendLayout()
        Me._detailsHeaderGroup.SuspendLayout()
        CType(Me._detailsPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_kryptonManager
        '
        Me._kryptonManager.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2010Silver
        '
        '_startupMenu
        '
        Me._startupMenu.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!)
        Me._startupMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._addMenuItem, Me._firstSeparator, Me._enableMenuItem, Me._deleteMenuItem, Me._delayMenuItem, Me._secondSeparator, Me._runMenuItem, Me.searchMenuItem, Me.backupMenuItem, Me.propertiesMenuItem, Me.openRegMenuItem, Me.thirdSeparator, Me._editMenuItem, Me._openLocationMenuItem, Me._fourthSeparator, Me._exportMenuItem, Me._refreshMenuItem})
        Me._startupMenu.Name = StringLookup.GetString(-684253098)
        Me._startupMenu.Size = New System.Drawing.Size(162, 314)
        '
        '_addMenuItem
        '
        Me._addMenuItem.Name = StringLookup.GetString(-684253083)
        Me._addMenuItem.Size = New System.Drawing.Size(161, 22)
        Me._addMenuItem.Text = StringLookup.GetString(-684253080)
        '
        '_firstSeparator
        '
        Me._firstSeparator.Name = StringLookup.GetString(-684253059)
        Me._firstSeparator.Size = New System.Drawing.Size(158, 6)
        '
        '_enableMenuItem
        '
        Me._enableMenuItem.Name = StringLookup.GetString(-684249216)
        Me._enableMenuItem.Size = New System.Drawing.Size(161, 22)
        Me._enableMenuItem.Text = StringLookup.GetString(-684249200)
        '
        '_deleteMenuItem
        '
        Me._deleteMenuItem.Name = StringLookup.GetString(-684249182)
        Me._deleteMenuItem.Size = New System.Drawing.Size(161, 22)
        Me._deleteMenuItem.Text = StringLookup.GetString(-684249166)
        '
        '_delayMenuItem
        '
        Me._delayMenuItem.Name = StringLookup.GetString(-684249147)
        Me._delayMenuItem.Size = New System.Drawing.Size(161, 22)
        Me._delayMenuItem.Text = StringLookup.GetString(-684249130)
        '
        '_secondSeparator
        '
        Me._secondSeparator.Name = StringLookup.GetString(-684249127)
        Me._secondSeparator.Size = New System.Drawing.Size(158, 6)
        '
        '_runMenuItem
        '
        Me._runMenuItem.Name = StringLookup.GetString(-684249108)
        Me._runMenuItem.Size = New System.Drawing.Size(161, 22)
        Me._runMenuItem.Text = StringLookup.GetString(-684249089)
        '
        'searchMenuItem
        '
        Me.searchMenuItem.Name = StringLookup.GetString(-684249340)
        Me.searchMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.searchMenuItem.Text = StringLookup.GetString(-684249322)
        '
        'backupMenuItem
        '
        Me.backupMenuItem.Name = StringLookup.GetString(-684249318)
        Me.backupMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.backupMenuItem.Text = StringLookup.GetString(-684249302)
        '
        'propertiesMenuItem
        '
        Me.propertiesMenuItem.Name = StringLookup.GetString(-684249284)
        Me.propertiesMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.propertiesMenuItem.Text = StringLookup.GetString(-684249272)
        '
        'openRegMenuItem
        '
        Me.openRegMenuItem.Name = StringLookup.GetString(-684249242)
        Me.openRegMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.openRegMenuItem.Text = StringLookup.GetString(-684249227)
        '
        'thirdSeparator
        '
        Me.thirdSeparator.Name = StringLookup.GetString(-684249459)
        Me.thirdSeparator.Size = New System.Drawing.Size(158, 6)
        '
        '_editMenuItem
        '
        Me._editMenuItem.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._editMenuItem.Name = StringLookup.GetString(-684249456)
        Me._editMenuItem.Size = New System.Drawing.Size(161, 22)
        Me._editMenuItem.Text = StringLookup.GetString(-684249440)
        '
        '_openLocationMenuItem
        '
        Me._openLocationMenuItem.Name = StringLookup.GetString(-684249415)
        Me._openLocationMenuItem.Size = New System.Drawing.Size(161, 22)
        Me._openLocationMenuItem.Text = StringLookup.GetString(-684249389)
        '
        '_fourthSeparator
        '
        Me._fourthSeparator.Name = StringLookup.GetString(-684249362)
        Me._fourthSeparator.Size = New System.Drawing.Size(158, 6)
        '
        '_exportMenuItem
        '
        Me._exportMenuItem.Name = StringLookup.GetString(-684249359)
        Me._exportMenuItem.Size = New System.Drawing.Size(161, 22)
        Me._exportMenuItem.Text = StringLookup.GetString(-684249599)
        '
        '_refreshMenuItem
        '
        Me._refreshMenuItem.Name = StringLookup.GetString(-684249581)
        Me._refreshMenuItem.Size = New System.Drawing.Size(161, 22)
        Me._refreshMenuItem.Text = StringLookup.GetString(-684249566)
        '
        'StatusBar
        '
        Me.StatusBar.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!)
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._itemsCountLabel, Me.targetLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 582)
        Me.StatusBar.Name = StringLookup.GetString(-684249548)
        Me.StatusBar.Size = New System.Drawing.Size(784, 22)
        Me.StatusBar.TabIndex = 0
        '
        '_itemsCountLabel
        '
        Me._itemsCountLabel.Name = StringLookup.GetString(-684249532)
        Me._itemsCountLabel.Size = New System.Drawing.Size(0, 17)
        '
        'targetLabel
        '
        Me.targetLabel.Name = StringLookup.GetString(-684251883)
        Me.targetLabel.Size = New System.Drawing.Size(769, 17)
        Me.targetLabel.Spring = True
        Me.targetLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_mainHeader
        '
        Me._mainHeader.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.adButton, Me.settingsButton, Me._helpButton})
        Me._mainHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me._mainHeader.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me._mainHeader.Location = New System.Drawing.Point(0, 0)
        Me._mainHeader.Name = StringLookup.GetString(-684251956)
        Me._mainHeader.Size = New System.Drawing.Size(784, 49)
        Me._mainHeader.StateNormal.Back.ColorStyle = CType(11, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me._mainHeader.StateNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom
        Me._mainHeader.StateNormal.Content.Padding = New System.Windows.Forms.Padding(10, 3, -1, 3)
        Me._mainHeader.StateNormal.Content.ShortText.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._mainHeader.TabIndex = 0
        Me._mainHeader.TabStop = False
        Me._mainHeader.Values.Description = ""
        Me._mainHeader.Values.Heading = StringLookup.GetString(-684249518)
        Me._mainHeader.Values.Image = CType(resources.GetObject(StringLookup.GetString(-684249492)), System.Drawing.Image)
        '
        'adButton
        '
        Me.adButton.Image = CType(resources.GetObject(StringLookup.GetString(-684249727)), System.Drawing.Image)
        Me.adButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.adButton.Text = StringLookup.GetString(-684249697)
        Me.adButton.UniqueName = ""
        '
        'settingsButton
        '
        Me.settingsButton.Image = CType(resources.GetObject(StringLookup.GetString(-684249685)), System.Drawing.Image)
        Me.settingsButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.settingsButton.Text = StringLookup.GetString(-684249661)
        Me.settingsButton.UniqueName = ""
        '
        '_helpButton
        '
        Me._helpButton.ContextMenuStrip = Me.helpMenu
        Me._helpButton.Image = CType(resources.GetObject(StringLookup.GetString(-684249645)), System.Drawing.Image)
        Me._helpButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me._helpButton.Text = StringLookup.GetString(-684249617)
        Me._helpButton.UniqueName = ""
        '
        'helpMenu
        '
        Me.helpMenu.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!)
        Me.helpMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.supportMenuItem, Me.helpMenuFirstSeparator, Me.aboutMenuItem, Me.helpMenuSecondSeparator, Me.updateMenuItem, Me.upgradeMenuItem})
        Me.helpMenu.Name = StringLookup.GetString(-684249616)
        Me.helpMenu.Size = New System.Drawing.Size(174, 126)
        '
        'supportMenuItem
        '
        Me.supportMenuItem.Name = StringLookup.GetString(-684249854)
        Me.supportMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.supportMenuItem.Text = StringLookup.GetString(-684249839)
        '
        'helpMenuFirstSeparator
        '
        Me.helpMenuFirstSeparator.Name = StringLookup.GetString(-684249812)
        Me.helpMenuFirstSeparator.Size = New System.Drawing.Size(170, 6)
        '
        'aboutMenuItem
        '
        Me.aboutMenuItem.Name = StringLookup.GetString(-684249800)
        Me.aboutMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.aboutMenuItem.Text = StringLookup.GetString(-684249769)
        '
        'helpMenuSecondSeparator
        '
        Me.helpMenuSecondSeparator.Name = StringLookup.GetString(-684249746)
        Me.helpMenuSecondSeparator.Size = New System.Drawing.Size(170, 6)
        '
        'updateMenuItem
        '
        Me.updateMenuItem.Name = StringLookup.GetString(-684249734)
        Me.updateMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.updateMenuItem.Text = StringLookup.GetString(-684249974)
        '
        'upgradeMenuItem
        '
        Me.upgradeMenuItem.Name = StringLookup.GetString(-684249950)
        Me.upgradeMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.upgradeMenuItem.Text = StringLookup.GetString(-684249933)
        '
        'propertiesButton
        '
        Me.propertiesButton.Name = StringLookup.GetString(-684249913)
        Me.propertiesButton.Size = New System.Drawing.Size(136, 22)
        Me.propertiesButton.Text = StringLookup.GetString(-684249272)
        '
        '_viewMenu
        '
        Me._viewMenu.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!)
        Me._viewMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._showDetailsMenuItem, Me.viewMenuFifthSeparator, Me.largeIconsMenuItem, Me.viewDetailsMenuItem, Me.tileMenuItem, Me.viewMenuSixthSeparator, Me._startupLocationsMenuItem})
        Me._viewMenu.Name = StringLookup.GetString(-684249901)
        Me._viewMenu.Size = New System.Drawing.Size(167, 126)
        '
        '_showDetailsMenuItem
        '
        Me._showDetailsMenuItem.Checked = True
        Me._showDetailsMenuItem.CheckOnClick = True
        Me._showDetailsMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me._showDetailsMenuItem.Name = StringLookup.GetString(-684249883)
        Me._showDetailsMenuItem.Size = New System.Drawing.Size(166, 22)
        Me._showDetailsMenuItem.Text = StringLookup.GetString(-684249872)
        '
        'viewMenuFifthSeparator
        '
        Me.viewMenuFifthSeparator.Name = StringLookup.GetString(-684250099)
        Me.viewMenuFifthSeparator.Size = New System.Drawing.Size(163, 6)
        '
        'largeIconsMenuItem
        '
        Me.largeIconsMenuItem.Name = StringLookup.GetString(-684250087)
        Me.largeIconsMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.largeIconsMenuItem.Text = StringLookup.GetString(-684250063)
        '
        'viewDetailsMenuItem
        '
        Me.viewDetailsMenuItem.Name = StringLookup.GetString(-684250033)
        Me.viewDetailsMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.viewDetailsMenuItem.Text = StringLookup.GetString(-684250022)
        '
        'tileMenuItem
        '
        Me.tileMenuItem.Name = StringLookup.GetString(-684250004)
        Me.tileMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.tileMenuItem.Text = StringLookup.GetString(-684249990)
        '
        'viewMenuSixthSeparator
        '
        Me.viewMenuSixthSeparator.Name = StringLookup.GetString(-684250226)
        Me.viewMenuSixthSeparator.Size = New System.Drawing.Size(163, 6)
        '
        '_startupLocationsMenuItem
        '
        Me._startupLocationsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._allStartupMenuItem, Me._viewMenuFirstSeparator, Me._startupDirMenuItem, Me._startupDirUserMenuItem, Me._startupDirAllUsersMenuItem, Me._viewMenuSecondSeparator, Me._registryMenuItem, Me._registryUserMenuItem, Me._registryAllUsersMenuItem, Me._viewMenuThirdSeparator, Me._delayedStartupMenuItem, Me._viewMenuFourthSeparator, Me._servicesMenuItem, Me._tasksMenuItem})
        Me._startupLocationsMenuItem.Name = StringLookup.GetString(-684250214)
        Me._startupLocationsMenuItem.Size = New System.Drawing.Size(166, 22)
        Me._startupLocationsMenuItem.Text = StringLookup.GetString(-684250192)
        '
        '_allStartupMenuItem
        '
        Me._allStartupMenuItem.Name = StringLookup.GetString(-684250168)
        Me._allStartupMenuItem.Size = New System.Drawing.Size(220, 22)
        Me._allStartupMenuItem.Text = StringLookup.GetString(-684250140)
        '
        '_viewMenuFirstSeparator
        '
        Me._viewMenuFirstSeparator.Name = StringLookup.GetString(-684250116)
        Me._viewMenuFirstSeparator.Size = New System.Drawing.Size(217, 6)
        '
        '_startupDirMenuItem
        '
        Me._startupDirMenuItem.Name = StringLookup.GetString(-684250360)
        Me._startupDirMenuItem.Size = New System.Drawing.Size(220, 22)
        Me._startupDirMenuItem.Text = StringLookup.GetString(-684250332)
        '
        '_startupDirUserMenuItem
        '
        Me._startupDirUserMenuItem.Name = StringLookup.GetString(-684250299)
        Me._startupDirUserMenuItem.Size = New System.Drawing.Size(220, 22)
        Me._startupDirUserMenuItem.Text = StringLookup.GetString(-684251300)
        '
        '_startupDirAllUsersMenuItem
        '
        Me._startupDirAllUsersMenuItem.Name = StringLookup.GetString(-684250273)
        Me._startupDirAllUsersMenuItem.Size = New System.Drawing.Size(220, 22)
        Me._startupDirAllUsersMenuItem.Text = StringLookup.GetString(-684251271)
        '
        '_viewMenuSecondSeparator
        '
        Me._viewMenuSecondSeparator.Name = StringLookup.GetString(-684250263)
        Me._viewMenuSecondSeparator.Size = New System.Drawing.Size(217, 6)
        '
        '_registryMenuItem
        '
        Me._registryMenuItem.Name = StringLookup.GetString(-684250491)
        Me._registryMenuItem.Size = New System.Drawing.Size(220, 22)
        Me._registryMenuItem.Text = StringLookup.GetString(-684250477)
        '
        '_registryUserMenuItem
        '
        Me._registryUserMenuItem.Name = StringLookup.GetString(-684250454)
        Me._registryUserMenuItem.Size = New System.Drawing.Size(220, 22)
        Me._registryUserMenuItem.Text = StringLookup.GetString(-684250426)
        '
        '_registryAllUsersMenuItem
        '
        Me._registryAllUsersMenuItem.Name = StringLookup.GetString(-684250407)
        Me._registryAllUsersMenuItem.Size = New System.Drawing.Size(220, 22)
        Me._registryAllUsersMenuItem.Text = StringLookup.GetString(-684250379)
        '
        '_viewMenuThirdSeparator
        '
        Me._viewMenuThirdSeparator.Name = StringLookup.GetString(-684250613)
        Me._viewMenuThirdSeparator.Size = New System.Drawing.Size(217, 6)
        '
        '_delayedStartupMenuItem
        '
        Me._delayedStartupMenuItem.Name = StringLookup.GetString(-684250585)
        Me._delayedStartupMenuItem.Size = New System.Drawing.Size(220, 22)
        Me._delayedStartupMenuItem.Text = StringLookup.GetString(-684250561)
        '
        '_viewMenuFourthSeparator
        '
        Me._viewMenuFourthSeparator.Name = StringLookup.GetString(-684250541)
        Me._viewMenuFourthSeparator.Size = New System.Drawing.Size(217, 6)
        '
        '_servicesMenuItem
        '
        Me._servicesMenuItem.Name = StringLookup.GetString(-684250513)
        Me._servicesMenuItem.Size = New System.Drawing.Size(220, 22)
        Me._servicesMenuItem.Text = StringLookup.GetString(-684250499)
        '
        '_tasksMenuItem
        '
        Me._tasksMenuItem.Name = StringLookup.GetString(-684250730)
        Me._tasksMenuItem.Size = New System.Drawing.Size(220, 22)
        Me._tasksMenuItem.Text = StringLookup.GetString(-684250713)
        '
        '_startupHeaderGroup
        '
        Me._startupHeaderGroup.AllowButtonSpecToolTips = True
        Me._startupHeaderGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._startupHeaderGroup.AutoCollapseArrow = False
        Me._startupHeaderGroup.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.guardButton, Me.firstSeparatorButton, Me._viewButton, Me._secondSeparatorButton, Me.moreToolsButton, Me.backupButton, Me._addButton, Me._runButton, Me._thirdSeparatorButton, Me._delayButton, Me._deleteButton, Me._enableButton, Me.fourthSeparatorButton, Me._exportButton, Me.separatorButton})
        Me._startupHeaderGroup.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me._startupHeaderGroup.HeaderVisibleSecondary = False
        Me._startupHeaderGroup.Location = New System.Drawing.Point(12, 60)
        Me._startupHeaderGroup.Name = StringLookup.GetString(-684250703)
        '
        '_startupHeaderGroup.Panel
        '
        Me._startupHeaderGroup.Panel.Controls.Add(Me._detailsHeaderGroup)
        Me._startupHeaderGroup.Panel.Controls.Add(Me._startupList)
        Me._startupHeaderGroup.Size = New System.Drawing.Size(760, 510)
        Me._startupHeaderGroup.StateNormal.Border.Rounding = 2
        Me._startupHeaderGroup.StateNormal.HeaderPrimary.Back.ColorStyle = CType(29, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me._startupHeaderGroup.StateNormal.HeaderPrimary.Border.Rounding = 2
        Me._startupHeaderGroup.TabIndex = 1
        Me._startupHeaderGroup.ValuesPrimary.Heading = ""
        Me._startupHeaderGroup.ValuesPrimary.Image = Nothing
        Me._startupHeaderGroup.ValuesSecondary.Heading = ""
        '
        'moreToolsButton
        '
        Me.moreToolsButton.ContextMenuStrip = Me.moreToolsMenu
        Me.moreToolsButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.moreToolsButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.moreToolsButton.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowDown
        Me.moreToolsButton.UniqueName = ""
        '
        'moreToolsMenu
        '
        Me.moreToolsMenu.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!)
        Me.moreToolsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.propertiesButton, Me.openRegButton})
        Me.moreToolsMenu.Name = StringLookup.GetString(-684250688)
        Me.moreToolsMenu.ShowImageMargin = False
        Me.moreToolsMenu.Size = New System.Drawing.Size(137, 48)
        '
        'openRegButton
        '
        Me.openRegButton.Name = StringLookup.GetString(-684250659)
        Me.openRegButton.Size = New System.Drawing.Size(136, 22)
        Me.openRegButton.Text = StringLookup.GetString(-684249227)
        '
        'guardButton
        '
        Me.guardButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.guardButton.Image = CType(resources.GetObject(StringLookup.GetString(-684250644)), System.Drawing.Image)
        Me.guardButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.guardButton.Text = StringLookup.GetString(-684250873)
        Me.guardButton.ToolTipBody = StringLookup.GetString(-684250863)
        Me.guardButton.UniqueName = ""
        '
        'firstSeparatorButton
        '
        Me.firstSeparatorButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.firstSeparatorButton.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.firstSeparatorButton.Text = StringLookup.GetString(-684252316)
        Me.firstSeparatorButton.UniqueName = ""
        '
        '_viewButton
        '
        Me._viewButton.ContextMenuStrip = Me._viewMenu
        Me._viewButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me._viewButton.Image = CType(resources.GetObject(StringLookup.GetString(-684250799)), System.Drawing.Image)
        Me._viewButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me._viewButton.Text = StringLookup.GetString(-684250771)
        Me._viewButton.UniqueName = ""
        '
        '_secondSeparatorButton
        '
        Me._secondSeparatorButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me._secondSeparatorButton.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me._secondSeparatorButton.Text = StringLookup.GetString(-684252316)
        Me._secondSeparatorButton.UniqueName = ""
        '
        'backupButton
        '
        Me.backupButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.backupButton.Image = CType(resources.GetObject(StringLookup.GetString(-684250767)), System.Drawing.Image)
        Me.backupButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.backupButton.Text = StringLookup.GetString(-684250997)
        Me.backupButton.ToolTipBody = StringLookup.GetString(-684250980)
        Me.backupButton.UniqueName = ""
        '
        '_addButton
        '
        Me._addButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me._addButton.Image = CType(resources.GetObject(StringLookup.GetString(-684250935)), System.Drawing.Image)
        Me._addButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me._addButton.Text = StringLookup.GetString(-684250907)
        Me._addButton.ToolTipBody = StringLookup.GetString(-684250904)
        Me._addButton.UniqueName = ""
        '
        '_runButton
        '
        Me._runButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me._runButton.Image = CType(resources.GetObject(StringLookup.GetString(-684251097)), System.Drawing.Image)
        Me._runButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me._runButton.Text = StringLookup.GetString(-684251084)
        Me._runButton.ToolTipBody = StringLookup.GetString(-684251080)
        Me._runButton.UniqueName = ""
        '
        '_thirdSeparatorButton
        '
        Me._thirdSeparatorButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me._thirdSeparatorButton.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me._thirdSeparatorButton.Text = StringLookup.GetString(-684252316)
        Me._thirdSeparatorButton.UniqueName = ""
        '
        '_delayButton
        '
        Me._delayButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me._delayButton.Image = CType(resources.GetObject(StringLookup.GetString(-684251026)), System.Drawing.Image)
        Me._delayButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me._delayButton.Text = StringLookup.GetString(-684251015)
        Me._delayButton.ToolTipBody = StringLookup.GetString(-684247157)
        Me._delayButton.UniqueName = ""
        '
        '_deleteButton
        '
        Me._deleteButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me._deleteButton.Image = CType(resources.GetObject(StringLookup.GetString(-684247084)), System.Drawing.Image)
        Me._deleteButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me._deleteButton.Text = StringLookup.GetString(-684247058)
        Me._deleteButton.ToolTipBody = StringLookup.GetString(-684247056)
        Me._deleteButton.UniqueName = ""
        '
        '_enableButton
        '
        Me._enableButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me._enableButton.Image = StringResources.ButtonImage
        Me._enableButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me._enableButton.Text = StringLookup.GetString(-684247254)
        Me._enableButton.ToolTipBody = StringLookup.GetString(-684247237)
        Me._enableButton.UniqueName = ""
        '
        'fourthSeparatorButton
        '
        Me.fourthSeparatorButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.fourthSeparatorButton.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.fourthSeparatorButton.Text = StringLookup.GetString(-684252316)
        Me.fourthSeparatorButton.UniqueName = ""
        '
        '_exportButton
        '
        Me._exportButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me._exportButton.Image = CType(resources.GetObject(StringLookup.GetString(-684247176)), System.Drawing.Image)
        Me._exportButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me._exportButton.Text = StringLookup.GetString(-684247403)
        Me._exportButton.ToolTipBody = StringLookup.GetString(-684247399)
        Me._exportButton.UniqueName = ""
        '
        '_detailsHeaderGroup
        '
        Me._detailsHeaderGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._detailsHeaderGroup.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.searchButton, Me._collapseButton})
        Me._detailsHeaderGroup.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me._detailsHeaderGroup.HeaderVisibleSecondary = False
        Me._detailsHeaderGroup.Location = New System.Drawing.Point(8, 348)
        Me._detailsHeaderGroup.Name = StringLookup.GetString(-684247354)
        '
        '_detailsHeaderGroup.Panel
        '
        Me._detailsHeaderGroup.Panel.Controls.Add(Me._trustedLabel)
        Me._detailsHeaderGroup.Panel.Controls.Add(Me._companyLabel)
        Me._detailsHeaderGroup.Panel.Controls.Add(Me._productLabel)
        Me._detailsHeaderGroup.Panel.Controls.Add(Me._descriptionLabel)
        Me._detailsHeaderGroup.Panel.Controls.Add(Me._detailsPictureBox)
        Me._detailsHeaderGroup.Size = New System.Drawing.Size(740, 120)
        Me._detailsHeaderGroup.StateNormal.Border.Rounding = 2
        Me._detailsHeaderGroup.StateNormal.HeaderPrimary.Back.ColorStyle = CType(29, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me._detailsHeaderGroup.StateNormal.HeaderPrimary.Border.Rounding = 2
        Me._detailsHeaderGroup.StateNormal.HeaderPrimary.Content.ShortText.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._detailsHeaderGroup.TabIndex = 0
        Me._detailsHeaderGroup.ValuesPrimary.Heading = StringLookup.GetString(-684247339)
        Me._detailsHeaderGroup.ValuesPrimary.Image = Nothing
        Me._detailsHeaderGroup.ValuesSecondary.Heading = ""
        '
        'searchButton
        '
        Me.searchButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.searchButton.Image = CType(resources.GetObject(StringLookup.GetString(-684247327)), System.Drawing.Image)
        Me.searchButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.searchButton.Text = StringLookup.GetString(-684247301)
        Me.searchButton.ToolTipBody = StringLookup.GetString(-684247539)
        Me.searchButton.UniqueName = ""
        '
        '_collapseButton
        '
        Me._collapseButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me._collapseButton.Type = CType(22, ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle)
        Me._collapseButton.UniqueName = ""
        '
        '_trustedLabel
        '
        Me._trustedLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._trustedLabel.BackColor = System.Drawing.Color.White
        Me._trustedLabel.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._trustedLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._trustedLabel.Location = New System.Drawing.Point(625, 51)
        Me._trustedLabel.Name = StringLookup.GetString(-684247482)
        Me._trustedLabel.Size = New System.Drawing.Size(105, 32)
        Me._trustedLabel.TabIndex = 0
        Me._trustedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._trustedLabel.Visible = False
        '
        '_companyLabel
        '
        Me._companyLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._companyLabel.BackColor = System.Drawing.Color.White
        Me._companyLabel.Location = New System.Drawing.Point(60, 62)
        Me._companyLabel.Name = StringLookup.GetString(-684247467)
        Me._companyLabel.Size = New System.Drawing.Size(540, 15)
        Me._companyLabel.TabIndex = 0
        '
        '_productLabel
        '
        Me._productLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._productLabel.BackColor = System.Drawing.Color.White
        Me._productLabel.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._productLabel.Location = New System.Drawing.Point(60, 14)
        Me._productLabel.Name = StringLookup.GetString(-684247452)
        Me._productLabel.Size = New System.Drawing.Size(540, 15)
        Me._productLabel.TabIndex = 0
        '
        '_descriptionLabel
        '
        Me._descriptionLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._descriptionLabel.BackColor = System.Drawing.Color.White
        Me._descriptionLabel.Location = New System.Drawing.Point(60, 38)
        Me._descriptionLabel.Name = StringLookup.GetString(-684247437)
        Me._descriptionLabel.Size = New System.Drawing.Size(540, 15)
        Me._descriptionLabel.TabIndex = 0
        '
        '_detailsPictureBox
        '
        Me._detailsPictureBox.BackColor = System.Drawing.Color.White
        Me._detailsPictureBox.ErrorImage = Nothing
        Me._detailsPictureBox.InitialImage = Nothing
        Me._detailsPictureBox.Location = New System.Drawing.Point(12, 12)
        Me._detailsPictureBox.Name = StringLookup.GetString(-684247666)
        Me._detailsPictureBox.Size = New System.Drawing.Size(32, 32)
        Me._detailsPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._detailsPictureBox.TabIndex = 0
        Me._detailsPictureBox.TabStop = False
        '
        '_startupList
        '
        Me._startupList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._startupList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._nameColumn, Me._targetColumn, Me._categoryColumn, Me._statusColumn, Me._typeColumn, Me._existsColumn, Me._trustedColumn})
        Me._startupList.ContextMenuStrip = Me._startupMenu
        Me._startupList.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._startupList.FullRowSelect = True
        Me._startupList.GridLines = True
        Me._startupList.HideSelection = False
        Me._startupList.Location = New System.Drawing.Point(8, 9)
        Me._startupList.MultiSelect = False
        Me._startupList.Name = StringLookup.GetString(-684247651)
        Me._startupList.Size = New System.Drawing.Size(740, 333)
        Me._startupList.TabIndex = 1
        Me._startupList.UseCompatibleStateImageBehavior = False
        Me._startupList.View = System.Windows.Forms.View.Details
        '
        '_nameColumn
        '
        Me._nameColumn.Text = StringLookup.GetString(-684247636)
        Me._nameColumn.Width = 100
        '
        '_targetColumn
        '
        Me._targetColumn.Text = StringLookup.GetString(-684247631)
        Me._targetColumn.Width = 150
        '
        '_categoryColumn
        '
        Me._categoryColumn.Text = StringLookup.GetString(-684247612)
        Me._categoryColumn.Width = 180
        '
        '_statusColumn
        '
        Me._statusColumn.Text = StringLookup.GetString(-684247595)
        Me._statusColumn.Width = 80
        '
        '_typeColumn
        '
        Me._typeColumn.Text = StringLookup.GetString(-684247592)
        Me._typeColumn.Width = 70
        '
        '_existsColumn
        '
        Me._existsColumn.Text = StringLookup.GetString(-684247571)
        '
        '_trustedColumn
        '
        Me._trustedColumn.Text = StringLookup.GetString(-684247568)
        Me._trustedColumn.Width = 70
        '
        '_saveFileDialog
        '
        Me._saveFileDialog.DefaultExt = StringLookup.GetString(-684247807)
        Me._saveFileDialog.Filter = StringLookup.GetString(-684247786)
        Me._saveFileDialog.Title = StringLookup.GetString(-684247776)
        '
        'fadeTimer
        '
        Me.fadeTimer.Enabled = True
        Me.fadeTimer.Interval = 50
        '
        'separatorButton
        '
        Me.separatorButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.separatorButton.Enabled = ComponentFactory.Krypton.Toolkit.ButtonEnabled.[False]
        Me.separatorButton.UniqueName = ""
        '
        'FrmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(784, 604)
        Me.Controls.Add(Me._mainHeader)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me._startupHeaderGroup)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject(StringLookup.GetString(-684247742)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(800, 640)
        Me.Name = StringLookup.GetString(-684247727)
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringLookup.GetString(-684247709)
        Me._startupMenu.ResumeLayout(False)
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.helpMenu.ResumeLayout(False)
        Me._viewMenu.ResumeLayout(False)
        Me._startupHeaderGroup.Panel.ResumeLayout(False)
        CType(Me._startupHeaderGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me._startupHeaderGroup.ResumeLayout(False)
        Me.moreToolsMenu.ResumeLayout(False)
        Me._detailsHeaderGroup.Panel.ResumeLayout(False)
        CType(Me._detailsHeaderGroup, System.ComponentModel.ISupportInitialize).EndInit()
        Me._detailsHeaderGroup.ResumeLayout(False)
        CType(Me._detailsPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
