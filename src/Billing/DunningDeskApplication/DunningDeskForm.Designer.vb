Namespace Billing.DunningDeskApplication
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DunningDeskForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuBar = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshViewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportDataMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainToolStrip = New System.Windows.Forms.ToolStrip()
        Me.NewBillingToolButton = New System.Windows.Forms.ToolStripButton()
        Me.SyncBankToolButton = New System.Windows.Forms.ToolStripButton()
        Me.GenerateNoticesToolButton = New System.Windows.Forms.ToolStripButton()
        Me.SettingsToolButton = New System.Windows.Forms.ToolStripButton()
        Me.MainStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusStripDisplay = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBarDisplay = New System.Windows.Forms.ToolStripProgressBar()
        Me.LastSyncLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainTabControl = New System.Windows.Forms.TabControl()
        Me.DashboardTabPage = New System.Windows.Forms.TabPage()
        Me.StatisticsGroupBox = New System.Windows.Forms.GroupBox()
        Me.UnpaidCountLabel = New System.Windows.Forms.Label()
        Me.UnpaidTotalLabel = New System.Windows.Forms.Label()
        Me.PendingDay3Label = New System.Windows.Forms.Label()
        Me.PendingDay14Label = New System.Windows.Forms.Label()
        Me.PendingDay30Label = New System.Windows.Forms.Label()
        Me.BillingListGroupBox = New System.Windows.Forms.GroupBox()
        Me.BillingDataGrid = New System.Windows.Forms.DataGridView()
        Me.SearchText = New System.Windows.Forms.TextBox()
        Me.CriteriaBox = New System.Windows.Forms.ComboBox()
        Me.ApplyCriteriaButton = New System.Windows.Forms.Button()
        Me.ClearCriteriaButton = New System.Windows.Forms.Button()
        Me.ConfigurationTabPage = New System.Windows.Forms.TabPage()
        Me.NoticeSequenceGroupBox = New System.Windows.Forms.GroupBox()
        Me.PoliteDayNumeric = New System.Windows.Forms.NumericUpDown()
        Me.FirmDayNumeric = New System.Windows.Forms.NumericUpDown()
        Me.FormalDayNumeric = New System.Windows.Forms.NumericUpDown()
        Me.PoliteTemplateText = New System.Windows.Forms.TextBox()
        Me.FirmTemplateText = New System.Windows.Forms.TextBox()
        Me.FormalTemplateText = New System.Windows.Forms.TextBox()
        Me.PoliteDayLabel = New System.Windows.Forms.Label()
        Me.FirmDayLabel = New System.Windows.Forms.Label()
        Me.FormalDayLabel = New System.Windows.Forms.Label()
        Me.PricingGroupBox = New System.Windows.Forms.GroupBox()
        Me.FlatFeeRadio = New System.Windows.Forms.RadioButton()
        Me.PercentageRadio = New System.Windows.Forms.RadioButton()
        Me.FlatFeeAmountNumeric = New System.Windows.Forms.NumericUpDown()
        Me.PercentageAmountNumeric = New System.Windows.Forms.NumericUpDown()
        Me.BankFeedGroupBox = New System.Windows.Forms.GroupBox()
        Me.BankFeedUrlText = New System.Windows.Forms.TextBox()
        Me.TestConnectionButton = New System.Windows.Forms.Button()
        Me.SaveConfigurationButton = New System.Windows.Forms.Button()
        Me.UiToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuBar.SuspendLayout()
        Me.MainToolStrip.SuspendLayout()
        Me.MainStatusStrip.SuspendLayout()
        Me.MainTabControl.SuspendLayout()
        Me.DashboardTabPage.SuspendLayout()
        Me.StatisticsGroupBox.SuspendLayout()
        Me.BillingListGroupBox.SuspendLayout()
        CType(Me.BillingDataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ConfigurationTabPage.SuspendLayout()
        Me.NoticeSequenceGroupBox.SuspendLayout()
        CType(Me.PoliteDayNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FirmDayNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FormalDayNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PricingGroupBox.SuspendLayout()
        CType(Me.FlatFeeAmountNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PercentageAmountNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BankFeedGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenuStrip
        '
        Me.MenuBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ViewMenu, Me.ToolsMenu, Me.HelpMenu})
        Me.MenuBar.Location = New System.Drawing.Point(0, 0)
        Me.MenuBar.Name = "MainMenuStrip"
        Me.MenuBar.Size = New System.Drawing.Size(1024, 24)
        Me.MenuBar.TabIndex = 0
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitMenuItem})
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "File"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Size = New System.Drawing.Size(93, 22)
        Me.ExitMenuItem.Text = "Exit"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RefreshViewMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(44, 20)
        Me.ViewMenu.Text = "View"
        '
        'RefreshViewMenuItem
        '
        Me.RefreshViewMenuItem.Name = "RefreshViewMenuItem"
        Me.RefreshViewMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.RefreshViewMenuItem.Text = "Refresh"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportDataMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(46, 20)
        Me.ToolsMenu.Text = "Tools"
        '
        'ExportDataMenuItem
        '
        Me.ExportDataMenuItem.Name = "ExportDataMenuItem"
        Me.ExportDataMenuItem.Size = New System.Drawing.Size(135, 22)
        Me.ExportDataMenuItem.Text = "Export Data"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenu.Text = "Help"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "AboutMenuItem"
        Me.AboutMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutMenuItem.Text = "About"
        '
        'MainToolStrip
        '
        Me.MainToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewBillingToolButton, Me.SyncBankToolButton, Me.GenerateNoticesToolButton, Me.SettingsToolButton})
        Me.MainToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.MainToolStrip.Name = "MainToolStrip"
        Me.MainToolStrip.Size = New System.Drawing.Size(1024, 25)
        Me.MainToolStrip.TabIndex = 1
        '
        'NewBillingToolButton
        '
        Me.NewBillingToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.NewBillingToolButton.Name = "NewBillingToolButton"
        Me.NewBillingToolButton.Size = New System.Drawing.Size(71, 22)
        Me.NewBillingToolButton.Text = "New Billing"
        '
        'SyncBankToolButton
        '
        Me.SyncBankToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SyncBankToolButton.Name = "SyncBankToolButton"
        Me.SyncBankToolButton.Size = New System.Drawing.Size(65, 22)
        Me.SyncBankToolButton.Text = "Sync Bank"
        '
        'GenerateNoticesToolButton
        '
        Me.GenerateNoticesToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.GenerateNoticesToolButton.Name = "GenerateNoticesToolButton"
        Me.GenerateNoticesToolButton.Size = New System.Drawing.Size(101, 22)
        Me.GenerateNoticesToolButton.Text = "Generate Notices"
        '
        'SettingsToolButton
        '
        Me.SettingsToolButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.SettingsToolButton.Name = "SettingsToolButton"
        Me.SettingsToolButton.Size = New System.Drawing.Size(53, 22)
        Me.SettingsToolButton.Text = "Settings"
        '
        'MainStatusStrip
        '
        Me.MainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusStripDisplay, Me.ProgressBarDisplay, Me.LastSyncLabel})
        Me.MainStatusStrip.Location = New System.Drawing.Point(0, 539)
        Me.MainStatusStrip.Name = "MainStatusStrip"
        Me.MainStatusStrip.Size = New System.Drawing.Size(1024, 22)
        Me.MainStatusStrip.TabIndex = 2
        '
        'StatusStripDisplay
        '
        Me.StatusStripDisplay.Name = "StatusStripDisplay"
        Me.StatusStripDisplay.Size = New System.Drawing.Size(971, 17)
        Me.StatusStripDisplay.Spring = True
        Me.StatusStripDisplay.Text = "Ready"
        Me.StatusStripDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBarDisplay
        '
        Me.ProgressBarDisplay.Name = "ProgressBarDisplay"
        Me.ProgressBarDisplay.Size = New System.Drawing.Size(100, 16)
        Me.ProgressBarDisplay.Visible = False
        '
        'LastSyncLabel
        '
        Me.LastSyncLabel.Name = "LastSyncLabel"
        Me.LastSyncLabel.Size = New System.Drawing.Size(38, 17)
        Me.LastSyncLabel.Text = "Never"
        '
        'MainTabControl
        '
        Me.MainTabControl.Controls.Add(Me.DashboardTabPage)
        Me.MainTabControl.Controls.Add(Me.ConfigurationTabPage)
        Me.MainTabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabControl.Location = New System.Drawing.Point(0, 49)
        Me.MainTabControl.Name = "MainTabControl"
        Me.MainTabControl.SelectedIndex = 0
        Me.MainTabControl.Size = New System.Drawing.Size(1024, 490)
        Me.MainTabControl.TabIndex = 3
        '
        'DashboardTabPage
        '
        Me.DashboardTabPage.Controls.Add(Me.BillingListGroupBox)
        Me.DashboardTabPage.Controls.Add(Me.StatisticsGroupBox)
        Me.DashboardTabPage.Location = New System.Drawing.Point(4, 22)
        Me.DashboardTabPage.Name = "DashboardTabPage"
        Me.DashboardTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.DashboardTabPage.Size = New System.Drawing.Size(1016, 464)
        Me.DashboardTabPage.TabIndex = 0
        Me.DashboardTabPage.Text = "Dashboard"
        Me.DashboardTabPage.UseVisualStyleBackColor = True
        '
        'StatisticsGroupBox
        '
        Me.StatisticsGroupBox.Controls.Add(Me.UnpaidCountLabel)
        Me.StatisticsGroupBox.Controls.Add(Me.UnpaidTotalLabel)
        Me.StatisticsGroupBox.Controls.Add(Me.PendingDay3Label)
        Me.StatisticsGroupBox.Controls.Add(Me.PendingDay14Label)
        Me.StatisticsGroupBox.Controls.Add(Me.PendingDay30Label)
        Me.StatisticsGroupBox.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatisticsGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.StatisticsGroupBox.Name = "StatisticsGroupBox"
        Me.StatisticsGroupBox.Size = New System.Drawing.Size(1010, 80)
        Me.StatisticsGroupBox.TabIndex = 0
        Me.StatisticsGroupBox.TabStop = False
        Me.StatisticsGroupBox.Text = "Financial Overview"
        '
        'UnpaidCountLabel
        '
        Me.UnpaidCountLabel.AutoSize = True
        Me.UnpaidCountLabel.Location = New System.Drawing.Point(15, 25)
        Me.UnpaidCountLabel.Name = "UnpaidCountLabel"
        Me.UnpaidCountLabel.Size = New System.Drawing.Size(84, 13)
        Me.UnpaidCountLabel.TabIndex = 0
        Me.UnpaidCountLabel.Text = "Unpaid Count: 0"
        '
        'UnpaidTotalLabel
        '
        Me.UnpaidTotalLabel.AutoSize = True
        Me.UnpaidTotalLabel.Location = New System.Drawing.Point(15, 50)
        Me.UnpaidTotalLabel.Name = "UnpaidTotalLabel"
        Me.UnpaidTotalLabel.Size = New System.Drawing.Size(101, 13)
        Me.UnpaidTotalLabel.TabIndex = 1
        Me.UnpaidTotalLabel.Text = "Unpaid Total: $0.00"
        '
        'PendingDay3Label
        '
        Me.PendingDay3Label.AutoSize = True
        Me.PendingDay3Label.Location = New System.Drawing.Point(200, 25)
        Me.PendingDay3Label.Name = "PendingDay3Label"
        Me.PendingDay3Label.Size = New System.Drawing.Size(129, 13)
        Me.PendingDay3Label.TabIndex = 2
        Me.PendingDay3Label.Text = "Pending Notice (Day 3): 0"
        '
        'PendingDay14Label
        '
        Me.PendingDay14Label.AutoSize = True
        Me.PendingDay14Label.Location = New System.Drawing.Point(200, 50)
        Me.PendingDay14Label.Name = "PendingDay14Label"
        Me.PendingDay14Label.Size = New System.Drawing.Size(135, 13)
        Me.PendingDay14Label.TabIndex = 3
        Me.PendingDay14Label.Text = "Pending Notice (Day 14): 0"
        '
        'PendingDay30Label
        '
        Me.PendingDay30Label.AutoSize = True
        Me.PendingDay30Label.Location = New System.Drawing.Point(400, 25)
        Me.PendingDay30Label.Name = "PendingDay30Label"
        Me.PendingDay30Label.Size = New System.Drawing.Size(135, 13)
        Me.PendingDay30Label.TabIndex = 4
        Me.PendingDay30Label.Text = "Pending Notice (Day 30): 0"
        '
        'BillingListGroupBox
        '
        Me.BillingListGroupBox.Controls.Add(Me.BillingDataGrid)
        Me.BillingListGroupBox.Controls.Add(Me.SearchText)
        Me.BillingListGroupBox.Controls.Add(Me.CriteriaBox)
        Me.BillingListGroupBox.Controls.Add(Me.ApplyCriteriaButton)
        Me.BillingListGroupBox.Controls.Add(Me.ClearCriteriaButton)
        Me.BillingListGroupBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BillingListGroupBox.Location = New System.Drawing.Point(3, 3)
        Me.BillingListGroupBox.Name = "BillingListGroupBox"
        Me.BillingListGroupBox.Size = New System.Drawing.Size(1010, 458)
        Me.BillingListGroupBox.TabIndex = 1
        Me.BillingListGroupBox.TabStop = False
        Me.BillingListGroupBox.Text = "Billing Documents"
        '
        'BillingDataGrid
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BillingDataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.BillingDataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.BillingDataGrid.DefaultCellStyle = DataGridViewCellStyle2
        Me.BillingDataGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BillingDataGrid.Location = New System.Drawing.Point(3, 16)
        Me.BillingDataGrid.Name = "BillingDataGrid"
        Me.BillingDataGrid.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BillingDataGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.BillingDataGrid.Size = New System.Drawing.Size(1004, 405)
        Me.BillingDataGrid.TabIndex = 0
        '
        'SearchText
        '
        Me.SearchText.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SearchText.Location = New System.Drawing.Point(15, 432)
        Me.SearchText.Name = "SearchText"
        Me.SearchText.Size = New System.Drawing.Size(200, 20)
        Me.SearchText.TabIndex = 1
        '
        'CriteriaBox
        '
        Me.CriteriaBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CriteriaBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CriteriaBox.FormattingEnabled = True
        Me.CriteriaBox.Items.AddRange(New Object() {"All", "Unpaid", "Day 3+", "Day 14+", "Day 30+", "Paid"})
        Me.CriteriaBox.Location = New System.Drawing.Point(225, 431)
        Me.CriteriaBox.Name = "CriteriaBox"
        Me.CriteriaBox.Size = New System.Drawing.Size(121, 21)
        Me.CriteriaBox.TabIndex = 2
        '
        'ApplyCriteriaButton
        '
        Me.ApplyCriteriaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ApplyCriteriaButton.Location = New System.Drawing.Point(355, 430)
        Me.ApplyCriteriaButton.Name = "ApplyCriteriaButton"
        Me.ApplyCriteriaButton.Size = New System.Drawing.Size(75, 23)
        Me.ApplyCriteriaButton.TabIndex = 3
        Me.ApplyCriteriaButton.Text = "Apply"
        '
        'ClearCriteriaButton
        '
        Me.ClearCriteriaButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ClearCriteriaButton.Location = New System.Drawing.Point(435, 430)
        Me.ClearCriteriaButton.Name = "ClearCriteriaButton"
        Me.ClearCriteriaButton.Size = New System.Drawing.Size(75, 23)
        Me.ClearCriteriaButton.TabIndex = 4
        Me.ClearCriteriaButton.Text = "Clear"
        '
        'ConfigurationTabPage
        '
        Me.ConfigurationTabPage.Controls.Add(Me.NoticeSequenceGroupBox)
        Me.ConfigurationTabPage.Controls.Add(Me.PricingGroupBox)
        Me.ConfigurationTabPage.Controls.Add(Me.BankFeedGroupBox)
        Me.ConfigurationTabPage.Controls.Add(Me.SaveConfigurationButton)
        Me.ConfigurationTabPage.Location = New System.Drawing.Point(4, 22)
        Me.ConfigurationTabPage.Name = "ConfigurationTabPage"
        Me.ConfigurationTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.ConfigurationTabPage.Size = New System.Drawing.Size(1016, 464)
        Me.ConfigurationTabPage.TabIndex = 1
        Me.ConfigurationTabPage.Text = "Configuration"
        Me.ConfigurationTabPage.UseVisualStyleBackColor = True
        '
        'NoticeSequenceGroupBox
        '
        Me.NoticeSequenceGroupBox.Controls.Add(Me.PoliteDayNumeric)
        Me.NoticeSequenceGroupBox.Controls.Add(Me.FirmDayNumeric)
        Me.NoticeSequenceGroupBox.Controls.Add(Me.FormalDayNumeric)
        Me.NoticeSequenceGroupBox.Controls.Add(Me.PoliteTemplateText)
        Me.NoticeSequenceGroupBox.Controls.Add(Me.FirmTemplateText)
        Me.NoticeSequenceGroupBox.Controls.Add(Me.FormalTemplateText)
        Me.NoticeSequenceGroupBox.Controls.Add(Me.PoliteDayLabel)
        Me.NoticeSequenceGroupBox.Controls.Add(Me.FirmDayLabel)
        Me.NoticeSequenceGroupBox.Controls.Add(Me.FormalDayLabel)
        Me.NoticeSequenceGroupBox.Location = New System.Drawing.Point(15, 15)
        Me.NoticeSequenceGroupBox.Name = "NoticeSequenceGroupBox"
        Me.NoticeSequenceGroupBox.Size = New System.Drawing.Size(450, 250)
        Me.NoticeSequenceGroupBox.TabIndex = 0
        Me.NoticeSequenceGroupBox.TabStop = False
        Me.NoticeSequenceGroupBox.Text = "Notice Sequence Configuration"
        '
        'PoliteDayNumeric
        '
        Me.PoliteDayNumeric.Location = New System.Drawing.Point(120, 25)
        Me.PoliteDayNumeric.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.PoliteDayNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.PoliteDayNumeric.Name = "PoliteDayNumeric"
        Me.PoliteDayNumeric.Size = New System.Drawing.Size(60, 20)
        Me.PoliteDayNumeric.TabIndex = 0
        Me.PoliteDayNumeric.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'FirmDayNumeric
        '
        Me.FirmDayNumeric.Location = New System.Drawing.Point(120, 55)
        Me.FirmDayNumeric.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.FirmDayNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FirmDayNumeric.Name = "FirmDayNumeric"
        Me.FirmDayNumeric.Size = New System.Drawing.Size(60, 20)
        Me.FirmDayNumeric.TabIndex = 1
        Me.FirmDayNumeric.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'FormalDayNumeric
        '
        Me.FormalDayNumeric.Location = New System.Drawing.Point(120, 85)
        Me.FormalDayNumeric.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.FormalDayNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.FormalDayNumeric.Name = "FormalDayNumeric"
        Me.FormalDayNumeric.Size = New System.Drawing.Size(60, 20)
        Me.FormalDayNumeric.TabIndex = 2
        Me.FormalDayNumeric.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'PoliteTemplateText
        '
        Me.PoliteTemplateText.Location = New System.Drawing.Point(15, 115)
        Me.PoliteTemplateText.Multiline = True
        Me.PoliteTemplateText.Name = "PoliteTemplateText"
        Me.PoliteTemplateText.Size = New System.Drawing.Size(420, 40)
        Me.PoliteTemplateText.TabIndex = 3
        Me.PoliteTemplateText.Text = "Hello {ClientName}, this is a polite notice regarding invoice {InvoiceId} for {Am" &
    "ount}. Please pay via {PaymentLink}."
        '
        'FirmTemplateText
        '
        Me.FirmTemplateText.Location = New System.Drawing.Point(15, 165)
        Me.FirmTemplateText.Multiline = True
        Me.FirmTemplateText.Name = "FirmTemplateText"
        Me.FirmTemplateText.Size = New System.Drawing.Size(420, 40)
        Me.FirmTemplateText.TabIndex = 4
        Me.FirmTemplateText.Text = "URGENT: Invoice {InvoiceId} for {Amount} is now significantly overdue. Immediate " &
    "payment is required via {PaymentLink}."
        '
        'FormalTemplateText
        '
        Me.FormalTemplateText.Location = New System.Drawing.Point(15, 215)
        Me.FormalTemplateText.Multiline = True
        Me.FormalTemplateText.Name = "FormalTemplateText"
        Me.FormalTemplateText.Size = New System.Drawing.Size(420, 40)
        Me.FormalTemplateText.TabIndex = 5
        Me.FormalTemplateText.Text = "FINAL NOTICE: Invoice {InvoiceId} for {Amount} is severely overdue. Legal action " &
    "may commence. Pay immediately via {PaymentLink}."
        '
        'PoliteDayLabel
        '
        Me.PoliteDayLabel.AutoSize = True
        Me.PoliteDayLabel.Location = New System.Drawing.Point(15, 27)
        Me.PoliteDayLabel.Name = "PoliteDayLabel"
        Me.PoliteDayLabel.Size = New System.Drawing.Size(92, 13)
        Me.PoliteDayLabel.TabIndex = 6
        Me.PoliteDayLabel.Text = "Polite Notice Day:"
        '
        'FirmDayLabel
        '
        Me.FirmDayLabel.AutoSize = True
        Me.FirmDayLabel.Location = New System.Drawing.Point(15, 57)
        Me.FirmDayLabel.Name = "FirmDayLabel"
        Me.FirmDayLabel.Size = New System.Drawing.Size(85, 13)
        Me.FirmDayLabel.TabIndex = 7
        Me.FirmDayLabel.Text = "Firm Notice Day:"
        '
        'FormalDayLabel
        '
        Me.FormalDayLabel.AutoSize = True
        Me.FormalDayLabel.Location = New System.Drawing.Point(15, 87)
        Me.FormalDayLabel.Name = "FormalDayLabel"
        Me.FormalDayLabel.Size = New System.Drawing.Size(97, 13)
        Me.FormalDayLabel.TabIndex = 8
        Me.FormalDayLabel.Text = "Formal Notice Day:"
        '
        'PricingGroupBox
        '
        Me.PricingGroupBox.Controls.Add(Me.FlatFeeRadio)
        Me.PricingGroupBox.Controls.Add(Me.PercentageRadio)
        Me.PricingGroupBox.Controls.Add(Me.FlatFeeAmountNumeric)
        Me.PricingGroupBox.Controls.Add(Me.PercentageAmountNumeric)
        Me.PricingGroupBox.Location = New System.Drawing.Point(480, 15)
        Me.PricingGroupBox.Name = "PricingGroupBox"
        Me.PricingGroupBox.Size = New System.Drawing.Size(300, 120)
        Me.PricingGroupBox.TabIndex = 1
        Me.PricingGroupBox.TabStop = False
        Me.PricingGroupBox.Text = "Pricing Model"
        '
        'FlatFeeRadio
        '
        Me.FlatFeeRadio.AutoSize = True
        Me.FlatFeeRadio.Checked = True
        Me.FlatFeeRadio.Location = New System.Drawing.Point(15, 25)
        Me.FlatFeeRadio.Name = "FlatFeeRadio"
        Me.FlatFeeRadio.Size = New System.Drawing.Size(63, 17)
        Me.FlatFeeRadio.TabIndex = 0
        Me.FlatFeeRadio.TabStop = True
        Me.FlatFeeRadio.Text = "Flat Fee"
        '
        'PercentageRadio
        '
        Me.PercentageRadio.AutoSize = True
        Me.PercentageRadio.Location = New System.Drawing.Point(15, 55)
        Me.PercentageRadio.Name = "PercentageRadio"
        Me.PercentageRadio.Size = New System.Drawing.Size(80, 17)
        Me.PercentageRadio.TabIndex = 1
        Me.PercentageRadio.Text = "Percentage"
        '
        'FlatFeeAmountNumeric
        '
        Me.FlatFeeAmountNumeric.DecimalPlaces = 2
        Me.FlatFeeAmountNumeric.Location = New System.Drawing.Point(110, 23)
        Me.FlatFeeAmountNumeric.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.FlatFeeAmountNumeric.Name = "FlatFeeAmountNumeric"
        Me.FlatFeeAmountNumeric.Size = New System.Drawing.Size(80, 20)
        Me.FlatFeeAmountNumeric.TabIndex = 2
        Me.FlatFeeAmountNumeric.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'PercentageAmountNumeric
        '
        Me.PercentageAmountNumeric.DecimalPlaces = 2
        Me.PercentageAmountNumeric.Location = New System.Drawing.Point(110, 53)
        Me.PercentageAmountNumeric.Name = "PercentageAmountNumeric"
        Me.PercentageAmountNumeric.Size = New System.Drawing.Size(80, 20)
        Me.PercentageAmountNumeric.TabIndex = 3
        Me.PercentageAmountNumeric.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'BankFeedGroupBox
        '
        Me.BankFeedGroupBox.Controls.Add(Me.BankFeedUrlText)
        Me.BankFeedGroupBox.Controls.Add(Me.TestConnectionButton)
        Me.BankFeedGroupBox.Location = New System.Drawing.Point(480, 150)
        Me.BankFeedGroupBox.Name = "BankFeedGroupBox"
        Me.BankFeedGroupBox.Size = New System.Drawing.Size(300, 80)
        Me.BankFeedGroupBox.TabIndex = 2
        Me.BankFeedGroupBox.TabStop = False
        Me.BankFeedGroupBox.Text = "Bank Feed Integration"
        '
        'BankFeedUrlText
        '
        Me.BankFeedUrlText.Location = New System.Drawing.Point(15, 25)
        Me.BankFeedUrlText.Name = "BankFeedUrlText"
        Me.BankFeedUrlText.Size = New System.Drawing.Size(180, 20)
        Me.BankFeedUrlText.TabIndex = 0
        Me.BankFeedUrlText.Text = "https://api.bankmock.local/feed"
        '
        'TestConnectionButton
        '
        Me.TestConnectionButton.Location = New System.Drawing.Point(200, 23)
        Me.TestConnectionButton.Name = "TestConnectionButton"
        Me.TestConnectionButton.Size = New System.Drawing.Size(85, 23)
        Me.TestConnectionButton.TabIndex = 1
        Me.TestConnectionButton.Text = "Test"
        '
        'SaveConfigurationButton
        '
        Me.SaveConfigurationButton.Location = New System.Drawing.Point(15, 420)
        Me.SaveConfigurationButton.Name = "SaveConfigurationButton"
        Me.SaveConfigurationButton.Size = New System.Drawing.Size(120, 30)
        Me.SaveConfigurationButton.TabIndex = 3
        Me.SaveConfigurationButton.Text = "Save Settings"
        '
        'DunningDeskMainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 561)
        Me.Controls.Add(Me.MainTabControl)
        Me.Controls.Add(Me.MainStatusStrip)
        Me.Controls.Add(Me.MainToolStrip)
        Me.Controls.Add(Me.MenuBar)
        Me.Name = "DunningDeskMainForm"
        Me.MenuBar.ResumeLayout(False)
        Me.MenuBar.PerformLayout()
        Me.MainToolStrip.ResumeLayout(False)
        Me.MainToolStrip.PerformLayout()
        Me.MainStatusStrip.ResumeLayout(False)
        Me.MainStatusStrip.PerformLayout()
        Me.MainTabControl.ResumeLayout(False)
        Me.DashboardTabPage.ResumeLayout(False)
        Me.StatisticsGroupBox.ResumeLayout(False)
        Me.StatisticsGroupBox.PerformLayout()
        Me.BillingListGroupBox.ResumeLayout(False)
        Me.BillingListGroupBox.PerformLayout()
        CType(Me.BillingDataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ConfigurationTabPage.ResumeLayout(False)
        Me.NoticeSequenceGroupBox.ResumeLayout(False)
        Me.NoticeSequenceGroupBox.PerformLayout()
        CType(Me.PoliteDayNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FirmDayNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FormalDayNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PricingGroupBox.ResumeLayout(False)
        Me.PricingGroupBox.PerformLayout()
        CType(Me.FlatFeeAmountNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PercentageAmountNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BankFeedGroupBox.ResumeLayout(False)
        Me.BankFeedGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuBar As MenuStrip
    Friend WithEvents FileMenu As ToolStripMenuItem
    Friend WithEvents ExitMenuItem As ToolStripMenuItem
    Friend WithEvents ViewMenu As ToolStripMenuItem
    Friend WithEvents RefreshViewMenuItem As ToolStripMenuItem
    Friend WithEvents ToolsMenu As ToolStripMenuItem
    Friend WithEvents ExportDataMenuItem As ToolStripMenuItem
    Friend WithEvents HelpMenu As ToolStripMenuItem
    Friend WithEvents AboutMenuItem As ToolStripMenuItem
    Friend WithEvents MainToolStrip As ToolStrip
    Friend WithEvents NewBillingToolButton As ToolStripButton
    Friend WithEvents SyncBankToolButton As ToolStripButton
    Friend WithEvents GenerateNoticesToolButton As ToolStripButton
    Friend WithEvents SettingsToolButton As ToolStripButton
    Friend WithEvents MainStatusStrip As StatusStrip
    Friend WithEvents StatusStripDisplay As ToolStripStatusLabel
    Friend WithEvents ProgressBarDisplay As ToolStripProgressBar
    Friend WithEvents LastSyncLabel As ToolStripStatusLabel
    Friend WithEvents MainTabControl As TabControl
    Friend WithEvents DashboardTabPage As TabPage
    Friend WithEvents StatisticsGroupBox As GroupBox
    Friend WithEvents UnpaidCountLabel As Label
    Friend WithEvents UnpaidTotalLabel As Label
    Friend WithEvents PendingDay3Label As Label
    Friend WithEvents PendingDay14Label As Label
    Friend WithEvents PendingDay30Label As Label
    Friend WithEvents BillingListGroupBox As GroupBox
    Friend WithEvents BillingDataGrid As DataGridView
    Friend WithEvents SearchText As TextBox
    Friend WithEvents CriteriaBox As ComboBox
    Friend WithEvents ApplyCriteriaButton As Button
    Friend WithEvents ClearCriteriaButton As Button
    Friend WithEvents ConfigurationTabPage As TabPage
    Friend WithEvents NoticeSequenceGroupBox As GroupBox
    Friend WithEvents PoliteDayNumeric As NumericUpDown
    Friend WithEvents FirmDayNumeric As NumericUpDown
    Friend WithEvents FormalDayNumeric As NumericUpDown
    Friend WithEvents PoliteTemplateText As TextBox
    Friend WithEvents FirmTemplateText As TextBox
    Friend WithEvents FormalTemplateText As TextBox
    Friend WithEvents PoliteDayLabel As Label
    Friend WithEvents FirmDayLabel As Label
    Friend WithEvents FormalDayLabel As Label
    Friend WithEvents PricingGroupBox As GroupBox
    Friend WithEvents FlatFeeRadio As RadioButton
    Friend WithEvents PercentageRadio As RadioButton
    Friend WithEvents FlatFeeAmountNumeric As NumericUpDown
    Friend WithEvents PercentageAmountNumeric As NumericUpDown
    Friend WithEvents BankFeedGroupBox As GroupBox
    Friend WithEvents BankFeedUrlText As TextBox
    Friend WithEvents TestConnectionButton As Button
    Friend WithEvents SaveConfigurationButton As Button
    Friend WithEvents UiToolTip As ToolTip
End Class
End Namespace
