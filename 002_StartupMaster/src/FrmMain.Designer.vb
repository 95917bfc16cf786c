Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas avec l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.KitManager = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me._components)
        Me.TrayContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.MenuItemThirteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorOne = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemSixteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSeventeen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemOne = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeaderSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemNineteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemEighteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScanMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeselectMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorTwo = New System.Windows.Forms.ToolStripSeparator()
        Me.StartupMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwenty = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorTwo = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemFourteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwo = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBar = New System.Windows.Forms.StatusStrip()
        Me.StatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusTextLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.HeaderPanel = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.HelpButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.OptionsButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.AnyButtonSpec = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny()
        Me.TrayMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.LinkMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorOne = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorThree = New System.Windows.Forms.ToolStripSeparator()
        Me.WebsiteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FilterMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.CheckedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorFour = New System.Windows.Forms.ToolStripSeparator()
        Me.ToggleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunNowMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowOnStartMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeparatorFive = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemThree = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemTwelve = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorThree = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemSix = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemFour = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemFive = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorFour = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemNine = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemSeven = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemEight = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorFive = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemFifteen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSeparatorSix = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuItemTen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuItemEleven = New System.Windows.Forms.ToolStripMenuItem()
        Me.HeaderGroupOne = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.HeaderGroupButtonThree = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ListMenu = New System.Windows.Forms.ContextMenuStrip(Me._components)
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProtectHeaderButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.HeaderGroupButtonOne = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecTen = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecNine = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ScanHeaderButton = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecOne = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecTwo = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecThree = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecSeven = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecFour = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecFive = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.FooterHeaderGroup = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecSix = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.HeaderGroupTwo = New ComponentFactory.Krypton.Toolkit.KryptonHeaderGroup()
        Me.HeaderGroupButtonTwo = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.ButtonSpecEight = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.InfoLabel = New System.Windows.Forms.Label()
        Me.DetailLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.LogoPicture = New System.Windows.Forms.PictureBox()
        Me.FileList = New System.Windows.Forms.ListView()
        Me.ColumnHeaderOne = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderTwo = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderSeven = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderThree = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderFive = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderFour = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeaderSix = New System.Windows.Forms.ColumnHeader()
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog()
        Me.FadeTimer = New System.Windows.Forms.Timer(Me._components)
        Me.ResultsHeaderGroup = New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup()
        Me.TrayContextMenu.SuspendLayout()
        Me.StatusBar.SuspendLayout()
        Me.TrayMenu.SuspendLayout()
        Me.ContextMenu.SuspendLayout()
        CType(Me.HeaderGroupOne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderGroupOne.Panel.SuspendLayout()
        Me.HeaderGroupOne.SuspendLayout()
        Me.ListMenu.SuspendLayout()
        CType(Me.HeaderGroupTwo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HeaderGroupTwo.Panel.SuspendLayout()
        Me.HeaderGroupTwo.SuspendLayout()
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'KitManager
        '
        Me.KitManager.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2010Silver
        '
        'TrayContextMenu
        '
        Me.TrayContextMenu.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!)
        Me.TrayContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemThirteen, Me.MenuSeparatorOne, Me.MenuItemSixteen, Me.MenuItemSeventeen, Me.MenuItemOne, Me.HeaderSeparator, Me.MenuItemNineteen, Me.MenuItemEighteen, Me.ScanMenuItem, Me.ReportMenuItem, Me.DeselectMenuItem, Me.SeparatorTwo, Me.StartupMenuItem, Me.MenuItemTwenty, Me.MenuSeparatorTwo, Me.MenuItemFourteen, Me.MenuItemTwo})
        Me.TrayContextMenu.Name = StringLookup.GetString(-684253098)
        Me.TrayContextMenu.Size = New System.Drawing.Size(162, 314)
        '
        'MenuItemThirteen
        '
        Me.MenuItemThirteen.Name = StringLookup.GetString(-684253083)
        Me.MenuItemThirteen.Size = New System.Drawing.Size(161, 22)
        Me.MenuItemThirteen.Text = StringLookup.GetString(-684253080)
        '
        'MenuSeparatorOne
        '
        Me.MenuSeparatorOne.Name = StringLookup.GetString(-684253059)
        Me.MenuSeparatorOne.Size = New System.Drawing.Size(158, 6)
        '
        'MenuItemSixteen
        '
        Me.MenuItemSixteen.Name = StringLookup.GetString(-684249216)
        Me.MenuItemSixteen.Size = New System.Drawing.Size(161, 22)
        Me.MenuItemSixteen.Text = StringLookup.GetString(-684249200)
        '
        'MenuItemSeventeen
        '
        Me.MenuItemSeventeen.Name = StringLookup.GetString(-684249182)
        Me.MenuItemSeventeen.Size = New System.Drawing.Size(161, 22)
        Me.MenuItemSeventeen.Text = StringLookup.GetString(-684249166)
        '
        'MenuItemOne
        '
        Me.MenuItemOne.Name = StringLookup.GetString(-684249147)
        Me.MenuItemOne.Size = New System.Drawing.Size(161, 22)
        Me.MenuItemOne.Text = StringLookup.GetString(-684249130)
        '
        'HeaderSeparator
        '
        Me.HeaderSeparator.Name = StringLookup.GetString(-684249127)
        Me.HeaderSeparator.Size = New System.Drawing.Size(158, 6)
        '
        'MenuItemNineteen
        '
        Me.MenuItemNineteen.Name = StringLookup.GetString(-684249108)
        Me.MenuItemNineteen.Size = New System.Drawing.Size(161, 22)
        Me.MenuItemNineteen.Text = StringLookup.GetString(-684249089)
        '
        'MenuItemEighteen
        '
        Me.MenuItemEighteen.Name = StringLookup.GetString(-684249340)
        Me.MenuItemEighteen.Size = New System.Drawing.Size(161, 22)
        Me.MenuItemEighteen.Text = StringLookup.GetString(-684249322)
        '
        'ScanMenuItem
        '
        Me.ScanMenuItem.Name = StringLookup.GetString(-684249318)
        Me.ScanMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ScanMenuItem.Text = StringLookup.GetString(-684249302)
        '
        'ReportMenuItem
        '
        Me.ReportMenuItem.Name = StringLookup.GetString(-684249284)
        Me.ReportMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ReportMenuItem.Text = StringLookup.GetString(-684249272)
        '
        'DeselectMenuItem
        '
        Me.DeselectMenuItem.Name = StringLookup.GetString(-684249242)
        Me.DeselectMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.DeselectMenuItem.Text = StringLookup.GetString(-684249227)
        '
        'SeparatorTwo
        '
        Me.SeparatorTwo.Name = StringLookup.GetString(-684249459)
        Me.SeparatorTwo.Size = New System.Drawing.Size(158, 6)
        '
        'StartupMenuItem
        '
        Me.StartupMenuItem.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StartupMenuItem.Name = StringLookup.GetString(-684249456)
        Me.StartupMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.StartupMenuItem.Text = StringLookup.GetString(-684249440)
        '
        'MenuItemTwenty
        '
        Me.MenuItemTwenty.Name = StringLookup.GetString(-684249415)
        Me.MenuItemTwenty.Size = New System.Drawing.Size(161, 22)
        Me.MenuItemTwenty.Text = StringLookup.GetString(-684249389)
        '
        'MenuSeparatorTwo
        '
        Me.MenuSeparatorTwo.Name = StringLookup.GetString(-684249362)
        Me.MenuSeparatorTwo.Size = New System.Drawing.Size(158, 6)
        '
        'MenuItemFourteen
        '
        Me.MenuItemFourteen.Name = StringLookup.GetString(-684249359)
        Me.MenuItemFourteen.Size = New System.Drawing.Size(161, 22)
        Me.MenuItemFourteen.Text = StringLookup.GetString(-684249599)
        '
        'MenuItemTwo
        '
        Me.MenuItemTwo.Name = StringLookup.GetString(-684249581)
        Me.MenuItemTwo.Size = New System.Drawing.Size(161, 22)
        Me.MenuItemTwo.Text = StringLookup.GetString(-684249566)
        '
        'StatusBar
        '
        Me.StatusBar.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!)
        Me.StatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusLabel, Me.StatusTextLabel})
        Me.StatusBar.Location = New System.Drawing.Point(0, 582)
        Me.StatusBar.Name = StringLookup.GetString(-684249548)
        Me.StatusBar.Size = New System.Drawing.Size(784, 22)
        Me.StatusBar.TabIndex = 0
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = StringLookup.GetString(-684249532)
        Me.StatusLabel.Size = New System.Drawing.Size(0, 17)
        '
        'StatusTextLabel
        '
        Me.StatusTextLabel.Name = StringLookup.GetString(-684251883)
        Me.StatusTextLabel.Size = New System.Drawing.Size(769, 17)
        Me.StatusTextLabel.Spring = True
        Me.StatusTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'HeaderPanel
        '
        Me.HeaderPanel.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.HelpButton, Me.OptionsButton, Me.AnyButtonSpec})
        Me.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.HeaderPanel.HeaderStyle = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.HeaderPanel.Name = StringLookup.GetString(-684251956)
        Me.HeaderPanel.Size = New System.Drawing.Size(784, 49)
        Me.HeaderPanel.StateNormal.Back.ColorStyle = CType(11, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.HeaderPanel.StateNormal.Border.DrawBorders = ComponentFactory.Krypton.Toolkit.PaletteDrawBorders.Bottom
        Me.HeaderPanel.StateNormal.Content.Padding = New System.Windows.Forms.Padding(10, 3, -1, 3)
        Me.HeaderPanel.StateNormal.Content.ShortText.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderPanel.TabIndex = 0
        Me.HeaderPanel.TabStop = False
        Me.HeaderPanel.Values.Description = ""
        Me.HeaderPanel.Values.Heading = StringLookup.GetString(-684249518)
        Me.HeaderPanel.Values.Image = CType(resources.GetObject(StringLookup.GetString(-684249492)), System.Drawing.Image)
        '
        'HelpButton
        '
        Me.HelpButton.Image = CType(resources.GetObject(StringLookup.GetString(-684249727)), System.Drawing.Image)
        Me.HelpButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.HelpButton.Text = StringLookup.GetString(-684249697)
        Me.HelpButton.UniqueName = ""
        '
        'OptionsButton
        '
        Me.OptionsButton.Image = CType(resources.GetObject(StringLookup.GetString(-684249685)), System.Drawing.Image)
        Me.OptionsButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.OptionsButton.Text = StringLookup.GetString(-684249661)
        Me.OptionsButton.UniqueName = ""
        '
        'AnyButtonSpec
        '
        Me.AnyButtonSpec.ContextMenuStrip = Me.TrayMenu
        Me.AnyButtonSpec.Image = CType(resources.GetObject(StringLookup.GetString(-684249645)), System.Drawing.Image)
        Me.AnyButtonSpec.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.AnyButtonSpec.Text = StringLookup.GetString(-684249617)
        Me.AnyButtonSpec.UniqueName = ""
        '
        'TrayMenu
        '
        Me.TrayMenu.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!)
        Me.TrayMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LinkMenuItem, Me.SeparatorOne, Me.AboutMenuItem, Me.SeparatorThree, Me.WebsiteMenuItem, Me.FilterMenuItem})
        Me.TrayMenu.Name = StringLookup.GetString(-684249616)
        Me.TrayMenu.Size = New System.Drawing.Size(174, 126)
        '
        'LinkMenuItem
        '
        Me.LinkMenuItem.Name = StringLookup.GetString(-684249854)
        Me.LinkMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.LinkMenuItem.Text = StringLookup.GetString(-684249839)
        '
        'SeparatorOne
        '
        Me.SeparatorOne.Name = StringLookup.GetString(-684249812)
        Me.SeparatorOne.Size = New System.Drawing.Size(170, 6)
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = StringLookup.GetString(-684249800)
        Me.AboutMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.AboutMenuItem.Text = StringLookup.GetString(-684249769)
        '
        'SeparatorThree
        '
        Me.SeparatorThree.Name = StringLookup.GetString(-684249746)
        Me.SeparatorThree.Size = New System.Drawing.Size(170, 6)
        '
        'WebsiteMenuItem
        '
        Me.WebsiteMenuItem.Name = StringLookup.GetString(-684249734)
        Me.WebsiteMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.WebsiteMenuItem.Text = StringLookup.GetString(-684249974)
        '
        'FilterMenuItem
        '
        Me.FilterMenuItem.Name = StringLookup.GetString(-684249950)
        Me.FilterMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.FilterMenuItem.Text = StringLookup.GetString(-684249933)
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = StringLookup.GetString(-684249913)
        Me.DeleteMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.DeleteMenuItem.Text = StringLookup.GetString(-684249272)
        '
        'ContextMenu
        '
        Me.ContextMenu.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!)
        Me.ContextMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckedMenuItem, Me.SeparatorFour, Me.ToggleMenuItem, Me.RunNowMenuItem, Me.ShowOnStartMenuItem, Me.SeparatorFive, Me.MenuItemThree})
        Me.ContextMenu.Name = StringLookup.GetString(-684249901)
        Me.ContextMenu.Size = New System.Drawing.Size(167, 126)
        '
        'CheckedMenuItem
        '
        Me.CheckedMenuItem.Checked = True
        Me.CheckedMenuItem.CheckOnClick = True
        Me.CheckedMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckedMenuItem.Name = StringLookup.GetString(-684249883)
        Me.CheckedMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.CheckedMenuItem.Text = StringLookup.GetString(-684249872)
        '
        'SeparatorFour
        '
        Me.SeparatorFour.Name = StringLookup.GetString(-684250099)
        Me.SeparatorFour.Size = New System.Drawing.Size(163, 6)
        '
        'ToggleMenuItem
        '
        Me.ToggleMenuItem.Name = StringLookup.GetString(-684250087)
        Me.ToggleMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ToggleMenuItem.Text = StringLookup.GetString(-684250063)
        '
        'RunNowMenuItem
        '
        Me.RunNowMenuItem.Name = StringLookup.GetString(-684250033)
        Me.RunNowMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.RunNowMenuItem.Text = StringLookup.GetString(-684250022)
        '
        'ShowOnStartMenuItem
        '
        Me.ShowOnStartMenuItem.Name = StringLookup.GetString(-684250004)
        Me.ShowOnStartMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.ShowOnStartMenuItem.Text = StringLookup.GetString(-684249990)
        '
        'SeparatorFive
        '
        Me.SeparatorFive.Name = StringLookup.GetString(-684250226)
        Me.SeparatorFive.Size = New System.Drawing.Size(163, 6)
        '
        'MenuItemThree
        '
        Me.MenuItemThree.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItemTwelve, Me.MenuSeparatorThree, Me.MenuItemSix, Me.MenuItemFour, Me.MenuItemFive, Me.MenuSeparatorFour, Me.MenuItemNine, Me.MenuItemSeven, Me.MenuItemEight, Me.MenuSeparatorFive, Me.MenuItemFifteen, Me.MenuSeparatorSix, Me.MenuItemTen, Me.MenuItemEleven})
        Me.MenuItemThree.Name = StringLookup.GetString(-684250214)
        Me.MenuItemThree.Size = New System.Drawing.Size(166, 22)
        Me.MenuItemThree.Text = StringLookup.GetString(-684250192)
        '
        'MenuItemTwelve
        '
        Me.MenuItemTwelve.Name = StringLookup.GetString(-684250168)
        Me.MenuItemTwelve.Size = New System.Drawing.Size(220, 22)
        Me.MenuItemTwelve.Text = StringLookup.GetString(-684250140)
        '
        'MenuSeparatorThree
        '
        Me.MenuSeparatorThree.Name = StringLookup.GetString(-684250116)
        Me.MenuSeparatorThree.Size = New System.Drawing.Size(217, 6)
        '
        'MenuItemSix
        '
        Me.MenuItemSix.Name = StringLookup.GetString(-684250360)
        Me.MenuItemSix.Size = New System.Drawing.Size(220, 22)
        Me.MenuItemSix.Text = StringLookup.GetString(-684250332)
        '
        'MenuItemFour
        '
        Me.MenuItemFour.Name = StringLookup.GetString(-684250299)
        Me.MenuItemFour.Size = New System.Drawing.Size(220, 22)
        Me.MenuItemFour.Text = StringLookup.GetString(-684251300)
        '
        'MenuItemFive
        '
        Me.MenuItemFive.Name = StringLookup.GetString(-684250273)
        Me.MenuItemFive.Size = New System.Drawing.Size(220, 22)
        Me.MenuItemFive.Text = StringLookup.GetString(-684251271)
        '
        'MenuSeparatorFour
        '
        Me.MenuSeparatorFour.Name = StringLookup.GetString(-684250263)
        Me.MenuSeparatorFour.Size = New System.Drawing.Size(217, 6)
        '
        'MenuItemNine
        '
        Me.MenuItemNine.Name = StringLookup.GetString(-684250491)
        Me.MenuItemNine.Size = New System.Drawing.Size(220, 22)
        Me.MenuItemNine.Text = StringLookup.GetString(-684250477)
        '
        'MenuItemSeven
        '
        Me.MenuItemSeven.Name = StringLookup.GetString(-684250454)
        Me.MenuItemSeven.Size = New System.Drawing.Size(220, 22)
        Me.MenuItemSeven.Text = StringLookup.GetString(-684250426)
        '
        'MenuItemEight
        '
        Me.MenuItemEight.Name = StringLookup.GetString(-684250407)
        Me.MenuItemEight.Size = New System.Drawing.Size(220, 22)
        Me.MenuItemEight.Text = StringLookup.GetString(-684250379)
        '
        'MenuSeparatorFive
        '
        Me.MenuSeparatorFive.Name = StringLookup.GetString(-684250613)
        Me.MenuSeparatorFive.Size = New System.Drawing.Size(217, 6)
        '
        'MenuItemFifteen
        '
        Me.MenuItemFifteen.Name = StringLookup.GetString(-684250585)
        Me.MenuItemFifteen.Size = New System.Drawing.Size(220, 22)
        Me.MenuItemFifteen.Text = StringLookup.GetString(-684250561)
        '
        'MenuSeparatorSix
        '
        Me.MenuSeparatorSix.Name = StringLookup.GetString(-684250541)
        Me.MenuSeparatorSix.Size = New System.Drawing.Size(217, 6)
        '
        'MenuItemTen
        '
        Me.MenuItemTen.Name = StringLookup.GetString(-684250513)
        Me.MenuItemTen.Size = New System.Drawing.Size(220, 22)
        Me.MenuItemTen.Text = StringLookup.GetString(-684250499)
        '
        'MenuItemEleven
        '
        Me.MenuItemEleven.Name = StringLookup.GetString(-684250730)
        Me.MenuItemEleven.Size = New System.Drawing.Size(220, 22)
        Me.MenuItemEleven.Text = StringLookup.GetString(-684250713)
        '
        'HeaderGroupOne
        '
        Me.HeaderGroupOne.AllowButtonSpecToolTips = True
        Me.HeaderGroupOne.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderGroupOne.AutoCollapseArrow = False
        Me.HeaderGroupOne.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.ProtectHeaderButton, Me.HeaderGroupButtonOne, Me.ButtonSpecTen, Me.ButtonSpecNine, Me.HeaderGroupButtonThree, Me.ScanHeaderButton, Me.ButtonSpecOne, Me.ButtonSpecTwo, Me.ButtonSpecThree, Me.ButtonSpecSeven, Me.ButtonSpecFour, Me.ButtonSpecFive, Me.FooterHeaderGroup, Me.ButtonSpecSix, Me.ResultsHeaderGroup})
        Me.HeaderGroupOne.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.HeaderGroupOne.HeaderVisibleSecondary = False
        Me.HeaderGroupOne.Location = New System.Drawing.Point(12, 60)
        Me.HeaderGroupOne.Name = StringLookup.GetString(-684250703)
        '
        'HeaderGroupOne.Panel
        '
        Me.HeaderGroupOne.Panel.Controls.Add(Me.HeaderGroupTwo)
        Me.HeaderGroupOne.Panel.Controls.Add(Me.FileList)
        Me.HeaderGroupOne.Size = New System.Drawing.Size(760, 510)
        Me.HeaderGroupOne.StateNormal.Border.Rounding = 2
        Me.HeaderGroupOne.StateNormal.HeaderPrimary.Back.ColorStyle = CType(29, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.HeaderGroupOne.StateNormal.HeaderPrimary.Border.Rounding = 2
        Me.HeaderGroupOne.TabIndex = 1
        Me.HeaderGroupOne.ValuesPrimary.Heading = ""
        Me.HeaderGroupOne.ValuesPrimary.Image = Nothing
        Me.HeaderGroupOne.ValuesSecondary.Heading = ""
        '
        'HeaderGroupButtonThree
        '
        Me.HeaderGroupButtonThree.ContextMenuStrip = Me.ListMenu
        Me.HeaderGroupButtonThree.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.HeaderGroupButtonThree.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.HeaderGroupButtonThree.Type = ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle.ArrowDown
        Me.HeaderGroupButtonThree.UniqueName = ""
        '
        'ListMenu
        '
        Me.ListMenu.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!)
        Me.ListMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteMenuItem, Me.SelectAllMenuItem})
        Me.ListMenu.Name = StringLookup.GetString(-684250688)
        Me.ListMenu.ShowImageMargin = False
        Me.ListMenu.Size = New System.Drawing.Size(137, 48)
        '
        'SelectAllMenuItem
        '
        Me.SelectAllMenuItem.Name = StringLookup.GetString(-684250659)
        Me.SelectAllMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.SelectAllMenuItem.Text = StringLookup.GetString(-684249227)
        '
        'ProtectHeaderButton
        '
        Me.ProtectHeaderButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ProtectHeaderButton.Image = CType(resources.GetObject(StringLookup.GetString(-684250644)), System.Drawing.Image)
        Me.ProtectHeaderButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.ProtectHeaderButton.Text = StringLookup.GetString(-684250873)
        Me.ProtectHeaderButton.ToolTipBody = StringLookup.GetString(-684250863)
        Me.ProtectHeaderButton.UniqueName = ""
        '
        'HeaderGroupButtonOne
        '
        Me.HeaderGroupButtonOne.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.HeaderGroupButtonOne.Enabled = CType(2, ComponentFactory.Krypton.Toolkit.ButtonEnabled)
        Me.HeaderGroupButtonOne.Text = StringLookup.GetString(-684252316)
        Me.HeaderGroupButtonOne.UniqueName = ""
        '
        'ButtonSpecTen
        '
        Me.ButtonSpecTen.ContextMenuStrip = Me.ContextMenu
        Me.ButtonSpecTen.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ButtonSpecTen.Image = CType(resources.GetObject(StringLookup.GetString(-684250799)), System.Drawing.Image)
        Me.ButtonSpecTen.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.ButtonSpecTen.Text = StringLookup.GetString(-684250771)
        Me.ButtonSpecTen.UniqueName = ""
        '
        'ButtonSpecNine
        '
        Me.ButtonSpecNine.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ButtonSpecNine.Enabled = CType(2, ComponentFactory.Krypton.Toolkit.ButtonEnabled)
        Me.ButtonSpecNine.Text = StringLookup.GetString(-684252316)
        Me.ButtonSpecNine.UniqueName = ""
        '
        'ScanHeaderButton
        '
        Me.ScanHeaderButton.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ScanHeaderButton.Image = CType(resources.GetObject(StringLookup.GetString(-684250767)), System.Drawing.Image)
        Me.ScanHeaderButton.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.ScanHeaderButton.Text = StringLookup.GetString(-684250997)
        Me.ScanHeaderButton.ToolTipBody = StringLookup.GetString(-684250980)
        Me.ScanHeaderButton.UniqueName = ""
        '
        'ButtonSpecOne
        '
        Me.ButtonSpecOne.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ButtonSpecOne.Image = CType(resources.GetObject(StringLookup.GetString(-684250935)), System.Drawing.Image)
        Me.ButtonSpecOne.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.ButtonSpecOne.Text = StringLookup.GetString(-684250907)
        Me.ButtonSpecOne.ToolTipBody = StringLookup.GetString(-684250904)
        Me.ButtonSpecOne.UniqueName = ""
        '
        'ButtonSpecTwo
        '
        Me.ButtonSpecTwo.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ButtonSpecTwo.Image = CType(resources.GetObject(StringLookup.GetString(-684251097)), System.Drawing.Image)
        Me.ButtonSpecTwo.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.ButtonSpecTwo.Text = StringLookup.GetString(-684251084)
        Me.ButtonSpecTwo.ToolTipBody = StringLookup.GetString(-684251080)
        Me.ButtonSpecTwo.UniqueName = ""
        '
        'ButtonSpecThree
        '
        Me.ButtonSpecThree.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ButtonSpecThree.Enabled = CType(2, ComponentFactory.Krypton.Toolkit.ButtonEnabled)
        Me.ButtonSpecThree.Text = StringLookup.GetString(-684252316)
        Me.ButtonSpecThree.UniqueName = ""
        '
        'ButtonSpecSeven
        '
        Me.ButtonSpecSeven.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ButtonSpecSeven.Image = CType(resources.GetObject(StringLookup.GetString(-684251026)), System.Drawing.Image)
        Me.ButtonSpecSeven.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.ButtonSpecSeven.Text = StringLookup.GetString(-684251015)
        Me.ButtonSpecSeven.ToolTipBody = StringLookup.GetString(-684247157)
        Me.ButtonSpecSeven.UniqueName = ""
        '
        'ButtonSpecFour
        '
        Me.ButtonSpecFour.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ButtonSpecFour.Image = CType(resources.GetObject(StringLookup.GetString(-684247084)), System.Drawing.Image)
        Me.ButtonSpecFour.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.ButtonSpecFour.Text = StringLookup.GetString(-684247058)
        Me.ButtonSpecFour.ToolTipBody = StringLookup.GetString(-684247056)
        Me.ButtonSpecFour.UniqueName = ""
        '
        'ButtonSpecFive
        '
        Me.ButtonSpecFive.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ButtonSpecFive.Image = StringResources.ButtonImage
        Me.ButtonSpecFive.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.ButtonSpecFive.Text = StringLookup.GetString(-684247254)
        Me.ButtonSpecFive.ToolTipBody = StringLookup.GetString(-684247237)
        Me.ButtonSpecFive.UniqueName = ""
        '
        'FooterHeaderGroup
        '
        Me.FooterHeaderGroup.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.FooterHeaderGroup.Enabled = CType(2, ComponentFactory.Krypton.Toolkit.ButtonEnabled)
        Me.FooterHeaderGroup.Text = StringLookup.GetString(-684252316)
        Me.FooterHeaderGroup.UniqueName = ""
        '
        'ButtonSpecSix
        '
        Me.ButtonSpecSix.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ButtonSpecSix.Image = CType(resources.GetObject(StringLookup.GetString(-684247176)), System.Drawing.Image)
        Me.ButtonSpecSix.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.ButtonSpecSix.Text = StringLookup.GetString(-684247403)
        Me.ButtonSpecSix.ToolTipBody = StringLookup.GetString(-684247399)
        Me.ButtonSpecSix.UniqueName = ""
        '
        'HeaderGroupTwo
        '
        Me.HeaderGroupTwo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.HeaderGroupTwo.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecHeaderGroup() {Me.HeaderGroupButtonTwo, Me.ButtonSpecEight})
        Me.HeaderGroupTwo.HeaderStylePrimary = ComponentFactory.Krypton.Toolkit.HeaderStyle.Secondary
        Me.HeaderGroupTwo.HeaderVisibleSecondary = False
        Me.HeaderGroupTwo.Location = New System.Drawing.Point(8, 348)
        Me.HeaderGroupTwo.Name = StringLookup.GetString(-684247354)
        '
        'HeaderGroupTwo.Panel
        '
        Me.HeaderGroupTwo.Panel.Controls.Add(Me.NoteLabel)
        Me.HeaderGroupTwo.Panel.Controls.Add(Me.InfoLabel)
        Me.HeaderGroupTwo.Panel.Controls.Add(Me.DetailLabel)
        Me.HeaderGroupTwo.Panel.Controls.Add(Me.TitleLabel)
        Me.HeaderGroupTwo.Panel.Controls.Add(Me.LogoPicture)
        Me.HeaderGroupTwo.Size = New System.Drawing.Size(740, 120)
        Me.HeaderGroupTwo.StateNormal.Border.Rounding = 2
        Me.HeaderGroupTwo.StateNormal.HeaderPrimary.Back.ColorStyle = CType(29, ComponentFactory.Krypton.Toolkit.PaletteColorStyle)
        Me.HeaderGroupTwo.StateNormal.HeaderPrimary.Border.Rounding = 2
        Me.HeaderGroupTwo.StateNormal.HeaderPrimary.Content.ShortText.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HeaderGroupTwo.TabIndex = 0
        Me.HeaderGroupTwo.ValuesPrimary.Heading = StringLookup.GetString(-684247339)
        Me.HeaderGroupTwo.ValuesPrimary.Image = Nothing
        Me.HeaderGroupTwo.ValuesSecondary.Heading = ""
        '
        'HeaderGroupButtonTwo
        '
        Me.HeaderGroupButtonTwo.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Far
        Me.HeaderGroupButtonTwo.Image = CType(resources.GetObject(StringLookup.GetString(-684247327)), System.Drawing.Image)
        Me.HeaderGroupButtonTwo.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.HeaderGroupButtonTwo.Text = StringLookup.GetString(-684247301)
        Me.HeaderGroupButtonTwo.ToolTipBody = StringLookup.GetString(-684247539)
        Me.HeaderGroupButtonTwo.UniqueName = ""
        '
        'ButtonSpecEight
        '
        Me.ButtonSpecEight.Style = CType(12, ComponentFactory.Krypton.Toolkit.PaletteButtonStyle)
        Me.ButtonSpecEight.Type = CType(22, ComponentFactory.Krypton.Toolkit.PaletteButtonSpecStyle)
        Me.ButtonSpecEight.UniqueName = ""
        '
        'NoteLabel
        '
        Me.NoteLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NoteLabel.BackColor = System.Drawing.Color.White
        Me.NoteLabel.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NoteLabel.Location = New System.Drawing.Point(625, 51)
        Me.NoteLabel.Name = StringLookup.GetString(-684247482)
        Me.NoteLabel.Size = New System.Drawing.Size(105, 32)
        Me.NoteLabel.TabIndex = 0
        Me.NoteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NoteLabel.Visible = False
        '
        'InfoLabel
        '
        Me.InfoLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InfoLabel.BackColor = System.Drawing.Color.White
        Me.InfoLabel.Location = New System.Drawing.Point(60, 62)
        Me.InfoLabel.Name = StringLookup.GetString(-684247467)
        Me.InfoLabel.Size = New System.Drawing.Size(540, 15)
        Me.InfoLabel.TabIndex = 0
        '
        'DetailLabel
        '
        Me.DetailLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DetailLabel.BackColor = System.Drawing.Color.White
        Me.DetailLabel.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DetailLabel.Location = New System.Drawing.Point(60, 14)
        Me.DetailLabel.Name = StringLookup.GetString(-684247452)
        Me.DetailLabel.Size = New System.Drawing.Size(540, 15)
        Me.DetailLabel.TabIndex = 0
        '
        'TitleLabel
        '
        Me.TitleLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TitleLabel.BackColor = System.Drawing.Color.White
        Me.TitleLabel.Location = New System.Drawing.Point(60, 38)
        Me.TitleLabel.Name = StringLookup.GetString(-684247437)
        Me.TitleLabel.Size = New System.Drawing.Size(540, 15)
        Me.TitleLabel.TabIndex = 0
        '
        'LogoPicture
        '
        Me.LogoPicture.BackColor = System.Drawing.Color.White
        Me.LogoPicture.ErrorImage = Nothing
        Me.LogoPicture.InitialImage = Nothing
        Me.LogoPicture.Location = New System.Drawing.Point(12, 12)
        Me.LogoPicture.Name = StringLookup.GetString(-684247666)
        Me.LogoPicture.Size = New System.Drawing.Size(32, 32)
        Me.LogoPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPicture.TabIndex = 0
        Me.LogoPicture.TabStop = False
        '
        'FileList
        '
        Me.FileList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FileList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderOne, Me.ColumnHeaderTwo, Me.ColumnHeaderSeven, Me.ColumnHeaderThree, Me.ColumnHeaderFive, Me.ColumnHeaderFour, Me.ColumnHeaderSix})
        Me.FileList.ContextMenuStrip = Me.TrayContextMenu
        Me.FileList.Font = New System.Drawing.Font(StringLookup.GetString(-684251938), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileList.FullRowSelect = True
        Me.FileList.GridLines = True
        Me.FileList.HideSelection = False
        Me.FileList.Location = New System.Drawing.Point(8, 9)
        Me.FileList.MultiSelect = False
        Me.FileList.Name = StringLookup.GetString(-684247651)
        Me.FileList.Size = New System.Drawing.Size(740, 333)
        Me.FileList.TabIndex = 1
        Me.FileList.UseCompatibleStateImageBehavior = False
        Me.FileList.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderOne
        '
        Me.ColumnHeaderOne.Text = StringLookup.GetString(-684247636)
        Me.ColumnHeaderOne.Width = 100
        '
        'ColumnHeaderTwo
        '
        Me.ColumnHeaderTwo.Text = StringLookup.GetString(-684247631)
        Me.ColumnHeaderTwo.Width = 150
        '
        'ColumnHeaderSeven
        '
        Me.ColumnHeaderSeven.Text = StringLookup.GetString(-684247612)
        Me.ColumnHeaderSeven.Width = 180
        '
        'ColumnHeaderThree
        '
        Me.ColumnHeaderThree.Text = StringLookup.GetString(-684247595)
        Me.ColumnHeaderThree.Width = 80
        '
        'ColumnHeaderFive
        '
        Me.ColumnHeaderFive.Text = StringLookup.GetString(-684247592)
        Me.ColumnHeaderFive.Width = 70
        '
        'ColumnHeaderFour
        '
        Me.ColumnHeaderFour.Text = StringLookup.GetString(-684247571)
        '
        'ColumnHeaderSix
        '
        Me.ColumnHeaderSix.Text = StringLookup.GetString(-684247568)
        Me.ColumnHeaderSix.Width = 70
        '
        'SaveDialog
        '
        Me.SaveDialog.DefaultExt = StringLookup.GetString(-684247807)
        Me.SaveDialog.Filter = StringLookup.GetString(-684247786)
        Me.SaveDialog.Title = StringLookup.GetString(-684247776)
        '
        'FadeTimer
        '
        Me.FadeTimer.Enabled = True
        Me.FadeTimer.Interval = 50
        '
        'ResultsHeaderGroup
        '
        Me.ResultsHeaderGroup.Edge = ComponentFactory.Krypton.Toolkit.PaletteRelativeEdgeAlign.Inherit
        Me.ResultsHeaderGroup.Enabled = CType(2, ComponentFactory.Krypton.Toolkit.ButtonEnabled)
        Me.ResultsHeaderGroup.UniqueName = ""
        '
        'FrmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(784, 604)
        Me.Controls.Add(Me.HeaderPanel)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.HeaderGroupOne)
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
        Me.TrayContextMenu.ResumeLayout(False)
        Me.StatusBar.ResumeLayout(False)
        Me.StatusBar.PerformLayout()
        Me.TrayMenu.ResumeLayout(False)
        Me.ContextMenu.ResumeLayout(False)
        Me.HeaderGroupOne.Panel.ResumeLayout(False)
        CType(Me.HeaderGroupOne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderGroupOne.ResumeLayout(False)
        Me.ListMenu.ResumeLayout(False)
        Me.HeaderGroupTwo.Panel.ResumeLayout(False)
        CType(Me.HeaderGroupTwo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HeaderGroupTwo.ResumeLayout(False)
        CType(Me.LogoPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
