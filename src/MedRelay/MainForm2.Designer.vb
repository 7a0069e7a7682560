Namespace MedRelay
Partial Class MainForm2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ClockTimer = New System.Windows.Forms.Timer()
        Me.HelpToolTip = New System.Windows.Forms.ToolTip()
        Me.MainMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveStateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenStateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportJournalMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FileMenuSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LoadSampleMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearFamilyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NoticeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainStatusStrip = New System.Windows.Forms.StatusStrip()
        Me.StatusMessageLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusCountLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusStateLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusClockLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainTabs = New System.Windows.Forms.TabControl()
        Me.SchedulePage = New System.Windows.Forms.TabPage()
        Me.RelativesPage = New System.Windows.Forms.TabPage()
        Me.JournalPage = New System.Windows.Forms.TabPage()
        Me.OutboxPage = New System.Windows.Forms.TabPage()
        Me.SettingsPage = New System.Windows.Forms.TabPage()
        Me.CareRecipientGroup = New System.Windows.Forms.GroupBox()
        Me.DoseNameLabel = New System.Windows.Forms.Label()
        Me.DoseNameBox = New System.Windows.Forms.TextBox()
        Me.DoseTimeLabel = New System.Windows.Forms.Label()
        Me.DoseTimeBox = New System.Windows.Forms.TextBox()
        Me.SaveRecipientButton = New System.Windows.Forms.Button()
        Me.RecipientLabel = New System.Windows.Forms.Label()
        Me.RecipientNameLabel = New System.Windows.Forms.Label()
        Me.RecipientGroup = New System.Windows.Forms.GroupBox()
        Me.ScheduledAtLabel = New System.Windows.Forms.Label()
        Me.MedicationNameBox = New System.Windows.Forms.TextBox()
        Me.QuantityLabel = New System.Windows.Forms.Label()
        Me.MedicationDetailBox = New System.Windows.Forms.TextBox()
        Me.DueHourLabel = New System.Windows.Forms.Label()
        Me.DoseHourInput = New System.Windows.Forms.NumericUpDown()
        Me.RepeatLabel = New System.Windows.Forms.Label()
        Me.DoseMinuteInput = New System.Windows.Forms.NumericUpDown()
        Me.AddDoseButton = New System.Windows.Forms.Button()
        Me.UpdateDoseButton = New System.Windows.Forms.Button()
        Me.RemoveDoseButton = New System.Windows.Forms.Button()
        Me.RelativesGrid = New System.Windows.Forms.DataGridView()
        Me.ScheduleTimeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScheduleDoseColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ScheduleNoteColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RelativeDetailsGroup = New System.Windows.Forms.GroupBox()
        Me.RelativeNameLabel = New System.Windows.Forms.Label()
        Me.RelativeNameBox = New System.Windows.Forms.TextBox()
        Me.RelativePhoneLabel = New System.Windows.Forms.Label()
        Me.RelativePhoneBox = New System.Windows.Forms.TextBox()
        Me.RelativeRoleLabel = New System.Windows.Forms.Label()
        Me.RelationshipBox = New System.Windows.Forms.ComboBox()
        Me.AddRelativeButton = New System.Windows.Forms.Button()
        Me.UpdateRelativeButton = New System.Windows.Forms.Button()
        Me.RemoveRelativeButton = New System.Windows.Forms.Button()
        Me.MoveUpButton = New System.Windows.Forms.Button()
        Me.MoveDownButton = New System.Windows.Forms.Button()
        Me.PatientsGrid = New System.Windows.Forms.DataGridView()
        Me.RelativeNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RelativePhoneColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RelativeRoleColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RelativeOrderColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RulesGroup = New System.Windows.Forms.GroupBox()
        Me.ReminderLeadLabel = New System.Windows.Forms.Label()
        Me.GraceInput = New System.Windows.Forms.NumericUpDown()
        Me.SnoozeLabel = New System.Windows.Forms.Label()
        Me.SnoozePicker = New System.Windows.Forms.NumericUpDown()
        Me.MaxMissedLabel = New System.Windows.Forms.Label()
        Me.MaxMissedPicker = New System.Windows.Forms.NumericUpDown()
        Me.DemoPaceCheck = New System.Windows.Forms.CheckBox()
        Me.AutoSkipCheckBox = New System.Windows.Forms.CheckBox()
        Me.ApplyRulesButton = New System.Windows.Forms.Button()
        Me.CheckInLabel = New System.Windows.Forms.Label()
        Me.CheckInNoteLabel = New System.Windows.Forms.Label()
        Me.CheckInGrid = New System.Windows.Forms.DataGridView()
        Me.CheckInTimeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckInStatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckInNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckInNoteColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckInDoseColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckInActionColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckInPanel = New System.Windows.Forms.Panel()
        Me.MarkTakenButton = New System.Windows.Forms.Button()
        Me.SimulateReplyButton = New System.Windows.Forms.Button()
        Me.SkipDoseButton = New System.Windows.Forms.Button()
        Me.RebuildPlanButton = New System.Windows.Forms.Button()
        Me.SelectionHintLabel = New System.Windows.Forms.Label()
        Me.InboxGroup = New System.Windows.Forms.GroupBox()
        Me.InboxList = New System.Windows.Forms.ListBox()
        Me.InboxCountLabel = New System.Windows.Forms.Label()
        Me.DueTodayGrid = New System.Windows.Forms.DataGridView()
        Me.OutboxTimeColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxRecipientColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxMessageColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxStatusColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxSentColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OutboxFilterLabel = New System.Windows.Forms.Label()
        Me.OutboxFilterBox = New System.Windows.Forms.TextBox()
        Me.ClearOutboxButton = New System.Windows.Forms.Button()
        Me.ExportOutboxButton = New System.Windows.Forms.Button()
        Me.ManagePlanGroup = New System.Windows.Forms.GroupBox()
        Me.PlanNameLabel = New System.Windows.Forms.Label()
        Me.PlanStartLabel = New System.Windows.Forms.Label()
        Me.PlanEndLabel = New System.Windows.Forms.Label()
        Me.PlanStatusLabel = New System.Windows.Forms.Label()
        Me.ManagePlanButton = New System.Windows.Forms.Button()
        Me.PersistenceGroup = New System.Windows.Forms.GroupBox()
        Me.SavePathLabel = New System.Windows.Forms.Label()
        Me.SaveNowButton = New System.Windows.Forms.Button()
        Me.ReloadButton = New System.Windows.Forms.Button()
        Me.WipeDataButton = New System.Windows.Forms.Button()
        Me.AutoSaveBox = New System.Windows.Forms.CheckBox()
        Me.QuietHoursGroup = New System.Windows.Forms.GroupBox()
        Me.QuietHoursCheckBox = New System.Windows.Forms.CheckBox()
        Me.QuietStartLabel = New System.Windows.Forms.Label()
        Me.QuietStartPick = New System.Windows.Forms.NumericUpDown()
        Me.QuietEndLabel = New System.Windows.Forms.Label()
        Me.QuietEndPick = New System.Windows.Forms.NumericUpDown()
        Me.QuietNoteLabel = New System.Windows.Forms.Label()
        Me.QuietStatusLabel = New System.Windows.Forms.Label()
        Me.MainMenuStrip.SuspendLayout()
        Me.MainStatusStrip.SuspendLayout()
        Me.MainTabs.SuspendLayout()
        Me.SchedulePage.SuspendLayout()
        Me.RelativesPage.SuspendLayout()
        Me.JournalPage.SuspendLayout()
        Me.OutboxPage.SuspendLayout()
        Me.SettingsPage.SuspendLayout()
        Me.CareRecipientGroup.SuspendLayout()
        Me.RecipientGroup.SuspendLayout()
        Me.RelativeDetailsGroup.SuspendLayout()
        Me.RulesGroup.SuspendLayout()
        Me.CheckInPanel.SuspendLayout()
        Me.InboxGroup.SuspendLayout()
        Me.ManagePlanGroup.SuspendLayout()
        Me.PersistenceGroup.SuspendLayout()
        Me.QuietHoursGroup.SuspendLayout()
        CType(Me.DoseHourInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DoseMinuteInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraceInput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SnoozePicker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxMissedPicker, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuietStartPick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.QuietEndPick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RelativesGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PatientsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckInGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DueTodayGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ClockTimer
        '
        Me.ClockTimer.Interval = 1000
        '
        'MainMenuStrip
        '
        Me.MainMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem2, Me.ToolsMenuItem, Me.HelpMenuItem2})
        Me.MainMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MainMenuStrip.Name = "mainMenuBar"
        Me.MainMenuStrip.Size = New System.Drawing.Size(1184, 24)
        Me.MainMenuStrip.TabIndex = 0
        '
        'FileMenuItem2
        '
        Me.FileMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveStateMenuItem, Me.OpenStateMenuItem, Me.ExportJournalMenuItem, Me.FileMenuSeparator, Me.ExitMenuItem})
        Me.FileMenuItem2.Name = "fileMenu"
        Me.FileMenuItem2.Text = "&File"
        '
        'SaveStateMenuItem
        '
        Me.SaveStateMenuItem.Name = "saveStateMenuItem"
        Me.SaveStateMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveStateMenuItem.Text = "&Save Now"
        '
        'OpenStateMenuItem
        '
        Me.OpenStateMenuItem.Name = "reloadStateMenuItem"
        Me.OpenStateMenuItem.Text = "&Reload From Disk"
        '
        'ExportJournalMenuItem
        '
        Me.ExportJournalMenuItem.Name = "exportJournalMenuItem"
        Me.ExportJournalMenuItem.Text = "Export Activity &Journal..."
        '
        'FileMenuSeparator
        '
        Me.FileMenuSeparator.Name = "fileMenuSplitLine"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "exitMenuItem"
        Me.ExitMenuItem.Text = "E&xit"
        '
        'ToolsMenuItem
        '
        Me.ToolsMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadSampleMenuItem, Me.ClearFamilyMenuItem})
        Me.ToolsMenuItem.Name = "familyMenu"
        Me.ToolsMenuItem.Text = "F&amily"
        '
        'LoadSampleMenuItem
        '
        Me.LoadSampleMenuItem.Name = "loadSampleMenuItem"
        Me.LoadSampleMenuItem.Text = "&Load Sample Family..."
        '
        'ClearFamilyMenuItem
        '
        Me.ClearFamilyMenuItem.Name = "clearFamilyMenuItem"
        Me.ClearFamilyMenuItem.Text = "&Clear All Data..."
        '
        'HelpMenuItem2
        '
        Me.HelpMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutMenuItem, Me.NoticeMenuItem})
        Me.HelpMenuItem2.Name = "helpMenu"
        Me.HelpMenuItem2.Text = "&Help"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Name = "aboutMenuItem"
        Me.AboutMenuItem.Text = "&About MedRelay"
        '
        'NoticeMenuItem
        '
        Me.NoticeMenuItem.Name = "noticeMenuItem"
        Me.NoticeMenuItem.Text = "&Logistics-Only Notice"
        '
        'MainStatusStrip
        '
        Me.MainStatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusMessageLabel, Me.StatusCountLabel, Me.StatusStateLabel, Me.StatusClockLabel})
        Me.MainStatusStrip.Location = New System.Drawing.Point(0, 719)
        Me.MainStatusStrip.Name = "relayStatusBar"
        Me.MainStatusStrip.Size = New System.Drawing.Size(1184, 22)
        Me.MainStatusStrip.TabIndex = 2
        '
        'StatusMessageLabel
        '
        Me.StatusMessageLabel.Name = "clockStatusLabel"
        Me.StatusMessageLabel.Text = "Local time: --:--:--"
        '
        'StatusCountLabel
        '
        Me.StatusCountLabel.Name = "nextDoseStatusLabel"
        Me.StatusCountLabel.Spring = True
        Me.StatusCountLabel.Text = "Next dose: -"
        Me.StatusCountLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'StatusStateLabel
        '
        Me.StatusStateLabel.Name = "chainStatusLabel"
        Me.StatusStateLabel.Text = "Chain: idle"
        '
        'StatusClockLabel
        '
        Me.StatusClockLabel.Name = "subscriptionStatusLabel"
        Me.StatusClockLabel.Text = "Family plan: 1 recipient | unlimited relatives"
        '
        'MainTabs
        '
        Me.MainTabs.Controls.Add(Me.SchedulePage)
        Me.MainTabs.Controls.Add(Me.RelativesPage)
        Me.MainTabs.Controls.Add(Me.JournalPage)
        Me.MainTabs.Controls.Add(Me.OutboxPage)
        Me.MainTabs.Controls.Add(Me.SettingsPage)
        Me.MainTabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainTabs.Location = New System.Drawing.Point(0, 24)
        Me.MainTabs.Name = "sectionTabs"
        Me.MainTabs.SelectedIndex = 0
        Me.MainTabs.Size = New System.Drawing.Size(1184, 695)
        Me.MainTabs.TabIndex = 1
        '
        'SchedulePage
        '
        Me.SchedulePage.Controls.Add(Me.CareRecipientGroup)
        Me.SchedulePage.Controls.Add(Me.RecipientNameLabel)
        Me.SchedulePage.Controls.Add(Me.RecipientGroup)
        Me.SchedulePage.Location = New System.Drawing.Point(4, 24)
        Me.SchedulePage.Name = "carePlanPage"
        Me.SchedulePage.Padding = New System.Windows.Forms.Padding(3)
        Me.SchedulePage.Size = New System.Drawing.Size(1176, 667)
        Me.SchedulePage.TabIndex = 0
        Me.SchedulePage.Text = "Care Plan"
        Me.SchedulePage.UseVisualStyleBackColor = True
        '
        'RelativesPage
        '
        Me.RelativesPage.Controls.Add(Me.RelativeDetailsGroup)
        Me.RelativesPage.Controls.Add(Me.RulesGroup)
        Me.RelativesPage.Controls.Add(Me.CheckInNoteLabel)
        Me.RelativesPage.Location = New System.Drawing.Point(4, 24)
        Me.RelativesPage.Name = "familyPage"
        Me.RelativesPage.Size = New System.Drawing.Size(1176, 667)
        Me.RelativesPage.TabIndex = 1
        Me.RelativesPage.Text = "Relatives && Escalation"
        Me.RelativesPage.UseVisualStyleBackColor = True
        '
        'JournalPage
        '
        Me.JournalPage.Controls.Add(Me.CheckInGrid)
        Me.JournalPage.Controls.Add(Me.CheckInPanel)
        Me.JournalPage.Controls.Add(Me.InboxGroup)
        Me.JournalPage.Location = New System.Drawing.Point(4, 24)
        Me.JournalPage.Name = "checkInPage"
        Me.JournalPage.Size = New System.Drawing.Size(1176, 667)
        Me.JournalPage.TabIndex = 2
        Me.JournalPage.Text = "Today's Check-Ins"
        Me.JournalPage.UseVisualStyleBackColor = True
        '
        'OutboxPage
        '
        Me.OutboxPage.Controls.Add(Me.InboxCountLabel)
        Me.OutboxPage.Controls.Add(Me.DueTodayGrid)
        Me.OutboxPage.Controls.Add(Me.OutboxFilterLabel)
        Me.OutboxPage.Controls.Add(Me.OutboxFilterBox)
        Me.OutboxPage.Controls.Add(Me.ClearOutboxButton)
        Me.OutboxPage.Controls.Add(Me.ExportOutboxButton)
        Me.OutboxPage.Location = New System.Drawing.Point(4, 24)
        Me.OutboxPage.Name = "outboxPage"
        Me.OutboxPage.Size = New System.Drawing.Size(1176, 667)
        Me.OutboxPage.TabIndex = 3
        Me.OutboxPage.Text = "Text Outbox (Simulated SMS)"
        Me.OutboxPage.UseVisualStyleBackColor = True
        '
        'SettingsPage
        '
        Me.SettingsPage.Controls.Add(Me.ManagePlanGroup)
        Me.SettingsPage.Controls.Add(Me.PersistenceGroup)
        Me.SettingsPage.Controls.Add(Me.QuietHoursGroup)
        Me.SettingsPage.Controls.Add(Me.QuietStatusLabel)
        Me.SettingsPage.Location = New System.Drawing.Point(4, 24)
        Me.SettingsPage.Name = "subscriptionPage"
        Me.SettingsPage.Size = New System.Drawing.Size(1176, 667)
        Me.SettingsPage.TabIndex = 4
        Me.SettingsPage.Text = "Subscription && Data"
        Me.SettingsPage.UseVisualStyleBackColor = True
        '
        'CareRecipientGroup
        '
        Me.CareRecipientGroup.Controls.Add(Me.DoseNameLabel)
        Me.CareRecipientGroup.Controls.Add(Me.DoseNameBox)
        Me.CareRecipientGroup.Controls.Add(Me.DoseTimeLabel)
        Me.CareRecipientGroup.Controls.Add(Me.DoseTimeBox)
        Me.CareRecipientGroup.Controls.Add(Me.SaveRecipientButton)
        Me.CareRecipientGroup.Controls.Add(Me.RecipientLabel)
        Me.CareRecipientGroup.Location = New System.Drawing.Point(12, 10)
        Me.CareRecipientGroup.Name = "recipientGroup"
        Me.CareRecipientGroup.Size = New System.Drawing.Size(560, 150)
        Me.CareRecipientGroup.TabIndex = 0
        Me.CareRecipientGroup.TabStop = False
        Me.CareRecipientGroup.Text = "Care Recipient (one per family subscription)"
        '
        'DoseNameLabel
        '
        Me.DoseNameLabel.AutoSize = True
        Me.DoseNameLabel.Location = New System.Drawing.Point(16, 31)
        Me.DoseNameLabel.Name = "recipientNameLabel"
        Me.DoseNameLabel.Text = "Full name"
        '
        'DoseNameBox
        '
        Me.DoseNameBox.Location = New System.Drawing.Point(110, 28)
        Me.DoseNameBox.Name = "recipientNameBox"
        Me.DoseNameBox.Size = New System.Drawing.Size(320, 23)
        Me.DoseNameBox.TabIndex = 1
        '
        'DoseTimeLabel
        '
        Me.DoseTimeLabel.AutoSize = True
        Me.DoseTimeLabel.Location = New System.Drawing.Point(16, 66)
        Me.DoseTimeLabel.Name = "recipientNotesLabel"
        Me.DoseTimeLabel.Text = "Household notes"
        '
        'DoseTimeBox
        '
        Me.DoseTimeBox.Location = New System.Drawing.Point(110, 62)
        Me.DoseTimeBox.Multiline = True
        Me.DoseTimeBox.Name = "recipientNotesBox"
        Me.DoseTimeBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DoseTimeBox.Size = New System.Drawing.Size(430, 52)
        Me.DoseTimeBox.TabIndex = 3
        '
        'SaveRecipientButton
        '
        Me.SaveRecipientButton.Location = New System.Drawing.Point(444, 24)
        Me.SaveRecipientButton.Name = "saveRecipientButton"
        Me.SaveRecipientButton.Size = New System.Drawing.Size(96, 30)
        Me.SaveRecipientButton.TabIndex = 2
        Me.SaveRecipientButton.Text = "Save Recipient"
        Me.SaveRecipientButton.UseVisualStyleBackColor = True
        '
        'RecipientLabel
        '
        Me.RecipientLabel.AutoSize = True
        Me.RecipientLabel.ForeColor = System.Drawing.Color.DimGray
        Me.RecipientLabel.Location = New System.Drawing.Point(16, 124)
        Me.RecipientLabel.Name = "recipientSummaryLabel"
        Me.RecipientLabel.Text = "No recipient on file yet."
        '
        'RecipientNameLabel
        '
        Me.RecipientNameLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RecipientNameLabel.ForeColor = System.Drawing.Color.DimGray
        Me.RecipientNameLabel.Location = New System.Drawing.Point(592, 20)
        Me.RecipientNameLabel.Name = "planNoticeLabel"
        Me.RecipientNameLabel.Size = New System.Drawing.Size(570, 140)
        Me.RecipientNameLabel.TabIndex = 1
        Me.RecipientNameLabel.Text = "Fixed daily schedule - all times are local. MedRelay never suggests what to take " &
    "or when to change it; it only tracks whether the family confirmed each schedule" &
    "d dose. Add one row per dose time (a twice-daily medication is two rows)."
        '
        'RecipientGroup
        '
        Me.RecipientGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RecipientGroup.Controls.Add(Me.ScheduledAtLabel)
        Me.RecipientGroup.Controls.Add(Me.MedicationNameBox)
        Me.RecipientGroup.Controls.Add(Me.QuantityLabel)
        Me.RecipientGroup.Controls.Add(Me.MedicationDetailBox)
        Me.RecipientGroup.Controls.Add(Me.DueHourLabel)
        Me.RecipientGroup.Controls.Add(Me.DoseHourInput)
        Me.RecipientGroup.Controls.Add(Me.RepeatLabel)
        Me.RecipientGroup.Controls.Add(Me.DoseMinuteInput)
        Me.RecipientGroup.Controls.Add(Me.AddDoseButton)
        Me.RecipientGroup.Controls.Add(Me.UpdateDoseButton)
        Me.RecipientGroup.Controls.Add(Me.RemoveDoseButton)
        Me.RecipientGroup.Controls.Add(Me.RelativesGrid)
        Me.RecipientGroup.Location = New System.Drawing.Point(12, 170)
        Me.RecipientGroup.Name = "doseGroup"
        Me.RecipientGroup.Size = New System.Drawing.Size(1150, 480)
        Me.RecipientGroup.TabIndex = 2
        Me.RecipientGroup.TabStop = False
        Me.RecipientGroup.Text = "Fixed Daily Medication Schedule"
        '
        'ScheduledAtLabel
        '
        Me.ScheduledAtLabel.AutoSize = True
        Me.ScheduledAtLabel.Location = New System.Drawing.Point(16, 32)
        Me.ScheduledAtLabel.Name = "medicationNameLabel"
        Me.ScheduledAtLabel.Text = "Medication"
        '
        'MedicationNameBox
        '
        Me.MedicationNameBox.Location = New System.Drawing.Point(100, 28)
        Me.MedicationNameBox.Name = "medicationNameBox"
        Me.MedicationNameBox.Size = New System.Drawing.Size(250, 23)
        Me.MedicationNameBox.TabIndex = 1
        '
        'QuantityLabel
        '
        Me.QuantityLabel.AutoSize = True
        Me.QuantityLabel.Location = New System.Drawing.Point(368, 32)
        Me.QuantityLabel.Name = "doseDetailLabel"
        Me.QuantityLabel.Text = "Dose note (logistics only)"
        '
        'MedicationDetailBox
        '
        Me.MedicationDetailBox.Location = New System.Drawing.Point(520, 28)
        Me.MedicationDetailBox.Name = "doseDetailBox"
        Me.MedicationDetailBox.Size = New System.Drawing.Size(250, 23)
        Me.MedicationDetailBox.TabIndex = 3
        '
        'DueHourLabel
        '
        Me.DueHourLabel.AutoSize = True
        Me.DueHourLabel.Location = New System.Drawing.Point(788, 32)
        Me.DueHourLabel.Name = "doseHourLabel"
        Me.DueHourLabel.Text = "Due hour"
        '
        'DoseHourInput
        '
        Me.DoseHourInput.Location = New System.Drawing.Point(852, 28)
        Me.DoseHourInput.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.DoseHourInput.Name = "doseHourPick"
        Me.DoseHourInput.Size = New System.Drawing.Size(60, 23)
        Me.DoseHourInput.TabIndex = 5
        Me.DoseHourInput.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'RepeatLabel
        '
        Me.RepeatLabel.AutoSize = True
        Me.RepeatLabel.Location = New System.Drawing.Point(926, 32)
        Me.RepeatLabel.Name = "doseMinuteLabel"
        Me.RepeatLabel.Text = "Minute"
        '
        'DoseMinuteInput
        '
        Me.DoseMinuteInput.Location = New System.Drawing.Point(980, 28)
        Me.DoseMinuteInput.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.DoseMinuteInput.Name = "doseMinutePick"
        Me.DoseMinuteInput.Size = New System.Drawing.Size(60, 23)
        Me.DoseMinuteInput.TabIndex = 7
        '
        'AddDoseButton
        '
        Me.AddDoseButton.Location = New System.Drawing.Point(16, 64)
        Me.AddDoseButton.Name = "addDoseButton"
        Me.AddDoseButton.Size = New System.Drawing.Size(150, 30)
        Me.AddDoseButton.TabIndex = 8
        Me.AddDoseButton.Text = "Add To Schedule"
        Me.AddDoseButton.UseVisualStyleBackColor = True
        '
        'UpdateDoseButton
        '
        Me.UpdateDoseButton.Location = New System.Drawing.Point(176, 64)
        Me.UpdateDoseButton.Name = "updateDoseButton"
        Me.UpdateDoseButton.Size = New System.Drawing.Size(150, 30)
        Me.UpdateDoseButton.TabIndex = 9
        Me.UpdateDoseButton.Text = "Update Selected"
        Me.UpdateDoseButton.UseVisualStyleBackColor = True
        '
        'RemoveDoseButton
        '
        Me.RemoveDoseButton.Location = New System.Drawing.Point(336, 64)
        Me.RemoveDoseButton.Name = "removeDoseButton"
        Me.RemoveDoseButton.Size = New System.Drawing.Size(150, 30)
        Me.RemoveDoseButton.TabIndex = 10
        Me.RemoveDoseButton.Text = "Remove Selected"
        Me.RemoveDoseButton.UseVisualStyleBackColor = True
        '
        'RelativesGrid
        '
        Me.RelativesGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RelativesGrid.AllowUserToAddRows = False
        Me.RelativesGrid.AllowUserToDeleteRows = False
        Me.RelativesGrid.AllowUserToResizeRows = False
        Me.RelativesGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.RelativesGrid.BackgroundColor = System.Drawing.SystemColors.Window
        Me.RelativesGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RelativesGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ScheduleTimeColumn, Me.ScheduleDoseColumn, Me.ScheduleNoteColumn})
        Me.RelativesGrid.Location = New System.Drawing.Point(16, 104)
        Me.RelativesGrid.MultiSelect = False
        Me.RelativesGrid.Name = "scheduleGrid"
        Me.RelativesGrid.ReadOnly = True
        Me.RelativesGrid.RowHeadersVisible = False
        Me.RelativesGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.RelativesGrid.Size = New System.Drawing.Size(1118, 360)
        Me.RelativesGrid.TabIndex = 11
        '
        'ScheduleTimeColumn
        '
        Me.ScheduleTimeColumn.FillWeight = 30.0!
        Me.ScheduleTimeColumn.HeaderText = "Medication"
        Me.ScheduleTimeColumn.MinimumWidth = 80
        Me.ScheduleTimeColumn.Name = "scheduleMedColumn"
        Me.ScheduleTimeColumn.ReadOnly = True
        Me.ScheduleTimeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ScheduleDoseColumn
        '
        Me.ScheduleDoseColumn.FillWeight = 50.0!
        Me.ScheduleDoseColumn.HeaderText = "Dose / logistics note"
        Me.ScheduleDoseColumn.MinimumWidth = 100
        Me.ScheduleDoseColumn.Name = "scheduleDoseColumn"
        Me.ScheduleDoseColumn.ReadOnly = True
        Me.ScheduleDoseColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ScheduleNoteColumn
        '
        Me.ScheduleNoteColumn.FillWeight = 15.0!
        Me.ScheduleNoteColumn.HeaderText = "Due (24h)"
        Me.ScheduleNoteColumn.MinimumWidth = 70
        Me.ScheduleNoteColumn.Name = "scheduleTimeColumn"
        Me.ScheduleNoteColumn.ReadOnly = True
        Me.ScheduleNoteColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RelativeDetailsGroup
        '
        Me.RelativeDetailsGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RelativeDetailsGroup.Controls.Add(Me.RelativeNameLabel)
        Me.RelativeDetailsGroup.Controls.Add(Me.RelativeNameBox)
        Me.RelativeDetailsGroup.Controls.Add(Me.RelativePhoneLabel)
        Me.RelativeDetailsGroup.Controls.Add(Me.RelativePhoneBox)
        Me.RelativeDetailsGroup.Controls.Add(Me.RelativeRoleLabel)
        Me.RelativeDetailsGroup.Controls.Add(Me.RelationshipBox)
        Me.RelativeDetailsGroup.Controls.Add(Me.AddRelativeButton)
        Me.RelativeDetailsGroup.Controls.Add(Me.UpdateRelativeButton)
        Me.RelativeDetailsGroup.Controls.Add(Me.RemoveRelativeButton)
        Me.RelativeDetailsGroup.Controls.Add(Me.MoveUpButton)
        Me.RelativeDetailsGroup.Controls.Add(Me.MoveDownButton)
        Me.RelativeDetailsGroup.Controls.Add(Me.PatientsGrid)
        Me.RelativeDetailsGroup.Location = New System.Drawing.Point(12, 10)
        Me.RelativeDetailsGroup.Name = "relativeGroup"
        Me.RelativeDetailsGroup.Size = New System.Drawing.Size(700, 520)
        Me.RelativeDetailsGroup.TabIndex = 0
        Me.RelativeDetailsGroup.TabStop = False
        Me.RelativeDetailsGroup.Text = "Escalation Chain (unlimited relatives, top row is texted first)"
        '
        'RelativeNameLabel
        '
        Me.RelativeNameLabel.AutoSize = True
        Me.RelativeNameLabel.Location = New System.Drawing.Point(16, 32)
        Me.RelativeNameLabel.Name = "relativeNameLabel"
        Me.RelativeNameLabel.Text = "Relative name"
        '
        'RelativeNameBox
        '
        Me.RelativeNameBox.Location = New System.Drawing.Point(120, 28)
        Me.RelativeNameBox.Name = "relativeNameBox"
        Me.RelativeNameBox.Size = New System.Drawing.Size(220, 23)
        Me.RelativeNameBox.TabIndex = 1
        '
        'RelativePhoneLabel
        '
        Me.RelativePhoneLabel.AutoSize = True
        Me.RelativePhoneLabel.Location = New System.Drawing.Point(360, 32)
        Me.RelativePhoneLabel.Name = "relativePhoneLabel"
        Me.RelativePhoneLabel.Text = "Mobile phone"
        '
        'RelativePhoneBox
        '
        Me.RelativePhoneBox.Location = New System.Drawing.Point(452, 28)
        Me.RelativePhoneBox.Name = "relativePhoneBox"
        Me.RelativePhoneBox.Size = New System.Drawing.Size(220, 23)
        Me.RelativePhoneBox.TabIndex = 3
        '
        'RelativeRoleLabel
        '
        Me.RelativeRoleLabel.AutoSize = True
        Me.RelativeRoleLabel.Location = New System.Drawing.Point(16, 68)
        Me.RelativeRoleLabel.Name = "relativeRelationLabel"
        Me.RelativeRoleLabel.Text = "Relationship"
        '
        'RelationshipBox
        '
        Me.RelationshipBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RelationshipBox.Items.AddRange(New Object() {"Daughter", "Son", "Spouse", "Sibling", "Niece / Nephew", "Grandchild", "Neighbor", "Friend", "Other"})
        Me.RelationshipBox.Location = New System.Drawing.Point(120, 64)
        Me.RelationshipBox.Name = "relativeRelationPick"
        Me.RelationshipBox.Size = New System.Drawing.Size(220, 23)
        Me.RelationshipBox.TabIndex = 5
        '
        'AddRelativeButton
        '
        Me.AddRelativeButton.Location = New System.Drawing.Point(360, 62)
        Me.AddRelativeButton.Name = "addRelativeButton"
        Me.AddRelativeButton.Size = New System.Drawing.Size(100, 28)
        Me.AddRelativeButton.TabIndex = 6
        Me.AddRelativeButton.Text = "Add"
        Me.AddRelativeButton.UseVisualStyleBackColor = True
        '
        'UpdateRelativeButton
        '
        Me.UpdateRelativeButton.Location = New System.Drawing.Point(466, 62)
        Me.UpdateRelativeButton.Name = "updateRelativeButton"
        Me.UpdateRelativeButton.Size = New System.Drawing.Size(100, 28)
        Me.UpdateRelativeButton.TabIndex = 7
        Me.UpdateRelativeButton.Text = "Update"
        Me.UpdateRelativeButton.UseVisualStyleBackColor = True
        '
        'RemoveRelativeButton
        '
        Me.RemoveRelativeButton.Location = New System.Drawing.Point(572, 62)
        Me.RemoveRelativeButton.Name = "removeRelativeButton"
        Me.RemoveRelativeButton.Size = New System.Drawing.Size(100, 28)
        Me.RemoveRelativeButton.TabIndex = 8
        Me.RemoveRelativeButton.Text = "Remove"
        Me.RemoveRelativeButton.UseVisualStyleBackColor = True
        '
        'MoveUpButton
        '
        Me.MoveUpButton.Location = New System.Drawing.Point(16, 102)
        Me.MoveUpButton.Name = "moveUpButton"
        Me.MoveUpButton.Size = New System.Drawing.Size(110, 28)
        Me.MoveUpButton.TabIndex = 9
        Me.MoveUpButton.Text = "Move Up"
        Me.MoveUpButton.UseVisualStyleBackColor = True
        '
        'MoveDownButton
        '
        Me.MoveDownButton.Location = New System.Drawing.Point(132, 102)
        Me.MoveDownButton.Name = "moveDownButton"
        Me.MoveDownButton.Size = New System.Drawing.Size(110, 28)
        Me.MoveDownButton.TabIndex = 10
        Me.MoveDownButton.Text = "Move Down"
        Me.MoveDownButton.UseVisualStyleBackColor = True
        '
        'PatientsGrid
        '
        Me.PatientsGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PatientsGrid.AllowUserToAddRows = False
        Me.PatientsGrid.AllowUserToDeleteRows = False
        Me.PatientsGrid.AllowUserToResizeRows = False
        Me.PatientsGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.PatientsGrid.BackgroundColor = System.Drawing.SystemColors.Window
        Me.PatientsGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PatientsGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RelativeNameColumn, Me.RelativePhoneColumn, Me.RelativeRoleColumn, Me.RelativeOrderColumn})
        Me.PatientsGrid.Location = New System.Drawing.Point(16, 140)
        Me.PatientsGrid.MultiSelect = False
        Me.PatientsGrid.Name = "relativeGrid"
        Me.PatientsGrid.ReadOnly = True
        Me.PatientsGrid.RowHeadersVisible = False
        Me.PatientsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.PatientsGrid.Size = New System.Drawing.Size(668, 364)
        Me.PatientsGrid.TabIndex = 11
        '
        'RelativeNameColumn
        '
        Me.RelativeNameColumn.FillWeight = 8.0!
        Me.RelativeNameColumn.HeaderText = "#"
        Me.RelativeNameColumn.MinimumWidth = 36
        Me.RelativeNameColumn.Name = "chainOrderColumn"
        Me.RelativeNameColumn.ReadOnly = True
        Me.RelativeNameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RelativePhoneColumn
        '
        Me.RelativePhoneColumn.FillWeight = 32.0!
        Me.RelativePhoneColumn.HeaderText = "Relative"
        Me.RelativePhoneColumn.MinimumWidth = 90
        Me.RelativePhoneColumn.Name = "chainNameColumn"
        Me.RelativePhoneColumn.ReadOnly = True
        Me.RelativePhoneColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RelativeRoleColumn
        '
        Me.RelativeRoleColumn.FillWeight = 24.0!
        Me.RelativeRoleColumn.HeaderText = "Relationship"
        Me.RelativeRoleColumn.MinimumWidth = 80
        Me.RelativeRoleColumn.Name = "chainRelationColumn"
        Me.RelativeRoleColumn.ReadOnly = True
        Me.RelativeRoleColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RelativeOrderColumn
        '
        Me.RelativeOrderColumn.FillWeight = 26.0!
        Me.RelativeOrderColumn.HeaderText = "Mobile phone"
        Me.RelativeOrderColumn.MinimumWidth = 90
        Me.RelativeOrderColumn.Name = "chainPhoneColumn"
        Me.RelativeOrderColumn.ReadOnly = True
        Me.RelativeOrderColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'RulesGroup
        '
        Me.RulesGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RulesGroup.Controls.Add(Me.ReminderLeadLabel)
        Me.RulesGroup.Controls.Add(Me.GraceInput)
        Me.RulesGroup.Controls.Add(Me.SnoozeLabel)
        Me.RulesGroup.Controls.Add(Me.SnoozePicker)
        Me.RulesGroup.Controls.Add(Me.MaxMissedLabel)
        Me.RulesGroup.Controls.Add(Me.MaxMissedPicker)
        Me.RulesGroup.Controls.Add(Me.DemoPaceCheck)
        Me.RulesGroup.Controls.Add(Me.AutoSkipCheckBox)
        Me.RulesGroup.Controls.Add(Me.ApplyRulesButton)
        Me.RulesGroup.Controls.Add(Me.CheckInLabel)
        Me.RulesGroup.Location = New System.Drawing.Point(724, 10)
        Me.RulesGroup.Name = "escalationRuleGroup"
        Me.RulesGroup.Size = New System.Drawing.Size(438, 520)
        Me.RulesGroup.TabIndex = 1
        Me.RulesGroup.TabStop = False
        Me.RulesGroup.Text = "Escalation Rules"
        '
        'ReminderLeadLabel
        '
        Me.ReminderLeadLabel.AutoSize = True
        Me.ReminderLeadLabel.Location = New System.Drawing.Point(16, 34)
        Me.ReminderLeadLabel.Name = "graceLabel"
        Me.ReminderLeadLabel.Text = "Grace period after due time (minutes)"
        '
        'GraceInput
        '
        Me.GraceInput.Location = New System.Drawing.Point(300, 30)
        Me.GraceInput.Maximum = New Decimal(New Integer() {240, 0, 0, 0})
        Me.GraceInput.Name = "graceMinutePick"
        Me.GraceInput.Size = New System.Drawing.Size(80, 23)
        Me.GraceInput.TabIndex = 1
        Me.GraceInput.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'SnoozeLabel
        '
        Me.SnoozeLabel.AutoSize = True
        Me.SnoozeLabel.Location = New System.Drawing.Point(16, 70)
        Me.SnoozeLabel.Name = "stepLabel"
        Me.SnoozeLabel.Text = "Wait before next relative (minutes)"
        '
        'SnoozePicker
        '
        Me.SnoozePicker.Location = New System.Drawing.Point(300, 66)
        Me.SnoozePicker.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.SnoozePicker.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SnoozePicker.Name = "stepMinutePick"
        Me.SnoozePicker.Size = New System.Drawing.Size(80, 23)
        Me.SnoozePicker.TabIndex = 3
        Me.SnoozePicker.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'MaxMissedLabel
        '
        Me.MaxMissedLabel.AutoSize = True
        Me.MaxMissedLabel.Location = New System.Drawing.Point(16, 106)
        Me.MaxMissedLabel.Name = "cycleLabel"
        Me.MaxMissedLabel.Text = "Maximum full chain passes"
        '
        'MaxMissedPicker
        '
        Me.MaxMissedPicker.Location = New System.Drawing.Point(300, 102)
        Me.MaxMissedPicker.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.MaxMissedPicker.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.MaxMissedPicker.Name = "maxCyclePick"
        Me.MaxMissedPicker.Size = New System.Drawing.Size(80, 23)
        Me.MaxMissedPicker.TabIndex = 5
        Me.MaxMissedPicker.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'DemoPaceCheck
        '
        Me.DemoPaceCheck.AutoSize = True
        Me.DemoPaceCheck.Location = New System.Drawing.Point(16, 142)
        Me.DemoPaceCheck.Name = "demoPaceBox"
        Me.DemoPaceCheck.Size = New System.Drawing.Size(260, 19)
        Me.DemoPaceCheck.TabIndex = 6
        Me.DemoPaceCheck.Text = "Demo pace (treat minutes as seconds)"
        Me.DemoPaceCheck.UseVisualStyleBackColor = True
        '
        'AutoSkipCheckBox
        '
        Me.AutoSkipCheckBox.AutoSize = True
        Me.AutoSkipCheckBox.Location = New System.Drawing.Point(16, 170)
        Me.AutoSkipCheckBox.Name = "confirmBroadcastBox"
        Me.AutoSkipCheckBox.Size = New System.Drawing.Size(300, 19)
        Me.AutoSkipCheckBox.TabIndex = 7
        Me.AutoSkipCheckBox.Text = "Text all relatives when a dose is confirmed"
        Me.AutoSkipCheckBox.UseVisualStyleBackColor = True
        '
        'ApplyRulesButton
        '
        Me.ApplyRulesButton.Location = New System.Drawing.Point(16, 202)
        Me.ApplyRulesButton.Name = "applyRulesButton"
        Me.ApplyRulesButton.Size = New System.Drawing.Size(140, 30)
        Me.ApplyRulesButton.TabIndex = 8
        Me.ApplyRulesButton.Text = "Apply Rules"
        Me.ApplyRulesButton.UseVisualStyleBackColor = True
        '
        'CheckInLabel
        '
        Me.CheckInLabel.ForeColor = System.Drawing.Color.DimGray
        Me.CheckInLabel.Location = New System.Drawing.Point(16, 248)
        Me.CheckInLabel.Name = "ruleSummaryLabel"
        Me.CheckInLabel.Size = New System.Drawing.Size(406, 200)
        Me.CheckInLabel.TabIndex = 9
        Me.CheckInLabel.Text = "Rule summary appears here."
        '
        'CheckInNoteLabel
        '
        Me.CheckInNoteLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckInNoteLabel.ForeColor = System.Drawing.Color.DimGray
        Me.CheckInNoteLabel.Location = New System.Drawing.Point(12, 544)
        Me.CheckInNoteLabel.Name = "chainExplainLabel"
        Me.CheckInNoteLabel.Size = New System.Drawing.Size(1150, 64)
        Me.CheckInNoteLabel.TabIndex = 2
        Me.CheckInNoteLabel.Text = "How the chain works: when a dose passes its due time plus the grace period, MedRe" &
    "lay texts relative #1. If nobody confirms within the step wait, it texts the ne" &
    "xt relative, cycling through the list until the pass limit is reached. Any relat" &
    "ive can stop the chain by confirming the dose."
        '
        'CheckInGrid
        '
        Me.CheckInGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckInGrid.AllowUserToAddRows = False
        Me.CheckInGrid.AllowUserToDeleteRows = False
        Me.CheckInGrid.AllowUserToResizeRows = False
        Me.CheckInGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.CheckInGrid.BackgroundColor = System.Drawing.SystemColors.Window
        Me.CheckInGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CheckInGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CheckInTimeColumn, Me.CheckInStatusColumn, Me.CheckInNameColumn, Me.CheckInNoteColumn, Me.CheckInDoseColumn, Me.CheckInActionColumn})
        Me.CheckInGrid.Location = New System.Drawing.Point(12, 10)
        Me.CheckInGrid.MultiSelect = False
        Me.CheckInGrid.Name = "checkInGrid"
        Me.CheckInGrid.ReadOnly = True
        Me.CheckInGrid.RowHeadersVisible = False
        Me.CheckInGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.CheckInGrid.Size = New System.Drawing.Size(1150, 330)
        Me.CheckInGrid.TabIndex = 0
        '
        'CheckInTimeColumn
        '
        Me.CheckInTimeColumn.FillWeight = 10.0!
        Me.CheckInTimeColumn.HeaderText = "Due"
        Me.CheckInTimeColumn.MinimumWidth = 50
        Me.CheckInTimeColumn.Name = "checkInTimeColumn"
        Me.CheckInTimeColumn.ReadOnly = True
        Me.CheckInTimeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CheckInStatusColumn
        '
        Me.CheckInStatusColumn.FillWeight = 20.0!
        Me.CheckInStatusColumn.HeaderText = "Medication"
        Me.CheckInStatusColumn.MinimumWidth = 80
        Me.CheckInStatusColumn.Name = "checkInMedColumn"
        Me.CheckInStatusColumn.ReadOnly = True
        Me.CheckInStatusColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CheckInNameColumn
        '
        Me.CheckInNameColumn.FillWeight = 24.0!
        Me.CheckInNameColumn.HeaderText = "Dose"
        Me.CheckInNameColumn.MinimumWidth = 80
        Me.CheckInNameColumn.Name = "checkInDoseColumn"
        Me.CheckInNameColumn.ReadOnly = True
        Me.CheckInNameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CheckInNoteColumn
        '
        Me.CheckInNoteColumn.FillWeight = 12.0!
        Me.CheckInNoteColumn.HeaderText = "Status"
        Me.CheckInNoteColumn.MinimumWidth = 70
        Me.CheckInNoteColumn.Name = "checkInStatusColumn"
        Me.CheckInNoteColumn.ReadOnly = True
        Me.CheckInNoteColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CheckInDoseColumn
        '
        Me.CheckInDoseColumn.FillWeight = 30.0!
        Me.CheckInDoseColumn.HeaderText = "Escalation chain"
        Me.CheckInDoseColumn.MinimumWidth = 110
        Me.CheckInDoseColumn.Name = "checkInChainColumn"
        Me.CheckInDoseColumn.ReadOnly = True
        Me.CheckInDoseColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CheckInActionColumn
        '
        Me.CheckInActionColumn.FillWeight = 18.0!
        Me.CheckInActionColumn.HeaderText = "Confirmed by"
        Me.CheckInActionColumn.MinimumWidth = 80
        Me.CheckInActionColumn.Name = "checkInByColumn"
        Me.CheckInActionColumn.ReadOnly = True
        Me.CheckInActionColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CheckInPanel
        '
        Me.CheckInPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckInPanel.Controls.Add(Me.MarkTakenButton)
        Me.CheckInPanel.Controls.Add(Me.SimulateReplyButton)
        Me.CheckInPanel.Controls.Add(Me.SkipDoseButton)
        Me.CheckInPanel.Controls.Add(Me.RebuildPlanButton)
        Me.CheckInPanel.Controls.Add(Me.SelectionHintLabel)
        Me.CheckInPanel.Location = New System.Drawing.Point(12, 348)
        Me.CheckInPanel.Name = "checkInActionPanel"
        Me.CheckInPanel.Size = New System.Drawing.Size(1150, 44)
        Me.CheckInPanel.TabIndex = 1
        '
        'MarkTakenButton
        '
        Me.MarkTakenButton.Location = New System.Drawing.Point(0, 8)
        Me.MarkTakenButton.Name = "markTakenButton"
        Me.MarkTakenButton.Size = New System.Drawing.Size(210, 30)
        Me.MarkTakenButton.TabIndex = 0
        Me.MarkTakenButton.Text = "Mark Selected Dose Taken"
        Me.MarkTakenButton.UseVisualStyleBackColor = True
        '
        'SimulateReplyButton
        '
        Me.SimulateReplyButton.Location = New System.Drawing.Point(220, 8)
        Me.SimulateReplyButton.Name = "simulateReplyButton"
        Me.SimulateReplyButton.Size = New System.Drawing.Size(230, 30)
        Me.SimulateReplyButton.TabIndex = 1
        Me.SimulateReplyButton.Text = "Simulate Relative Reply (TAKEN)"
        Me.SimulateReplyButton.UseVisualStyleBackColor = True
        '
        'SkipDoseButton
        '
        Me.SkipDoseButton.Location = New System.Drawing.Point(460, 8)
        Me.SkipDoseButton.Name = "skipDoseButton"
        Me.SkipDoseButton.Size = New System.Drawing.Size(150, 30)
        Me.SkipDoseButton.TabIndex = 2
        Me.SkipDoseButton.Text = "Skip Selected Dose"
        Me.SkipDoseButton.UseVisualStyleBackColor = True
        '
        'RebuildPlanButton
        '
        Me.RebuildPlanButton.Location = New System.Drawing.Point(620, 8)
        Me.RebuildPlanButton.Name = "rebuildPlanButton"
        Me.RebuildPlanButton.Size = New System.Drawing.Size(200, 30)
        Me.RebuildPlanButton.TabIndex = 3
        Me.RebuildPlanButton.Text = "Rebuild Today From Schedule"
        Me.RebuildPlanButton.UseVisualStyleBackColor = True
        '
        'SelectionHintLabel
        '
        Me.SelectionHintLabel.AutoSize = True
        Me.SelectionHintLabel.ForeColor = System.Drawing.Color.DimGray
        Me.SelectionHintLabel.Location = New System.Drawing.Point(836, 16)
        Me.SelectionHintLabel.Name = "selectionHintLabel"
        Me.SelectionHintLabel.Text = "Select a row to act on it."
        '
        'InboxGroup
        '
        Me.InboxGroup.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InboxGroup.Controls.Add(Me.InboxList)
        Me.InboxGroup.Location = New System.Drawing.Point(12, 398)
        Me.InboxGroup.Name = "journalGroup"
        Me.InboxGroup.Size = New System.Drawing.Size(1150, 252)
        Me.InboxGroup.TabIndex = 2
        Me.InboxGroup.TabStop = False
        Me.InboxGroup.Text = "Activity Journal"
        '
        'InboxList
        '
        Me.InboxList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InboxList.FormattingEnabled = True
        Me.InboxList.HorizontalScrollbar = True
        Me.InboxList.IntegralHeight = False
        Me.InboxList.ItemHeight = 15
        Me.InboxList.Location = New System.Drawing.Point(10, 22)
        Me.InboxList.Name = "activityList"
        Me.InboxList.Size = New System.Drawing.Size(1130, 220)
        Me.InboxList.TabIndex = 0
        '
        'InboxCountLabel
        '
        Me.InboxCountLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InboxCountLabel.ForeColor = System.Drawing.Color.DimGray
        Me.InboxCountLabel.Location = New System.Drawing.Point(12, 10)
        Me.InboxCountLabel.Name = "outboxIntroLabel"
        Me.InboxCountLabel.Size = New System.Drawing.Size(1150, 34)
        Me.InboxCountLabel.TabIndex = 0
        Me.InboxCountLabel.Text = "This build simulates SMS locally so the full relay loop can be tested without a g" &
    "ateway. Every message below is exactly what a connected SMS service would send." &
    ""
        '
        'DueTodayGrid
        '
        Me.DueTodayGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DueTodayGrid.AllowUserToAddRows = False
        Me.DueTodayGrid.AllowUserToDeleteRows = False
        Me.DueTodayGrid.AllowUserToResizeRows = False
        Me.DueTodayGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DueTodayGrid.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DueTodayGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DueTodayGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OutboxTimeColumn, Me.OutboxRecipientColumn, Me.OutboxMessageColumn, Me.OutboxStatusColumn, Me.OutboxSentColumn})
        Me.DueTodayGrid.Location = New System.Drawing.Point(12, 50)
        Me.DueTodayGrid.MultiSelect = False
        Me.DueTodayGrid.Name = "outboxGrid"
        Me.DueTodayGrid.ReadOnly = True
        Me.DueTodayGrid.RowHeadersVisible = False
        Me.DueTodayGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DueTodayGrid.Size = New System.Drawing.Size(1150, 330)
        Me.DueTodayGrid.TabIndex = 1
        '
        'OutboxTimeColumn
        '
        Me.OutboxTimeColumn.FillWeight = 10.0!
        Me.OutboxTimeColumn.HeaderText = "Sent"
        Me.OutboxTimeColumn.MinimumWidth = 60
        Me.OutboxTimeColumn.Name = "outboxTimeColumn"
        Me.OutboxTimeColumn.ReadOnly = True
        Me.OutboxTimeColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OutboxRecipientColumn
        '
        Me.OutboxRecipientColumn.FillWeight = 16.0!
        Me.OutboxRecipientColumn.HeaderText = "To"
        Me.OutboxRecipientColumn.MinimumWidth = 80
        Me.OutboxRecipientColumn.Name = "outboxToColumn"
        Me.OutboxRecipientColumn.ReadOnly = True
        Me.OutboxRecipientColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OutboxMessageColumn
        '
        Me.OutboxMessageColumn.FillWeight = 14.0!
        Me.OutboxMessageColumn.HeaderText = "Phone"
        Me.OutboxMessageColumn.MinimumWidth = 80
        Me.OutboxMessageColumn.Name = "outboxPhoneColumn"
        Me.OutboxMessageColumn.ReadOnly = True
        Me.OutboxMessageColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OutboxStatusColumn
        '
        Me.OutboxStatusColumn.FillWeight = 14.0!
        Me.OutboxStatusColumn.HeaderText = "Kind"
        Me.OutboxStatusColumn.MinimumWidth = 80
        Me.OutboxStatusColumn.Name = "outboxKindColumn"
        Me.OutboxStatusColumn.ReadOnly = True
        Me.OutboxStatusColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OutboxSentColumn
        '
        Me.OutboxSentColumn.FillWeight = 60.0!
        Me.OutboxSentColumn.HeaderText = "Message body"
        Me.OutboxSentColumn.MinimumWidth = 160
        Me.OutboxSentColumn.Name = "outboxBodyColumn"
        Me.OutboxSentColumn.ReadOnly = True
        Me.OutboxSentColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OutboxFilterLabel
        '
        Me.OutboxFilterLabel.AutoSize = True
        Me.OutboxFilterLabel.Location = New System.Drawing.Point(12, 392)
        Me.OutboxFilterLabel.Name = "outboxPreviewLabel"
        Me.OutboxFilterLabel.Text = "Selected message preview:"
        '
        'OutboxFilterBox
        '
        Me.OutboxFilterBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OutboxFilterBox.Location = New System.Drawing.Point(12, 412)
        Me.OutboxFilterBox.Multiline = True
        Me.OutboxFilterBox.Name = "outboxPreviewBox"
        Me.OutboxFilterBox.ReadOnly = True
        Me.OutboxFilterBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.OutboxFilterBox.Size = New System.Drawing.Size(1150, 120)
        Me.OutboxFilterBox.TabIndex = 3
        '
        'ClearOutboxButton
        '
        Me.ClearOutboxButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ClearOutboxButton.Location = New System.Drawing.Point(12, 544)
        Me.ClearOutboxButton.Name = "clearOutboxButton"
        Me.ClearOutboxButton.Size = New System.Drawing.Size(150, 30)
        Me.ClearOutboxButton.TabIndex = 4
        Me.ClearOutboxButton.Text = "Clear Outbox"
        Me.ClearOutboxButton.UseVisualStyleBackColor = True
        '
        'ExportOutboxButton
        '
        Me.ExportOutboxButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ExportOutboxButton.Location = New System.Drawing.Point(172, 544)
        Me.ExportOutboxButton.Name = "exportOutboxButton"
        Me.ExportOutboxButton.Size = New System.Drawing.Size(170, 30)
        Me.ExportOutboxButton.TabIndex = 5
        Me.ExportOutboxButton.Text = "Export Outbox..."
        Me.ExportOutboxButton.UseVisualStyleBackColor = True
        '
        'ManagePlanGroup
        '
        Me.ManagePlanGroup.Controls.Add(Me.PlanNameLabel)
        Me.ManagePlanGroup.Controls.Add(Me.PlanStartLabel)
        Me.ManagePlanGroup.Controls.Add(Me.PlanEndLabel)
        Me.ManagePlanGroup.Controls.Add(Me.PlanStatusLabel)
        Me.ManagePlanGroup.Controls.Add(Me.ManagePlanButton)
        Me.ManagePlanGroup.Location = New System.Drawing.Point(12, 10)
        Me.ManagePlanGroup.Name = "planGroup"
        Me.ManagePlanGroup.Size = New System.Drawing.Size(560, 190)
        Me.ManagePlanGroup.TabIndex = 0
        Me.ManagePlanGroup.TabStop = False
        Me.ManagePlanGroup.Text = "Family Subscription"
        '
        'PlanNameLabel
        '
        Me.PlanNameLabel.AutoSize = True
        Me.PlanNameLabel.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.PlanNameLabel.Location = New System.Drawing.Point(16, 30)
        Me.PlanNameLabel.Name = "planTitleValue"
        Me.PlanNameLabel.Text = "MedRelay Family - $12 / month"
        '
        'PlanStartLabel
        '
        Me.PlanStartLabel.AutoSize = True
        Me.PlanStartLabel.Location = New System.Drawing.Point(16, 60)
        Me.PlanStartLabel.Name = "planCoverageValue"
        Me.PlanStartLabel.Text = "Covers 1 care recipient and unlimited relatives."
        '
        'PlanEndLabel
        '
        Me.PlanEndLabel.AutoSize = True
        Me.PlanEndLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(110, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.PlanEndLabel.Location = New System.Drawing.Point(16, 86)
        Me.PlanEndLabel.Name = "planStateValue"
        Me.PlanEndLabel.Text = "Status: Active (demo - billing not wired)"
        '
        'PlanStatusLabel
        '
        Me.PlanStatusLabel.AutoSize = True
        Me.PlanStatusLabel.Location = New System.Drawing.Point(16, 112)
        Me.PlanStatusLabel.Name = "planRenewalValue"
        Me.PlanStatusLabel.Text = "Renews: -"
        '
        'ManagePlanButton
        '
        Me.ManagePlanButton.Location = New System.Drawing.Point(16, 142)
        Me.ManagePlanButton.Name = "managePlanButton"
        Me.ManagePlanButton.Size = New System.Drawing.Size(180, 30)
        Me.ManagePlanButton.TabIndex = 4
        Me.ManagePlanButton.Text = "Show Plan Details"
        Me.ManagePlanButton.UseVisualStyleBackColor = True
        '
        'PersistenceGroup
        '
        Me.PersistenceGroup.Controls.Add(Me.SavePathLabel)
        Me.PersistenceGroup.Controls.Add(Me.SaveNowButton)
        Me.PersistenceGroup.Controls.Add(Me.ReloadButton)
        Me.PersistenceGroup.Controls.Add(Me.WipeDataButton)
        Me.PersistenceGroup.Controls.Add(Me.AutoSaveBox)
        Me.PersistenceGroup.Location = New System.Drawing.Point(590, 10)
        Me.PersistenceGroup.Name = "dataGroup"
        Me.PersistenceGroup.Size = New System.Drawing.Size(572, 190)
        Me.PersistenceGroup.TabIndex = 1
        Me.PersistenceGroup.TabStop = False
        Me.PersistenceGroup.Text = "Local Data"
        '
        'SavePathLabel
        '
        Me.SavePathLabel.ForeColor = System.Drawing.Color.DimGray
        Me.SavePathLabel.Location = New System.Drawing.Point(16, 26)
        Me.SavePathLabel.Name = "dataPathValue"
        Me.SavePathLabel.Size = New System.Drawing.Size(540, 36)
        Me.SavePathLabel.TabIndex = 0
        Me.SavePathLabel.Text = "State file: -"
        '
        'SaveNowButton
        '
        Me.SaveNowButton.Location = New System.Drawing.Point(16, 70)
        Me.SaveNowButton.Name = "saveNowButton"
        Me.SaveNowButton.Size = New System.Drawing.Size(120, 30)
        Me.SaveNowButton.TabIndex = 1
        Me.SaveNowButton.Text = "Save Now"
        Me.SaveNowButton.UseVisualStyleBackColor = True
        '
        'ReloadButton
        '
        Me.ReloadButton.Location = New System.Drawing.Point(146, 70)
        Me.ReloadButton.Name = "reloadButton"
        Me.ReloadButton.Size = New System.Drawing.Size(140, 30)
        Me.ReloadButton.TabIndex = 2
        Me.ReloadButton.Text = "Reload From Disk"
        Me.ReloadButton.UseVisualStyleBackColor = True
        '
        'WipeDataButton
        '
        Me.WipeDataButton.Location = New System.Drawing.Point(296, 70)
        Me.WipeDataButton.Name = "wipeDataButton"
        Me.WipeDataButton.Size = New System.Drawing.Size(170, 30)
        Me.WipeDataButton.TabIndex = 3
        Me.WipeDataButton.Text = "Erase All Local Data..."
        Me.WipeDataButton.UseVisualStyleBackColor = True
        '
        'AutoSaveBox
        '
        Me.AutoSaveBox.AutoSize = True
        Me.AutoSaveBox.Checked = True
        Me.AutoSaveBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutoSaveBox.Location = New System.Drawing.Point(16, 116)
        Me.AutoSaveBox.Name = "autoSaveBox"
        Me.AutoSaveBox.Size = New System.Drawing.Size(220, 19)
        Me.AutoSaveBox.TabIndex = 4
        Me.AutoSaveBox.Text = "Auto-save after every change"
        Me.AutoSaveBox.UseVisualStyleBackColor = True
        '
        'QuietHoursGroup
        '
        Me.QuietHoursGroup.Controls.Add(Me.QuietHoursCheckBox)
        Me.QuietHoursGroup.Controls.Add(Me.QuietStartLabel)
        Me.QuietHoursGroup.Controls.Add(Me.QuietStartPick)
        Me.QuietHoursGroup.Controls.Add(Me.QuietEndLabel)
        Me.QuietHoursGroup.Controls.Add(Me.QuietEndPick)
        Me.QuietHoursGroup.Controls.Add(Me.QuietNoteLabel)
        Me.QuietHoursGroup.Location = New System.Drawing.Point(12, 214)
        Me.QuietHoursGroup.Name = "quietGroup"
        Me.QuietHoursGroup.Size = New System.Drawing.Size(560, 150)
        Me.QuietHoursGroup.TabIndex = 2
        Me.QuietHoursGroup.TabStop = False
        Me.QuietHoursGroup.Text = "Quiet Hours (confirmation texts only)"
        '
        'QuietHoursCheckBox
        '
        Me.QuietHoursCheckBox.AutoSize = True
        Me.QuietHoursCheckBox.Location = New System.Drawing.Point(16, 28)
        Me.QuietHoursCheckBox.Name = "quietHoursBox"
        Me.QuietHoursCheckBox.Size = New System.Drawing.Size(140, 19)
        Me.QuietHoursCheckBox.TabIndex = 0
        Me.QuietHoursCheckBox.Text = "Enable quiet hours"
        Me.QuietHoursCheckBox.UseVisualStyleBackColor = True
        '
        'QuietStartLabel
        '
        Me.QuietStartLabel.AutoSize = True
        Me.QuietStartLabel.Location = New System.Drawing.Point(16, 64)
        Me.QuietStartLabel.Name = "quietStartLabel"
        Me.QuietStartLabel.Text = "Start hour (0-23)"
        '
        'QuietStartPick
        '
        Me.QuietStartPick.Enabled = False
        Me.QuietStartPick.Location = New System.Drawing.Point(150, 60)
        Me.QuietStartPick.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.QuietStartPick.Name = "quietStartPick"
        Me.QuietStartPick.Size = New System.Drawing.Size(70, 23)
        Me.QuietStartPick.TabIndex = 2
        Me.QuietStartPick.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'QuietEndLabel
        '
        Me.QuietEndLabel.AutoSize = True
        Me.QuietEndLabel.Location = New System.Drawing.Point(240, 64)
        Me.QuietEndLabel.Name = "quietEndLabel"
        Me.QuietEndLabel.Text = "End hour (0-23)"
        '
        'QuietEndPick
        '
        Me.QuietEndPick.Enabled = False
        Me.QuietEndPick.Location = New System.Drawing.Point(360, 60)
        Me.QuietEndPick.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.QuietEndPick.Name = "quietEndPick"
        Me.QuietEndPick.Size = New System.Drawing.Size(70, 23)
        Me.QuietEndPick.TabIndex = 4
        Me.QuietEndPick.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'QuietNoteLabel
        '
        Me.QuietNoteLabel.ForeColor = System.Drawing.Color.DimGray
        Me.QuietNoteLabel.Location = New System.Drawing.Point(16, 96)
        Me.QuietNoteLabel.Name = "quietNoteLabel"
        Me.QuietNoteLabel.Size = New System.Drawing.Size(528, 40)
        Me.QuietNoteLabel.TabIndex = 5
        Me.QuietNoteLabel.Text = "Escalation texts always send - missed doses are never silenced. Quiet hours only " &
    "hold routine confirmation broadcasts."
        '
        'QuietStatusLabel
        '
        Me.QuietStatusLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QuietStatusLabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(235, Byte), Integer))
        Me.QuietStatusLabel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QuietStatusLabel.Location = New System.Drawing.Point(12, 380)
        Me.QuietStatusLabel.Name = "legalNoticeLabel"
        Me.QuietStatusLabel.Padding = New System.Windows.Forms.Padding(8)
        Me.QuietStatusLabel.Size = New System.Drawing.Size(1150, 140)
        Me.QuietStatusLabel.TabIndex = 3
        Me.QuietStatusLabel.Text = "LOGISTICS ONLY. MedRelay is a coordination tool. It does not provide medical advi" &
    "ce, diagnosis, dosage guidance, or treatment recommendations, and it never tells" &
    " anyone what to take. Never change medication based on this app. In an emergency" &
    ", contact local emergency services immediately. SMS delivery in this build is si" &
    "mulated in the Text Outbox tab."
        '
        'MainForm2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1184, 741)
        Me.Controls.Add(Me.MainTabs)
        Me.Controls.Add(Me.MainStatusStrip)
        Me.Controls.Add(Me.MainMenuStrip)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        MyBase.MainMenuStrip = Me.MainMenuStrip
        Me.MinimumSize = New System.Drawing.Size(1040, 700)
        Me.Name = "MedRelayMainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MedRelay - Family Medication Check-In Coordinator"
        Me.MainMenuStrip.ResumeLayout(False)
        Me.MainMenuStrip.PerformLayout()
        Me.MainStatusStrip.ResumeLayout(False)
        Me.MainStatusStrip.PerformLayout()
        Me.MainTabs.ResumeLayout(False)
        Me.SchedulePage.ResumeLayout(False)
        Me.RelativesPage.ResumeLayout(False)
        Me.JournalPage.ResumeLayout(False)
        Me.OutboxPage.ResumeLayout(False)
        Me.OutboxPage.PerformLayout()
        Me.SettingsPage.ResumeLayout(False)
        Me.CareRecipientGroup.ResumeLayout(False)
        Me.CareRecipientGroup.PerformLayout()
        Me.RecipientGroup.ResumeLayout(False)
        Me.RecipientGroup.PerformLayout()
        Me.RelativeDetailsGroup.ResumeLayout(False)
        Me.RelativeDetailsGroup.PerformLayout()
        Me.RulesGroup.ResumeLayout(False)
        Me.RulesGroup.PerformLayout()
        Me.CheckInPanel.ResumeLayout(False)
        Me.CheckInPanel.PerformLayout()
        Me.InboxGroup.ResumeLayout(False)
        Me.ManagePlanGroup.ResumeLayout(False)
        Me.ManagePlanGroup.PerformLayout()
        Me.PersistenceGroup.ResumeLayout(False)
        Me.PersistenceGroup.PerformLayout()
        Me.QuietHoursGroup.ResumeLayout(False)
        Me.QuietHoursGroup.PerformLayout()
        CType(Me.DoseHourInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DoseMinuteInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraceInput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SnoozePicker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxMissedPicker, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuietStartPick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.QuietEndPick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RelativesGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PatientsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckInGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DueTodayGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
