Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim TreeNodeAdvStyleInfo1 As Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo = New Syncfusion.Windows.Forms.Tools.TreeNodeAdvStyleInfo()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuitemExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetEverQuestFolderLocationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddEditCharactersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportImportSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReloadoutputFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetupHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LicenseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangeLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialogIRE = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogSetEQFolder = New System.Windows.Forms.OpenFileDialog()
        Me.EQFolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControlInventory = New System.Windows.Forms.TabControl()
        Me.C1TabPage = New System.Windows.Forms.TabPage()
        Me.TabControlCharacter1 = New System.Windows.Forms.TabControl()
        Me.C1WornTabPage = New System.Windows.Forms.TabPage()
        Me.WornDataGridView = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C1LucyItemLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C1WornMageloItemLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C1Slot1LucyLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C1WornMageloSlot1Link = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C1Slot2LucyLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C1Slot2MageloLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C1Aug3LucyLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C1Aug3MageloLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnSlot3Augmentation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSlot4ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C1Aug4LucyLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C1Aug4MageloLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnSlot5Augmentation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSlot5ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C1Aug5LucyLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C1Aug5MageloLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColumnSlot6Augmentation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnSlot6ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C1Aug6LucyLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C1Aug6MageloLink = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.AchievementsTabPage = New System.Windows.Forms.TabPage()
        Me.AchieveTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.AchSearchResultsGroupBox = New System.Windows.Forms.GroupBox()
        Me.AchievementsSearchResultsTextBox = New System.Windows.Forms.TextBox()
        Me.AchieveSearchGroupBox = New System.Windows.Forms.GroupBox()
        Me.AchNWTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.CharacterNameLabel = New System.Windows.Forms.Label()
        Me.TreeViewCollapseButton = New System.Windows.Forms.Button()
        Me.SearchAchievementsButton = New System.Windows.Forms.Button()
        Me.AchTreeExConLabel = New System.Windows.Forms.Label()
        Me.ClearAchieveSearchButton = New System.Windows.Forms.Button()
        Me.AchievementsSearchTextBox = New System.Windows.Forms.TextBox()
        Me.AchTreeViewAdv = New Syncfusion.Windows.Forms.Tools.TreeViewAdv()
        Me.C1RawInvTabPage = New System.Windows.Forms.TabPage()
        Me.CharacterInventoryTextBox = New System.Windows.Forms.TextBox()
        Me.C1RawRETabPage = New System.Windows.Forms.TabPage()
        Me.RETextBox = New System.Windows.Forms.TextBox()
        Me.RawAchTabPage = New System.Windows.Forms.TabPage()
        Me.RawAchTextBox = New System.Windows.Forms.TextBox()
        Me.AllItemsTabPage = New System.Windows.Forms.TabPage()
        Me.DataGridViewAllItems = New System.Windows.Forms.DataGridView()
        Me.AllaButton = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Link_Button = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.MageloButton = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Server = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollectTabPage = New System.Windows.Forms.TabPage()
        Me.CollectDataGridView = New System.Windows.Forms.DataGridView()
        Me.Expansion = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CollectionSet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Collectable = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.iniFolderBrowserDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.TextBoxSearch = New System.Windows.Forms.TextBox()
        Me.ButtonSearch = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButtonCharacter1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButtonCharacter14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.ButtonAllItems = New System.Windows.Forms.Button()
        Me.LabelNumberOfRows = New System.Windows.Forms.Label()
        Me.LabelNumberOfItems = New System.Windows.Forms.Label()
        Me.CheckBoxExactMatch = New System.Windows.Forms.CheckBox()
        Me.FilterByCharButton = New System.Windows.Forms.Button()
        Me.LabelFilterState = New System.Windows.Forms.Label()
        Me.ItemLucyRadioButton = New System.Windows.Forms.RadioButton()
        Me.URLChoiceGroupBox = New System.Windows.Forms.GroupBox()
        Me.ItemAllaRadioButton = New System.Windows.Forms.RadioButton()
        Me.ItemMageloRadioButton = New System.Windows.Forms.RadioButton()
        Me.ShowHideIDButton = New System.Windows.Forms.Button()
        Me.CollectButton = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataSet1 = New EverQuest_Inventory_Report.DataSet1()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControlInventory.SuspendLayout()
        Me.C1TabPage.SuspendLayout()
        Me.TabControlCharacter1.SuspendLayout()
        Me.C1WornTabPage.SuspendLayout()
        CType(Me.WornDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AchievementsTabPage.SuspendLayout()
        Me.AchieveTableLayoutPanel.SuspendLayout()
        Me.AchSearchResultsGroupBox.SuspendLayout()
        Me.AchieveSearchGroupBox.SuspendLayout()
        Me.AchNWTableLayoutPanel.SuspendLayout()
        CType(Me.AchTreeViewAdv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1RawInvTabPage.SuspendLayout()
        Me.C1RawRETabPage.SuspendLayout()
        Me.RawAchTabPage.SuspendLayout()
        Me.AllItemsTabPage.SuspendLayout()
        CType(Me.DataGridViewAllItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CollectTabPage.SuspendLayout()
        CType(Me.CollectDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.URLChoiceGroupBox.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1762, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "temp"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.menuitemExit})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.FileToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(90, 6)
        '
        'menuitemExit
        '
        Me.menuitemExit.Name = "menuitemExit"
        Me.menuitemExit.Size = New System.Drawing.Size(93, 22)
        Me.menuitemExit.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetEverQuestFolderLocationToolStripMenuItem, Me.AddEditCharactersToolStripMenuItem, Me.ExportImportSettingsToolStripMenuItem, Me.ReloadoutputFilesToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        '
        'SetEverQuestFolderLocationToolStripMenuItem
        '
        Me.SetEverQuestFolderLocationToolStripMenuItem.Name = "SetEverQuestFolderLocationToolStripMenuItem"
        Me.SetEverQuestFolderLocationToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.SetEverQuestFolderLocationToolStripMenuItem.Text = "Change Outputfile Folder Location"
        '
        'AddEditCharactersToolStripMenuItem
        '
        Me.AddEditCharactersToolStripMenuItem.Name = "AddEditCharactersToolStripMenuItem"
        Me.AddEditCharactersToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.AddEditCharactersToolStripMenuItem.Text = "Add / Remove Characters"
        '
        'ExportImportSettingsToolStripMenuItem
        '
        Me.ExportImportSettingsToolStripMenuItem.Name = "ExportImportSettingsToolStripMenuItem"
        Me.ExportImportSettingsToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.ExportImportSettingsToolStripMenuItem.Text = "Export/Import Settings"
        '
        'ReloadoutputFilesToolStripMenuItem
        '
        Me.ReloadoutputFilesToolStripMenuItem.Name = "ReloadoutputFilesToolStripMenuItem"
        Me.ReloadoutputFilesToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.ReloadoutputFilesToolStripMenuItem.Text = "Reload EQ Output Files"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetupHelpToolStripMenuItem, Me.LicenseToolStripMenuItem, Me.ChangeLogToolStripMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'SetupHelpToolStripMenuItem
        '
        Me.SetupHelpToolStripMenuItem.Name = "SetupHelpToolStripMenuItem"
        Me.SetupHelpToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.SetupHelpToolStripMenuItem.Text = "Help"
        '
        'LicenseToolStripMenuItem
        '
        Me.LicenseToolStripMenuItem.Name = "LicenseToolStripMenuItem"
        Me.LicenseToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.LicenseToolStripMenuItem.Text = "License"
        '
        'ChangeLogToolStripMenuItem
        '
        Me.ChangeLogToolStripMenuItem.Name = "ChangeLogToolStripMenuItem"
        Me.ChangeLogToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.ChangeLogToolStripMenuItem.Text = "Change Log (opens Google Doc)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(243, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(246, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'OpenFileDialogIRE
        '
        Me.OpenFileDialogIRE.FileName = "OpenFileDialog1"
        Me.OpenFileDialogIRE.Filter = "Inventory and Real Estate Files|*-Inventory.txt;*-RealEstate.txt"
        '
        'OpenFileDialogSetEQFolder
        '
        Me.OpenFileDialogSetEQFolder.FileName = "OpenFileDialog1"
        Me.OpenFileDialogSetEQFolder.Filter = "Inventory and Real Estate Files|*-Inventory.txt;*-RealEstate.txt"
        '
        'EQFolderBrowserDialog
        '
        Me.EQFolderBrowserDialog.RootFolder = System.Environment.SpecialFolder.MyComputer
        Me.EQFolderBrowserDialog.ShowNewFolderButton = False
        '
        'TabControlInventory
        '
        Me.TabControlInventory.Controls.Add(Me.C1TabPage)
        Me.TabControlInventory.Controls.Add(Me.AllItemsTabPage)
        Me.TabControlInventory.Controls.Add(Me.CollectTabPage)
        Me.TabControlInventory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlInventory.ImageList = Me.ImageList1
        Me.TabControlInventory.Location = New System.Drawing.Point(0, 24)
        Me.TabControlInventory.Name = "TabControlInventory"
        Me.TabControlInventory.SelectedIndex = 0
        Me.TabControlInventory.Size = New System.Drawing.Size(1762, 1027)
        Me.TabControlInventory.TabIndex = 6
        '
        'C1TabPage
        '
        Me.C1TabPage.Controls.Add(Me.TabControlCharacter1)
        Me.C1TabPage.Location = New System.Drawing.Point(4, 39)
        Me.C1TabPage.Name = "C1TabPage"
        Me.C1TabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.C1TabPage.Size = New System.Drawing.Size(1754, 984)
        Me.C1TabPage.TabIndex = 0
        Me.C1TabPage.UseVisualStyleBackColor = True
        '
        'TabControlCharacter1
        '
        Me.TabControlCharacter1.Controls.Add(Me.C1WornTabPage)
        Me.TabControlCharacter1.Controls.Add(Me.AchievementsTabPage)
        Me.TabControlCharacter1.Controls.Add(Me.C1RawInvTabPage)
        Me.TabControlCharacter1.Controls.Add(Me.C1RawRETabPage)
        Me.TabControlCharacter1.Controls.Add(Me.RawAchTabPage)
        Me.TabControlCharacter1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlCharacter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControlCharacter1.Location = New System.Drawing.Point(3, 3)
        Me.TabControlCharacter1.Name = "TabControlCharacter1"
        Me.TabControlCharacter1.SelectedIndex = 0
        Me.TabControlCharacter1.Size = New System.Drawing.Size(1748, 978)
        Me.TabControlCharacter1.TabIndex = 0
        Me.TabControlCharacter1.Visible = False
        '
        'C1WornTabPage
        '
        Me.C1WornTabPage.Controls.Add(Me.WornDataGridView)
        Me.C1WornTabPage.Location = New System.Drawing.Point(4, 22)
        Me.C1WornTabPage.Name = "C1WornTabPage"
        Me.C1WornTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.C1WornTabPage.Size = New System.Drawing.Size(1740, 952)
        Me.C1WornTabPage.TabIndex = 1
        Me.C1WornTabPage.Text = "Worn"
        Me.C1WornTabPage.UseVisualStyleBackColor = True
        '
        'WornDataGridView
        '
        Me.WornDataGridView.AllowUserToAddRows = False
        Me.WornDataGridView.AllowUserToDeleteRows = False
        Me.WornDataGridView.AllowUserToResizeColumns = False
        Me.WornDataGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.WhiteSmoke
        Me.WornDataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle32
        Me.WornDataGridView.BackgroundColor = System.Drawing.SystemColors.Window
        Me.WornDataGridView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WornDataGridView.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.SingleVertical
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!)
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.WornDataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.WornDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.WornDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn11, Me.C1LucyItemLink, Me.C1WornMageloItemLink, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.C1Slot1LucyLink, Me.C1WornMageloSlot1Link, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.C1Slot2LucyLink, Me.C1Slot2MageloLink, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17, Me.C1Aug3LucyLink, Me.C1Aug3MageloLink, Me.ColumnSlot3Augmentation, Me.ColumnSlot4ID, Me.C1Aug4LucyLink, Me.C1Aug4MageloLink, Me.ColumnSlot5Augmentation, Me.ColumnSlot5ID, Me.C1Aug5LucyLink, Me.C1Aug5MageloLink, Me.ColumnSlot6Augmentation, Me.ColumnSlot6ID, Me.C1Aug6LucyLink, Me.C1Aug6MageloLink})
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.WornDataGridView.DefaultCellStyle = DataGridViewCellStyle34
        Me.WornDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WornDataGridView.EnableHeadersVisualStyles = False
        Me.WornDataGridView.Location = New System.Drawing.Point(3, 3)
        Me.WornDataGridView.Name = "WornDataGridView"
        Me.WornDataGridView.ReadOnly = True
        Me.WornDataGridView.RowHeadersVisible = False
        Me.WornDataGridView.RowTemplate.Height = 38
        Me.WornDataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.WornDataGridView.Size = New System.Drawing.Size(1734, 946)
        Me.WornDataGridView.TabIndex = 2
        Me.WornDataGridView.TabStop = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle35
        Me.DataGridViewTextBoxColumn7.HeaderText = ""
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Width = 125
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle36
        Me.DataGridViewTextBoxColumn9.HeaderText = "Item"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn9.Width = 200
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle37
        Me.DataGridViewTextBoxColumn11.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn11.Visible = False
        Me.DataGridViewTextBoxColumn11.Width = 42
        '
        'C1LucyItemLink
        '
        Me.C1LucyItemLink.HeaderText = "Item Link"
        Me.C1LucyItemLink.Name = "C1LucyItemLink"
        Me.C1LucyItemLink.ReadOnly = True
        Me.C1LucyItemLink.Text = "Lucy"
        Me.C1LucyItemLink.UseColumnTextForButtonValue = True
        Me.C1LucyItemLink.Visible = False
        Me.C1LucyItemLink.Width = 42
        '
        'C1WornMageloItemLink
        '
        Me.C1WornMageloItemLink.HeaderText = "Item Link"
        Me.C1WornMageloItemLink.Name = "C1WornMageloItemLink"
        Me.C1WornMageloItemLink.ReadOnly = True
        Me.C1WornMageloItemLink.Text = "Magelo"
        Me.C1WornMageloItemLink.UseColumnTextForButtonValue = True
        Me.C1WornMageloItemLink.Visible = False
        Me.C1WornMageloItemLink.Width = 45
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle38
        Me.DataGridViewTextBoxColumn12.HeaderText = "Slot 1 Augmentation"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 200
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle39
        Me.DataGridViewTextBoxColumn13.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Visible = False
        Me.DataGridViewTextBoxColumn13.Width = 40
        '
        'C1Slot1LucyLink
        '
        Me.C1Slot1LucyLink.HeaderText = "Aug 1"
        Me.C1Slot1LucyLink.Name = "C1Slot1LucyLink"
        Me.C1Slot1LucyLink.ReadOnly = True
        Me.C1Slot1LucyLink.Text = "Lucy"
        Me.C1Slot1LucyLink.UseColumnTextForButtonValue = True
        Me.C1Slot1LucyLink.Visible = False
        Me.C1Slot1LucyLink.Width = 39
        '
        'C1WornMageloSlot1Link
        '
        Me.C1WornMageloSlot1Link.HeaderText = "Aug 1"
        Me.C1WornMageloSlot1Link.Name = "C1WornMageloSlot1Link"
        Me.C1WornMageloSlot1Link.ReadOnly = True
        Me.C1WornMageloSlot1Link.Text = "Magelo"
        Me.C1WornMageloSlot1Link.UseColumnTextForButtonValue = True
        Me.C1WornMageloSlot1Link.Visible = False
        Me.C1WornMageloSlot1Link.Width = 45
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle40.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewTextBoxColumn14.HeaderText = "Slot 2 Augmentation"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn14.Width = 200
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn15.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn15.Visible = False
        Me.DataGridViewTextBoxColumn15.Width = 40
        '
        'C1Slot2LucyLink
        '
        Me.C1Slot2LucyLink.HeaderText = "Aug 2"
        Me.C1Slot2LucyLink.Name = "C1Slot2LucyLink"
        Me.C1Slot2LucyLink.ReadOnly = True
        Me.C1Slot2LucyLink.Text = "Lucy"
        Me.C1Slot2LucyLink.UseColumnTextForButtonValue = True
        Me.C1Slot2LucyLink.Visible = False
        Me.C1Slot2LucyLink.Width = 39
        '
        'C1Slot2MageloLink
        '
        Me.C1Slot2MageloLink.HeaderText = "Aug 2"
        Me.C1Slot2MageloLink.Name = "C1Slot2MageloLink"
        Me.C1Slot2MageloLink.ReadOnly = True
        Me.C1Slot2MageloLink.Text = "Magelo"
        Me.C1Slot2MageloLink.UseColumnTextForButtonValue = True
        Me.C1Slot2MageloLink.Visible = False
        Me.C1Slot2MageloLink.Width = 45
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle42.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTextBoxColumn16.HeaderText = "Slot 3 Augmentation"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn16.Width = 200
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn17.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn17.HeaderText = "ID"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Visible = False
        Me.DataGridViewTextBoxColumn17.Width = 40
        '
        'C1Aug3LucyLink
        '
        Me.C1Aug3LucyLink.HeaderText = "Aug 3"
        Me.C1Aug3LucyLink.Name = "C1Aug3LucyLink"
        Me.C1Aug3LucyLink.ReadOnly = True
        Me.C1Aug3LucyLink.Text = "Lucy"
        Me.C1Aug3LucyLink.UseColumnTextForButtonValue = True
        Me.C1Aug3LucyLink.Visible = False
        Me.C1Aug3LucyLink.Width = 39
        '
        'C1Aug3MageloLink
        '
        Me.C1Aug3MageloLink.HeaderText = "Aug 3"
        Me.C1Aug3MageloLink.Name = "C1Aug3MageloLink"
        Me.C1Aug3MageloLink.ReadOnly = True
        Me.C1Aug3MageloLink.Text = "Magelo"
        Me.C1Aug3MageloLink.UseColumnTextForButtonValue = True
        Me.C1Aug3MageloLink.Visible = False
        Me.C1Aug3MageloLink.Width = 45
        '
        'ColumnSlot3Augmentation
        '
        Me.ColumnSlot3Augmentation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle44.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ColumnSlot3Augmentation.DefaultCellStyle = DataGridViewCellStyle44
        Me.ColumnSlot3Augmentation.HeaderText = "Slot 4 Augmentation"
        Me.ColumnSlot3Augmentation.Name = "ColumnSlot3Augmentation"
        Me.ColumnSlot3Augmentation.ReadOnly = True
        Me.ColumnSlot3Augmentation.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSlot3Augmentation.Width = 200
        '
        'ColumnSlot4ID
        '
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.ColumnSlot4ID.DefaultCellStyle = DataGridViewCellStyle45
        Me.ColumnSlot4ID.HeaderText = "ID"
        Me.ColumnSlot4ID.Name = "ColumnSlot4ID"
        Me.ColumnSlot4ID.ReadOnly = True
        Me.ColumnSlot4ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSlot4ID.Visible = False
        Me.ColumnSlot4ID.Width = 40
        '
        'C1Aug4LucyLink
        '
        Me.C1Aug4LucyLink.HeaderText = "Aug 4"
        Me.C1Aug4LucyLink.Name = "C1Aug4LucyLink"
        Me.C1Aug4LucyLink.ReadOnly = True
        Me.C1Aug4LucyLink.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C1Aug4LucyLink.Text = "Lucy"
        Me.C1Aug4LucyLink.UseColumnTextForButtonValue = True
        Me.C1Aug4LucyLink.Visible = False
        Me.C1Aug4LucyLink.Width = 39
        '
        'C1Aug4MageloLink
        '
        Me.C1Aug4MageloLink.HeaderText = "Aug 4"
        Me.C1Aug4MageloLink.Name = "C1Aug4MageloLink"
        Me.C1Aug4MageloLink.ReadOnly = True
        Me.C1Aug4MageloLink.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C1Aug4MageloLink.Text = "Magelo"
        Me.C1Aug4MageloLink.UseColumnTextForButtonValue = True
        Me.C1Aug4MageloLink.Visible = False
        Me.C1Aug4MageloLink.Width = 45
        '
        'ColumnSlot5Augmentation
        '
        Me.ColumnSlot5Augmentation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ColumnSlot5Augmentation.DefaultCellStyle = DataGridViewCellStyle46
        Me.ColumnSlot5Augmentation.HeaderText = "Slot 5 Augmentation"
        Me.ColumnSlot5Augmentation.Name = "ColumnSlot5Augmentation"
        Me.ColumnSlot5Augmentation.ReadOnly = True
        Me.ColumnSlot5Augmentation.Width = 200
        '
        'ColumnSlot5ID
        '
        Me.ColumnSlot5ID.HeaderText = "ID"
        Me.ColumnSlot5ID.Name = "ColumnSlot5ID"
        Me.ColumnSlot5ID.ReadOnly = True
        Me.ColumnSlot5ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSlot5ID.Visible = False
        Me.ColumnSlot5ID.Width = 40
        '
        'C1Aug5LucyLink
        '
        Me.C1Aug5LucyLink.HeaderText = "Aug 5"
        Me.C1Aug5LucyLink.Name = "C1Aug5LucyLink"
        Me.C1Aug5LucyLink.ReadOnly = True
        Me.C1Aug5LucyLink.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C1Aug5LucyLink.Text = "Lucy"
        Me.C1Aug5LucyLink.UseColumnTextForButtonValue = True
        Me.C1Aug5LucyLink.Visible = False
        Me.C1Aug5LucyLink.Width = 39
        '
        'C1Aug5MageloLink
        '
        Me.C1Aug5MageloLink.HeaderText = "Aug 5"
        Me.C1Aug5MageloLink.Name = "C1Aug5MageloLink"
        Me.C1Aug5MageloLink.ReadOnly = True
        Me.C1Aug5MageloLink.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C1Aug5MageloLink.Text = "Magelo"
        Me.C1Aug5MageloLink.UseColumnTextForButtonValue = True
        Me.C1Aug5MageloLink.Visible = False
        Me.C1Aug5MageloLink.Width = 45
        '
        'ColumnSlot6Augmentation
        '
        Me.ColumnSlot6Augmentation.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle47.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.ColumnSlot6Augmentation.DefaultCellStyle = DataGridViewCellStyle47
        Me.ColumnSlot6Augmentation.HeaderText = "Slot 6 Augmentation"
        Me.ColumnSlot6Augmentation.Name = "ColumnSlot6Augmentation"
        Me.ColumnSlot6Augmentation.ReadOnly = True
        Me.ColumnSlot6Augmentation.Width = 200
        '
        'ColumnSlot6ID
        '
        Me.ColumnSlot6ID.HeaderText = "ID"
        Me.ColumnSlot6ID.Name = "ColumnSlot6ID"
        Me.ColumnSlot6ID.ReadOnly = True
        Me.ColumnSlot6ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ColumnSlot6ID.Visible = False
        Me.ColumnSlot6ID.Width = 40
        '
        'C1Aug6LucyLink
        '
        Me.C1Aug6LucyLink.HeaderText = "Aug 6"
        Me.C1Aug6LucyLink.Name = "C1Aug6LucyLink"
        Me.C1Aug6LucyLink.ReadOnly = True
        Me.C1Aug6LucyLink.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C1Aug6LucyLink.Text = "Lucy"
        Me.C1Aug6LucyLink.UseColumnTextForButtonValue = True
        Me.C1Aug6LucyLink.Visible = False
        Me.C1Aug6LucyLink.Width = 39
        '
        'C1Aug6MageloLink
        '
        Me.C1Aug6MageloLink.HeaderText = "Aug 6"
        Me.C1Aug6MageloLink.Name = "C1Aug6MageloLink"
        Me.C1Aug6MageloLink.ReadOnly = True
        Me.C1Aug6MageloLink.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C1Aug6MageloLink.Text = "Magelo"
        Me.C1Aug6MageloLink.UseColumnTextForButtonValue = True
        Me.C1Aug6MageloLink.Visible = False
        Me.C1Aug6MageloLink.Width = 45
        '
        'AchievementsTabPage
        '
        Me.AchievementsTabPage.Controls.Add(Me.AchieveTableLayoutPanel)
        Me.AchievementsTabPage.Location = New System.Drawing.Point(4, 22)
        Me.AchievementsTabPage.Name = "AchievementsTabPage"
        Me.AchievementsTabPage.Size = New System.Drawing.Size(1740, 952)
        Me.AchievementsTabPage.TabIndex = 6
        Me.AchievementsTabPage.Text = "Achievements"
        Me.AchievementsTabPage.UseVisualStyleBackColor = True
        '
        'AchieveTableLayoutPanel
        '
        Me.AchieveTableLayoutPanel.ColumnCount = 2
        Me.AchieveTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 51.83908!))
        Me.AchieveTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 48.16092!))
        Me.AchieveTableLayoutPanel.Controls.Add(Me.AchSearchResultsGroupBox, 1, 1)
        Me.AchieveTableLayoutPanel.Controls.Add(Me.AchieveSearchGroupBox, 1, 0)
        Me.AchieveTableLayoutPanel.Controls.Add(Me.AchTreeViewAdv, 0, 0)
        Me.AchieveTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AchieveTableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.AchieveTableLayoutPanel.Name = "AchieveTableLayoutPanel"
        Me.AchieveTableLayoutPanel.RowCount = 2
        Me.AchieveTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 44.44444!))
        Me.AchieveTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 55.55556!))
        Me.AchieveTableLayoutPanel.Size = New System.Drawing.Size(1740, 952)
        Me.AchieveTableLayoutPanel.TabIndex = 11
        '
        'AchSearchResultsGroupBox
        '
        Me.AchSearchResultsGroupBox.Controls.Add(Me.AchievementsSearchResultsTextBox)
        Me.AchSearchResultsGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AchSearchResultsGroupBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AchSearchResultsGroupBox.Location = New System.Drawing.Point(905, 426)
        Me.AchSearchResultsGroupBox.Name = "AchSearchResultsGroupBox"
        Me.AchSearchResultsGroupBox.Size = New System.Drawing.Size(832, 523)
        Me.AchSearchResultsGroupBox.TabIndex = 3
        Me.AchSearchResultsGroupBox.TabStop = False
        Me.AchSearchResultsGroupBox.Text = "Search results:"
        '
        'AchievementsSearchResultsTextBox
        '
        Me.AchievementsSearchResultsTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AchievementsSearchResultsTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AchievementsSearchResultsTextBox.Location = New System.Drawing.Point(3, 22)
        Me.AchievementsSearchResultsTextBox.Multiline = True
        Me.AchievementsSearchResultsTextBox.Name = "AchievementsSearchResultsTextBox"
        Me.AchievementsSearchResultsTextBox.ReadOnly = True
        Me.AchievementsSearchResultsTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.AchievementsSearchResultsTextBox.Size = New System.Drawing.Size(826, 498)
        Me.AchievementsSearchResultsTextBox.TabIndex = 10
        '
        'AchieveSearchGroupBox
        '
        Me.AchieveSearchGroupBox.Controls.Add(Me.AchNWTableLayoutPanel)
        Me.AchieveSearchGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AchieveSearchGroupBox.Location = New System.Drawing.Point(905, 3)
        Me.AchieveSearchGroupBox.Name = "AchieveSearchGroupBox"
        Me.AchieveSearchGroupBox.Size = New System.Drawing.Size(832, 417)
        Me.AchieveSearchGroupBox.TabIndex = 4
        Me.AchieveSearchGroupBox.TabStop = False
        '
        'AchNWTableLayoutPanel
        '
        Me.AchNWTableLayoutPanel.ColumnCount = 2
        Me.AchNWTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.AchNWTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.AchNWTableLayoutPanel.Controls.Add(Me.CharacterNameLabel, 0, 0)
        Me.AchNWTableLayoutPanel.Controls.Add(Me.TreeViewCollapseButton, 0, 2)
        Me.AchNWTableLayoutPanel.Controls.Add(Me.SearchAchievementsButton, 0, 4)
        Me.AchNWTableLayoutPanel.Controls.Add(Me.AchTreeExConLabel, 0, 1)
        Me.AchNWTableLayoutPanel.Controls.Add(Me.ClearAchieveSearchButton, 1, 4)
        Me.AchNWTableLayoutPanel.Controls.Add(Me.AchievementsSearchTextBox, 0, 3)
        Me.AchNWTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.AchNWTableLayoutPanel.Location = New System.Drawing.Point(3, 16)
        Me.AchNWTableLayoutPanel.Name = "AchNWTableLayoutPanel"
        Me.AchNWTableLayoutPanel.RowCount = 5
        Me.AchNWTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.AchNWTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.AchNWTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.AchNWTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.AchNWTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.AchNWTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.AchNWTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.AchNWTableLayoutPanel.Size = New System.Drawing.Size(826, 398)
        Me.AchNWTableLayoutPanel.TabIndex = 11
        '
        'CharacterNameLabel
        '
        Me.CharacterNameLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CharacterNameLabel.AutoSize = True
        Me.AchNWTableLayoutPanel.SetColumnSpan(Me.CharacterNameLabel, 2)
        Me.CharacterNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CharacterNameLabel.Location = New System.Drawing.Point(277, 27)
        Me.CharacterNameLabel.Name = "CharacterNameLabel"
        Me.CharacterNameLabel.Size = New System.Drawing.Size(271, 25)
        Me.CharacterNameLabel.TabIndex = 10
        Me.CharacterNameLabel.Text = "Character Name goes here"
        '
        'TreeViewCollapseButton
        '
        Me.TreeViewCollapseButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AchNWTableLayoutPanel.SetColumnSpan(Me.TreeViewCollapseButton, 2)
        Me.TreeViewCollapseButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeViewCollapseButton.Location = New System.Drawing.Point(348, 181)
        Me.TreeViewCollapseButton.Name = "TreeViewCollapseButton"
        Me.TreeViewCollapseButton.Size = New System.Drawing.Size(130, 32)
        Me.TreeViewCollapseButton.TabIndex = 3
        Me.TreeViewCollapseButton.Text = "Collapse All"
        Me.TreeViewCollapseButton.UseVisualStyleBackColor = True
        '
        'SearchAchievementsButton
        '
        Me.SearchAchievementsButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.SearchAchievementsButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SearchAchievementsButton.Location = New System.Drawing.Point(146, 327)
        Me.SearchAchievementsButton.Name = "SearchAchievementsButton"
        Me.SearchAchievementsButton.Size = New System.Drawing.Size(120, 60)
        Me.SearchAchievementsButton.TabIndex = 1
        Me.SearchAchievementsButton.Text = "Search achievements"
        Me.SearchAchievementsButton.UseVisualStyleBackColor = True
        '
        'AchTreeExConLabel
        '
        Me.AchTreeExConLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AchTreeExConLabel.AutoSize = True
        Me.AchNWTableLayoutPanel.SetColumnSpan(Me.AchTreeExConLabel, 2)
        Me.AchTreeExConLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AchTreeExConLabel.Location = New System.Drawing.Point(155, 105)
        Me.AchTreeExConLabel.Name = "AchTreeExConLabel"
        Me.AchTreeExConLabel.Size = New System.Drawing.Size(516, 26)
        Me.AchTreeExConLabel.TabIndex = 1
        Me.AchTreeExConLabel.Text = "🡸 Click on achievement text to expand/collapse tree"
        '
        'ClearAchieveSearchButton
        '
        Me.ClearAchieveSearchButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ClearAchieveSearchButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearAchieveSearchButton.Location = New System.Drawing.Point(559, 327)
        Me.ClearAchieveSearchButton.Name = "ClearAchieveSearchButton"
        Me.ClearAchieveSearchButton.Size = New System.Drawing.Size(120, 60)
        Me.ClearAchieveSearchButton.TabIndex = 2
        Me.ClearAchieveSearchButton.Text = "Clear search"
        Me.ClearAchieveSearchButton.UseVisualStyleBackColor = True
        '
        'AchievementsSearchTextBox
        '
        Me.AchievementsSearchTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.AchievementsSearchTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AchNWTableLayoutPanel.SetColumnSpan(Me.AchievementsSearchTextBox, 2)
        Me.AchievementsSearchTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AchievementsSearchTextBox.Location = New System.Drawing.Point(250, 265)
        Me.AchievementsSearchTextBox.Name = "AchievementsSearchTextBox"
        Me.AchievementsSearchTextBox.Size = New System.Drawing.Size(325, 23)
        Me.AchievementsSearchTextBox.TabIndex = 0
        '
        'AchTreeViewAdv
        '
        Me.AchTreeViewAdv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.AchTreeViewAdv.BackColor = System.Drawing.Color.White
        TreeNodeAdvStyleInfo1.CheckBoxTickThickness = 1
        TreeNodeAdvStyleInfo1.CheckColor = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        TreeNodeAdvStyleInfo1.EnsureDefaultOptionedChild = True
        TreeNodeAdvStyleInfo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        TreeNodeAdvStyleInfo1.IntermediateCheckColor = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        TreeNodeAdvStyleInfo1.OptionButtonColor = System.Drawing.Color.FromArgb(CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(109, Byte), Integer))
        TreeNodeAdvStyleInfo1.SelectedOptionButtonColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer), CType(CType(210, Byte), Integer))
        TreeNodeAdvStyleInfo1.ShowOptionButton = False
        TreeNodeAdvStyleInfo1.ShowPlusMinus = True
        TreeNodeAdvStyleInfo1.TextColor = System.Drawing.SystemColors.ControlText
        Me.AchTreeViewAdv.BaseStylePairs.AddRange(New Syncfusion.Windows.Forms.Tools.StyleNamePair() {New Syncfusion.Windows.Forms.Tools.StyleNamePair("Standard", TreeNodeAdvStyleInfo1)})
        Me.AchTreeViewAdv.BeforeTouchSize = New System.Drawing.Size(896, 946)
        Me.AchTreeViewAdv.Border3DStyle = System.Windows.Forms.Border3DStyle.Flat
        Me.AchTreeViewAdv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AchTreeViewAdv.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.AchTreeViewAdv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.AchTreeViewAdv.GutterSpace = 15
        Me.AchTreeViewAdv.HelpTextControl.BaseThemeName = Nothing
        Me.AchTreeViewAdv.HelpTextControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AchTreeViewAdv.HelpTextControl.Location = New System.Drawing.Point(0, 0)
        Me.AchTreeViewAdv.HelpTextControl.Name = ""
        Me.AchTreeViewAdv.HelpTextControl.Size = New System.Drawing.Size(15, 15)
        Me.AchTreeViewAdv.HelpTextControl.TabIndex = 0
        Me.AchTreeViewAdv.HelpTextControl.Visible = True
        Me.AchTreeViewAdv.InactiveSelectedNodeForeColor = System.Drawing.SystemColors.ControlText
        Me.AchTreeViewAdv.Indent = 35
        Me.AchTreeViewAdv.ItemHeight = 35
        Me.AchTreeViewAdv.Location = New System.Drawing.Point(3, 3)
        Me.AchTreeViewAdv.MetroColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.AchTreeViewAdv.MetroScrollBars = True
        Me.AchTreeViewAdv.MouseWheelScrollLines = 1
        Me.AchTreeViewAdv.Name = "AchTreeViewAdv"
        Me.AchTreeViewAdv.OwnerDrawNodesBackground = True
        Me.AchieveTableLayoutPanel.SetRowSpan(Me.AchTreeViewAdv, 2)
        Me.AchTreeViewAdv.SelectedNodeBackground = New Syncfusion.Drawing.BrushInfo(System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer)))
        Me.AchTreeViewAdv.SelectedNodeForeColor = System.Drawing.SystemColors.HighlightText
        Me.AchTreeViewAdv.SelectionMode = Syncfusion.Windows.Forms.Tools.TreeSelectionMode.MultiSelectAll
        Me.AchTreeViewAdv.ShowDragNodeCue = False
        Me.AchTreeViewAdv.ShowFocusRect = False
        Me.AchTreeViewAdv.ShowToolTip = False
        Me.AchTreeViewAdv.Size = New System.Drawing.Size(896, 946)
        Me.AchTreeViewAdv.Style = Syncfusion.Windows.Forms.Tools.TreeStyle.Metro
        Me.AchTreeViewAdv.SuspendExpandRecalculate = True
        Me.AchTreeViewAdv.TabIndex = 5
        Me.AchTreeViewAdv.ThemeName = "Metro"
        Me.AchTreeViewAdv.ThemeStyle.TreeNodeAdvStyle.CheckBoxTickThickness = 0
        Me.AchTreeViewAdv.ThemeStyle.TreeNodeAdvStyle.EnsureDefaultOptionedChild = True
        Me.AchTreeViewAdv.ToolTipControl.BackColor = System.Drawing.SystemColors.Info
        Me.AchTreeViewAdv.ToolTipControl.BaseThemeName = Nothing
        Me.AchTreeViewAdv.ToolTipControl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AchTreeViewAdv.ToolTipControl.Location = New System.Drawing.Point(0, 0)
        Me.AchTreeViewAdv.ToolTipControl.Name = ""
        Me.AchTreeViewAdv.ToolTipControl.Size = New System.Drawing.Size(15, 15)
        Me.AchTreeViewAdv.ToolTipControl.TabIndex = 0
        Me.AchTreeViewAdv.ToolTipControl.Visible = True
        '
        'C1RawInvTabPage
        '
        Me.C1RawInvTabPage.Controls.Add(Me.CharacterInventoryTextBox)
        Me.C1RawInvTabPage.Location = New System.Drawing.Point(4, 22)
        Me.C1RawInvTabPage.Name = "C1RawInvTabPage"
        Me.C1RawInvTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.C1RawInvTabPage.Size = New System.Drawing.Size(1740, 952)
        Me.C1RawInvTabPage.TabIndex = 0
        Me.C1RawInvTabPage.Text = "Raw Inventory"
        Me.C1RawInvTabPage.UseVisualStyleBackColor = True
        '
        'CharacterInventoryTextBox
        '
        Me.CharacterInventoryTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CharacterInventoryTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CharacterInventoryTextBox.Location = New System.Drawing.Point(3, 3)
        Me.CharacterInventoryTextBox.Multiline = True
        Me.CharacterInventoryTextBox.Name = "CharacterInventoryTextBox"
        Me.CharacterInventoryTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CharacterInventoryTextBox.Size = New System.Drawing.Size(1734, 946)
        Me.CharacterInventoryTextBox.TabIndex = 1
        '
        'C1RawRETabPage
        '
        Me.C1RawRETabPage.Controls.Add(Me.RETextBox)
        Me.C1RawRETabPage.Location = New System.Drawing.Point(4, 22)
        Me.C1RawRETabPage.Name = "C1RawRETabPage"
        Me.C1RawRETabPage.Size = New System.Drawing.Size(1740, 952)
        Me.C1RawRETabPage.TabIndex = 5
        Me.C1RawRETabPage.Text = "Raw Real Estate"
        Me.C1RawRETabPage.UseVisualStyleBackColor = True
        '
        'RETextBox
        '
        Me.RETextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RETextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RETextBox.Location = New System.Drawing.Point(0, 0)
        Me.RETextBox.Multiline = True
        Me.RETextBox.Name = "RETextBox"
        Me.RETextBox.ReadOnly = True
        Me.RETextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.RETextBox.Size = New System.Drawing.Size(1740, 952)
        Me.RETextBox.TabIndex = 2
        '
        'RawAchTabPage
        '
        Me.RawAchTabPage.Controls.Add(Me.RawAchTextBox)
        Me.RawAchTabPage.Location = New System.Drawing.Point(4, 22)
        Me.RawAchTabPage.Name = "RawAchTabPage"
        Me.RawAchTabPage.Size = New System.Drawing.Size(1740, 952)
        Me.RawAchTabPage.TabIndex = 7
        Me.RawAchTabPage.Text = "Raw Achievements"
        Me.RawAchTabPage.UseVisualStyleBackColor = True
        '
        'RawAchTextBox
        '
        Me.RawAchTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RawAchTextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RawAchTextBox.Location = New System.Drawing.Point(0, 0)
        Me.RawAchTextBox.Multiline = True
        Me.RawAchTextBox.Name = "RawAchTextBox"
        Me.RawAchTextBox.ReadOnly = True
        Me.RawAchTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.RawAchTextBox.Size = New System.Drawing.Size(1740, 952)
        Me.RawAchTextBox.TabIndex = 1
        '
        'AllItemsTabPage
        '
        Me.AllItemsTabPage.BackColor = System.Drawing.Color.Transparent
        Me.AllItemsTabPage.Controls.Add(Me.DataGridViewAllItems)
        Me.AllItemsTabPage.Location = New System.Drawing.Point(4, 39)
        Me.AllItemsTabPage.Name = "AllItemsTabPage"
        Me.AllItemsTabPage.Size = New System.Drawing.Size(1754, 984)
        Me.AllItemsTabPage.TabIndex = 14
        '
        'DataGridViewAllItems
        '
        Me.DataGridViewAllItems.AllowUserToAddRows = False
        Me.DataGridViewAllItems.AllowUserToDeleteRows = False
        Me.DataGridViewAllItems.AllowUserToResizeColumns = False
        Me.DataGridViewAllItems.AllowUserToResizeRows = False
        Me.DataGridViewAllItems.AutoGenerateColumns = False
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.LightCyan
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewAllItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridViewAllItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridViewAllItems.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.AllaButton, Me.Link_Button, Me.MageloButton, Me.DataGridViewTextBoxColumn1, Me.Server, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn4})
        Me.DataGridViewAllItems.DataSource = Me.BindingSource1
        Me.DataGridViewAllItems.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridViewAllItems.EnableHeadersVisualStyles = False
        Me.DataGridViewAllItems.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewAllItems.Name = "DataGridViewAllItems"
        Me.DataGridViewAllItems.ReadOnly = True
        Me.DataGridViewAllItems.RowHeadersVisible = False
        Me.DataGridViewAllItems.RowHeadersWidth = 4
        Me.DataGridViewAllItems.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridViewAllItems.Size = New System.Drawing.Size(1754, 984)
        Me.DataGridViewAllItems.TabIndex = 2
        '
        'AllaButton
        '
        Me.AllaButton.HeaderText = "Item Link"
        Me.AllaButton.Name = "AllaButton"
        Me.AllaButton.ReadOnly = True
        Me.AllaButton.Text = "Allakhazam"
        Me.AllaButton.UseColumnTextForButtonValue = True
        Me.AllaButton.Width = 67
        '
        'Link_Button
        '
        Me.Link_Button.HeaderText = "Item Link"
        Me.Link_Button.Name = "Link_Button"
        Me.Link_Button.ReadOnly = True
        Me.Link_Button.Text = "Lucy"
        Me.Link_Button.UseColumnTextForButtonValue = True
        Me.Link_Button.Width = 63
        '
        'MageloButton
        '
        Me.MageloButton.HeaderText = "Item Link"
        Me.MageloButton.Name = "MageloButton"
        Me.MageloButton.ReadOnly = True
        Me.MageloButton.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MageloButton.Text = "Magelo"
        Me.MageloButton.UseColumnTextForButtonValue = True
        Me.MageloButton.Width = 63
        '
        'Server
        '
        Me.Server.DataPropertyName = "Server"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Server.DefaultCellStyle = DataGridViewCellStyle49
        Me.Server.HeaderText = "Server"
        Me.Server.Name = "Server"
        Me.Server.ReadOnly = True
        Me.Server.Width = 75
        '
        'CollectTabPage
        '
        Me.CollectTabPage.Controls.Add(Me.CollectDataGridView)
        Me.CollectTabPage.Location = New System.Drawing.Point(4, 39)
        Me.CollectTabPage.Name = "CollectTabPage"
        Me.CollectTabPage.Size = New System.Drawing.Size(1754, 984)
        Me.CollectTabPage.TabIndex = 15
        Me.CollectTabPage.UseVisualStyleBackColor = True
        '
        'CollectDataGridView
        '
        Me.CollectDataGridView.AllowUserToAddRows = False
        Me.CollectDataGridView.AllowUserToDeleteRows = False
        Me.CollectDataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells
        Me.CollectDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CollectDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Expansion, Me.CollectionSet, Me.Collectable})
        Me.CollectDataGridView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CollectDataGridView.Location = New System.Drawing.Point(0, 0)
        Me.CollectDataGridView.Name = "CollectDataGridView"
        Me.CollectDataGridView.ReadOnly = True
        Me.CollectDataGridView.RowHeadersVisible = False
        Me.CollectDataGridView.Size = New System.Drawing.Size(1754, 984)
        Me.CollectDataGridView.TabIndex = 0
        '
        'Expansion
        '
        Me.Expansion.HeaderText = "Expansion"
        Me.Expansion.Name = "Expansion"
        Me.Expansion.ReadOnly = True
        Me.Expansion.Width = 81
        '
        'CollectionSet
        '
        Me.CollectionSet.HeaderText = "Set"
        Me.CollectionSet.Name = "CollectionSet"
        Me.CollectionSet.ReadOnly = True
        Me.CollectionSet.Width = 48
        '
        'Collectable
        '
        Me.Collectable.HeaderText = "Collectable"
        Me.Collectable.Name = "Collectable"
        Me.Collectable.ReadOnly = True
        Me.Collectable.Width = 84
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "logo_mogo.png")
        Me.ImageList1.Images.SetKeyName(1, "logo_mogo.png")
        Me.ImageList1.Images.SetKeyName(2, "checkbox checked -cleaned bigger check.png")
        Me.ImageList1.Images.SetKeyName(3, "checkbox unchecked -cleaned.png")
        Me.ImageList1.Images.SetKeyName(4, "Padlock-Silhouette-Icon.png")
        Me.ImageList1.Images.SetKeyName(5, "Compile_191.png")
        Me.ImageList1.Images.SetKeyName(6, "GridSplitterElement_10711.png")
        '
        'TextBoxSearch
        '
        Me.TextBoxSearch.Location = New System.Drawing.Point(676, 4)
        Me.TextBoxSearch.Name = "TextBoxSearch"
        Me.TextBoxSearch.Size = New System.Drawing.Size(125, 20)
        Me.TextBoxSearch.TabIndex = 0
        Me.TextBoxSearch.Visible = False
        '
        'ButtonSearch
        '
        Me.ButtonSearch.BackColor = System.Drawing.Color.Transparent
        Me.ButtonSearch.Enabled = False
        Me.ButtonSearch.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.ButtonSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSearch.Image = My.Resources.Resources.search_glyph
        Me.ButtonSearch.Location = New System.Drawing.Point(800, 4)
        Me.ButtonSearch.Name = "ButtonSearch"
        Me.ButtonSearch.Size = New System.Drawing.Size(23, 20)
        Me.ButtonSearch.TabIndex = 10
        Me.ButtonSearch.UseVisualStyleBackColor = False
        Me.ButtonSearch.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButtonCharacter1, Me.ToolStripButtonCharacter2, Me.ToolStripButtonCharacter3, Me.ToolStripButtonCharacter4, Me.ToolStripButtonCharacter5, Me.ToolStripButtonCharacter6, Me.ToolStripButtonCharacter7, Me.ToolStripButtonCharacter8, Me.ToolStripButtonCharacter9, Me.ToolStripButtonCharacter10, Me.ToolStripButtonCharacter11, Me.ToolStripButtonCharacter12, Me.ToolStripButtonCharacter13, Me.ToolStripButtonCharacter14})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1762, 25)
        Me.ToolStrip1.TabIndex = 3
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButtonCharacter1
        '
        Me.ToolStripButtonCharacter1.Checked = True
        Me.ToolStripButtonCharacter1.CheckOnClick = True
        Me.ToolStripButtonCharacter1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripButtonCharacter1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter1.Image = CType(resources.GetObject("ToolStripButtonCharacter1.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter1.Name = "ToolStripButtonCharacter1"
        Me.ToolStripButtonCharacter1.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripButtonCharacter1.Text = "ToolStripButton1"
        '
        'ToolStripButtonCharacter2
        '
        Me.ToolStripButtonCharacter2.CheckOnClick = True
        Me.ToolStripButtonCharacter2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter2.Image = CType(resources.GetObject("ToolStripButtonCharacter2.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter2.Name = "ToolStripButtonCharacter2"
        Me.ToolStripButtonCharacter2.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripButtonCharacter2.Text = "ToolStripButton2"
        Me.ToolStripButtonCharacter2.Visible = False
        '
        'ToolStripButtonCharacter3
        '
        Me.ToolStripButtonCharacter3.CheckOnClick = True
        Me.ToolStripButtonCharacter3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter3.Image = CType(resources.GetObject("ToolStripButtonCharacter3.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter3.Name = "ToolStripButtonCharacter3"
        Me.ToolStripButtonCharacter3.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripButtonCharacter3.Text = "ToolStripButton3"
        Me.ToolStripButtonCharacter3.Visible = False
        '
        'ToolStripButtonCharacter4
        '
        Me.ToolStripButtonCharacter4.CheckOnClick = True
        Me.ToolStripButtonCharacter4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter4.Image = CType(resources.GetObject("ToolStripButtonCharacter4.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter4.Name = "ToolStripButtonCharacter4"
        Me.ToolStripButtonCharacter4.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripButtonCharacter4.Text = "ToolStripButton4"
        Me.ToolStripButtonCharacter4.Visible = False
        '
        'ToolStripButtonCharacter5
        '
        Me.ToolStripButtonCharacter5.CheckOnClick = True
        Me.ToolStripButtonCharacter5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter5.Image = CType(resources.GetObject("ToolStripButtonCharacter5.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter5.Name = "ToolStripButtonCharacter5"
        Me.ToolStripButtonCharacter5.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripButtonCharacter5.Text = "ToolStripButton5"
        Me.ToolStripButtonCharacter5.Visible = False
        '
        'ToolStripButtonCharacter6
        '
        Me.ToolStripButtonCharacter6.CheckOnClick = True
        Me.ToolStripButtonCharacter6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter6.Image = CType(resources.GetObject("ToolStripButtonCharacter6.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter6.Name = "ToolStripButtonCharacter6"
        Me.ToolStripButtonCharacter6.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripButtonCharacter6.Text = "ToolStripButton6"
        Me.ToolStripButtonCharacter6.Visible = False
        '
        'ToolStripButtonCharacter7
        '
        Me.ToolStripButtonCharacter7.CheckOnClick = True
        Me.ToolStripButtonCharacter7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter7.Image = CType(resources.GetObject("ToolStripButtonCharacter7.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter7.Name = "ToolStripButtonCharacter7"
        Me.ToolStripButtonCharacter7.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripButtonCharacter7.Text = "ToolStripButton7"
        Me.ToolStripButtonCharacter7.Visible = False
        '
        'ToolStripButtonCharacter8
        '
        Me.ToolStripButtonCharacter8.CheckOnClick = True
        Me.ToolStripButtonCharacter8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter8.Image = CType(resources.GetObject("ToolStripButtonCharacter8.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter8.Name = "ToolStripButtonCharacter8"
        Me.ToolStripButtonCharacter8.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripButtonCharacter8.Text = "ToolStripButton8"
        Me.ToolStripButtonCharacter8.ToolTipText = "ToolStripButton8"
        Me.ToolStripButtonCharacter8.Visible = False
        '
        'ToolStripButtonCharacter9
        '
        Me.ToolStripButtonCharacter9.CheckOnClick = True
        Me.ToolStripButtonCharacter9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter9.Image = CType(resources.GetObject("ToolStripButtonCharacter9.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter9.Name = "ToolStripButtonCharacter9"
        Me.ToolStripButtonCharacter9.Size = New System.Drawing.Size(99, 22)
        Me.ToolStripButtonCharacter9.Text = "ToolStripButton9"
        Me.ToolStripButtonCharacter9.Visible = False
        '
        'ToolStripButtonCharacter10
        '
        Me.ToolStripButtonCharacter10.CheckOnClick = True
        Me.ToolStripButtonCharacter10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter10.Image = CType(resources.GetObject("ToolStripButtonCharacter10.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter10.Name = "ToolStripButtonCharacter10"
        Me.ToolStripButtonCharacter10.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripButtonCharacter10.Text = "ToolStripButton10"
        Me.ToolStripButtonCharacter10.Visible = False
        '
        'ToolStripButtonCharacter11
        '
        Me.ToolStripButtonCharacter11.CheckOnClick = True
        Me.ToolStripButtonCharacter11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter11.Image = CType(resources.GetObject("ToolStripButtonCharacter11.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter11.Name = "ToolStripButtonCharacter11"
        Me.ToolStripButtonCharacter11.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripButtonCharacter11.Text = "ToolStripButton11"
        Me.ToolStripButtonCharacter11.Visible = False
        '
        'ToolStripButtonCharacter12
        '
        Me.ToolStripButtonCharacter12.CheckOnClick = True
        Me.ToolStripButtonCharacter12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter12.Image = CType(resources.GetObject("ToolStripButtonCharacter12.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter12.Name = "ToolStripButtonCharacter12"
        Me.ToolStripButtonCharacter12.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripButtonCharacter12.Text = "ToolStripButton12"
        Me.ToolStripButtonCharacter12.Visible = False
        '
        'ToolStripButtonCharacter13
        '
        Me.ToolStripButtonCharacter13.CheckOnClick = True
        Me.ToolStripButtonCharacter13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter13.Image = CType(resources.GetObject("ToolStripButtonCharacter13.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter13.Name = "ToolStripButtonCharacter13"
        Me.ToolStripButtonCharacter13.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripButtonCharacter13.Text = "ToolStripButton13"
        Me.ToolStripButtonCharacter13.Visible = False
        '
        'ToolStripButtonCharacter14
        '
        Me.ToolStripButtonCharacter14.CheckOnClick = True
        Me.ToolStripButtonCharacter14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButtonCharacter14.Image = CType(resources.GetObject("ToolStripButtonCharacter14.Image"), System.Drawing.Image)
        Me.ToolStripButtonCharacter14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonCharacter14.Name = "ToolStripButtonCharacter14"
        Me.ToolStripButtonCharacter14.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripButtonCharacter14.Text = "ToolStripButton14"
        Me.ToolStripButtonCharacter14.Visible = False
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(563, 0)
        Me.ToolStripContainer1.Location = New System.Drawing.Point(283, 24)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.Size = New System.Drawing.Size(563, 21)
        Me.ToolStripContainer1.TabIndex = 11
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        '
        'ButtonAllItems
        '
        Me.ButtonAllItems.Location = New System.Drawing.Point(180, 1)
        Me.ButtonAllItems.Name = "ButtonAllItems"
        Me.ButtonAllItems.Size = New System.Drawing.Size(100, 23)
        Me.ButtonAllItems.TabIndex = 12
        Me.ButtonAllItems.Text = "All Items"
        Me.ButtonAllItems.UseVisualStyleBackColor = True
        '
        'LabelNumberOfRows
        '
        Me.LabelNumberOfRows.AutoSize = True
        Me.LabelNumberOfRows.Location = New System.Drawing.Point(423, 7)
        Me.LabelNumberOfRows.Name = "LabelNumberOfRows"
        Me.LabelNumberOfRows.Size = New System.Drawing.Size(108, 13)
        Me.LabelNumberOfRows.TabIndex = 13
        Me.LabelNumberOfRows.Text = "LabelNumberOfRows"
        Me.LabelNumberOfRows.Visible = False
        '
        'LabelNumberOfItems
        '
        Me.LabelNumberOfItems.AutoSize = True
        Me.LabelNumberOfItems.Location = New System.Drawing.Point(535, 7)
        Me.LabelNumberOfItems.Name = "LabelNumberOfItems"
        Me.LabelNumberOfItems.Size = New System.Drawing.Size(106, 13)
        Me.LabelNumberOfItems.TabIndex = 14
        Me.LabelNumberOfItems.Text = "LabelNumberOfItems"
        Me.LabelNumberOfItems.Visible = False
        '
        'CheckBoxExactMatch
        '
        Me.CheckBoxExactMatch.AutoSize = True
        Me.CheckBoxExactMatch.Location = New System.Drawing.Point(831, 7)
        Me.CheckBoxExactMatch.Name = "CheckBoxExactMatch"
        Me.CheckBoxExactMatch.Size = New System.Drawing.Size(86, 17)
        Me.CheckBoxExactMatch.TabIndex = 15
        Me.CheckBoxExactMatch.Text = "Exact Match"
        Me.CheckBoxExactMatch.UseVisualStyleBackColor = True
        Me.CheckBoxExactMatch.Visible = False
        '
        'FilterByCharButton
        '
        Me.FilterByCharButton.Location = New System.Drawing.Point(941, 3)
        Me.FilterByCharButton.Name = "FilterByCharButton"
        Me.FilterByCharButton.Size = New System.Drawing.Size(101, 23)
        Me.FilterByCharButton.TabIndex = 16
        Me.FilterByCharButton.Text = "Filter"
        Me.FilterByCharButton.UseVisualStyleBackColor = True
        Me.FilterByCharButton.Visible = False
        '
        'LabelFilterState
        '
        Me.LabelFilterState.AutoSize = True
        Me.LabelFilterState.Location = New System.Drawing.Point(1048, 8)
        Me.LabelFilterState.Name = "LabelFilterState"
        Me.LabelFilterState.Size = New System.Drawing.Size(46, 13)
        Me.LabelFilterState.TabIndex = 17
        Me.LabelFilterState.Text = "Filter Off"
        Me.LabelFilterState.Visible = False
        '
        'ItemLucyRadioButton
        '
        Me.ItemLucyRadioButton.AutoSize = True
        Me.ItemLucyRadioButton.Location = New System.Drawing.Point(105, 19)
        Me.ItemLucyRadioButton.Name = "ItemLucyRadioButton"
        Me.ItemLucyRadioButton.Size = New System.Drawing.Size(48, 17)
        Me.ItemLucyRadioButton.TabIndex = 3
        Me.ItemLucyRadioButton.Text = "Lucy"
        Me.ItemLucyRadioButton.UseVisualStyleBackColor = True
        '
        'URLChoiceGroupBox
        '
        Me.URLChoiceGroupBox.Controls.Add(Me.ItemAllaRadioButton)
        Me.URLChoiceGroupBox.Controls.Add(Me.ItemMageloRadioButton)
        Me.URLChoiceGroupBox.Controls.Add(Me.ItemLucyRadioButton)
        Me.URLChoiceGroupBox.Location = New System.Drawing.Point(1222, 17)
        Me.URLChoiceGroupBox.Name = "URLChoiceGroupBox"
        Me.URLChoiceGroupBox.Size = New System.Drawing.Size(237, 43)
        Me.URLChoiceGroupBox.TabIndex = 3
        Me.URLChoiceGroupBox.TabStop = False
        Me.URLChoiceGroupBox.Text = "Clicking the name of an item takes you to:"
        '
        'ItemAllaRadioButton
        '
        Me.ItemAllaRadioButton.AutoSize = True
        Me.ItemAllaRadioButton.Checked = True
        Me.ItemAllaRadioButton.Location = New System.Drawing.Point(6, 20)
        Me.ItemAllaRadioButton.Name = "ItemAllaRadioButton"
        Me.ItemAllaRadioButton.Size = New System.Drawing.Size(79, 17)
        Me.ItemAllaRadioButton.TabIndex = 5
        Me.ItemAllaRadioButton.TabStop = True
        Me.ItemAllaRadioButton.Text = "Allakhazam"
        Me.ItemAllaRadioButton.UseVisualStyleBackColor = True
        '
        'ItemMageloRadioButton
        '
        Me.ItemMageloRadioButton.AutoSize = True
        Me.ItemMageloRadioButton.Location = New System.Drawing.Point(171, 19)
        Me.ItemMageloRadioButton.Name = "ItemMageloRadioButton"
        Me.ItemMageloRadioButton.Size = New System.Drawing.Size(60, 17)
        Me.ItemMageloRadioButton.TabIndex = 4
        Me.ItemMageloRadioButton.Text = "Magelo"
        Me.ItemMageloRadioButton.UseVisualStyleBackColor = True
        '
        'ShowHideIDButton
        '
        Me.ShowHideIDButton.Location = New System.Drawing.Point(1514, 5)
        Me.ShowHideIDButton.Name = "ShowHideIDButton"
        Me.ShowHideIDButton.Size = New System.Drawing.Size(83, 43)
        Me.ShowHideIDButton.TabIndex = 9
        Me.ShowHideIDButton.Text = "Show Item IDs"
        Me.ShowHideIDButton.UseVisualStyleBackColor = True
        '
        'CollectButton
        '
        Me.CollectButton.Location = New System.Drawing.Point(295, 1)
        Me.CollectButton.Name = "CollectButton"
        Me.CollectButton.Size = New System.Drawing.Size(100, 23)
        Me.CollectButton.TabIndex = 13
        Me.CollectButton.Text = "Collectables"
        Me.CollectButton.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "Name"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Item Name"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.Width = 300
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "FileName"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Character"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Location"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Location"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 130
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Count"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridViewTextBoxColumn5.HeaderText = "Quantity"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.ToolTipText = "Click to sort by quantity"
        Me.DataGridViewTextBoxColumn5.Width = 60
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "Slot"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridViewTextBoxColumn6.HeaderText = "Item Slots"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Width = 67
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "REName"
        Me.DataGridViewTextBoxColumn8.HeaderText = "Real Estate"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Width = 350
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "REOwner"
        Me.DataGridViewTextBoxColumn10.HeaderText = "RE Item Owner"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ID"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle31
        Me.DataGridViewTextBoxColumn4.HeaderText = "Item ID"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Width = 56
        '
        'BindingSource1
        '
        Me.BindingSource1.DataMember = "Items"
        Me.BindingSource1.DataSource = Me.DataSet1
        '
        'DataSet1
        '
        Me.DataSet1.DataSetName = "DataSet1"
        Me.DataSet1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1762, 1051)
        Me.Controls.Add(Me.CollectButton)
        Me.Controls.Add(Me.ShowHideIDButton)
        Me.Controls.Add(Me.URLChoiceGroupBox)
        Me.Controls.Add(Me.LabelFilterState)
        Me.Controls.Add(Me.FilterByCharButton)
        Me.Controls.Add(Me.CheckBoxExactMatch)
        Me.Controls.Add(Me.LabelNumberOfItems)
        Me.Controls.Add(Me.LabelNumberOfRows)
        Me.Controls.Add(Me.ButtonAllItems)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Controls.Add(Me.ButtonSearch)
        Me.Controls.Add(Me.TextBoxSearch)
        Me.Controls.Add(Me.TabControlInventory)
        Me.Controls.Add(Me.MenuStrip1)
        Me.KeyPreview = True
        Me.Name = "MainForm"
        Me.Text = "EverQuest Inventory Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControlInventory.ResumeLayout(False)
        Me.C1TabPage.ResumeLayout(False)
        Me.TabControlCharacter1.ResumeLayout(False)
        Me.C1WornTabPage.ResumeLayout(False)
        CType(Me.WornDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AchievementsTabPage.ResumeLayout(False)
        Me.AchieveTableLayoutPanel.ResumeLayout(False)
        Me.AchSearchResultsGroupBox.ResumeLayout(False)
        Me.AchSearchResultsGroupBox.PerformLayout()
        Me.AchieveSearchGroupBox.ResumeLayout(False)
        Me.AchNWTableLayoutPanel.ResumeLayout(False)
        Me.AchNWTableLayoutPanel.PerformLayout()
        CType(Me.AchTreeViewAdv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1RawInvTabPage.ResumeLayout(False)
        Me.C1RawInvTabPage.PerformLayout()
        Me.C1RawRETabPage.ResumeLayout(False)
        Me.C1RawRETabPage.PerformLayout()
        Me.RawAchTabPage.ResumeLayout(False)
        Me.RawAchTabPage.PerformLayout()
        Me.AllItemsTabPage.ResumeLayout(False)
        CType(Me.DataGridViewAllItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CollectTabPage.ResumeLayout(False)
        CType(Me.CollectDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.URLChoiceGroupBox.ResumeLayout(False)
        Me.URLChoiceGroupBox.PerformLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
