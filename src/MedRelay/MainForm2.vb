' Declares the fields and cleanup for the main window of a medication relay desktop app, a Windows
' Forms form that is split across partial class files. The form groups its controls into a menu
' strip, a status strip and a tab control with schedule, relatives, journal, outbox and settings
' pages. Fields declared WithEvents can be named in Handles clauses, so their events reach handler
' methods in other parts of this partial class. The private constants at the end give shared
' status strings and numeric limits to any code in the class.
Namespace MedRelay
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Runs when the form is disposed. A True disposing flag means Dispose was called explicitly or
    ''' by the form closing, so owned components may be released. On the finalizer path the flag is
    ''' False, and only the base class cleanup runs.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form still releases its window handle and child
        ' controls even if a component's own Dispose throws first.
        Try
            ' Managed objects are touched only on the explicit dispose path, because during
            ' finalization they may already have been collected.
            If disposing Then
                ' The Nothing check covers disposal before initialization has assigned the field,
                ' for example when construction fails part way through.
                If Not (ClockTimer Is Nothing) Then
                    ClockTimer.Dispose()
                End If
                ' The tooltip is a component rather than a child control, so the form's control
                ' tree does not release it and it is disposed here by hand.
                If Not (HelpToolTip Is Nothing) Then
                    HelpToolTip.Dispose()
                End If
            End If
        Finally
            ' The base call comes last so this form's own resources are released before the Form
            ' base tears down its handle.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Declared WithEvents so its Tick event can be handled through a Handles clause and drive
    ''' periodic work on the UI thread.
    ''' </summary>
    Friend WithEvents relayClock As System.Windows.Forms.Timer
    ''' <summary>
    ''' Has no WithEvents, so it cannot appear in a Handles clause, and code only sets tip text on
    ''' other controls through it.
    ''' </summary>
    Friend HelpToolTip As System.Windows.Forms.ToolTip
    Friend MainMenuStrip As System.Windows.Forms.MenuStrip
    Friend FileMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The menu items declared WithEvents have Click handlers bound by Handles clauses. Plain items
    ''' such as the top-level File menu only open their drop-downs.
    ''' </summary>
    Friend WithEvents saveStateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents reloadStateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents exportJournalMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend FileMenuSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents exitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend ToolsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents loadSampleMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clearFamilyMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend HelpMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents aboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents noticeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend MainStatusStrip As System.Windows.Forms.StatusStrip
    Friend StatusMessageLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend StatusCountLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend StatusStateLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend StatusClockLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend MainTabs As System.Windows.Forms.TabControl
    Friend SchedulePage As System.Windows.Forms.TabPage
    Friend RelativesPage As System.Windows.Forms.TabPage
    Friend JournalPage As System.Windows.Forms.TabPage
    Friend OutboxPage As System.Windows.Forms.TabPage
    Friend SettingsPage As System.Windows.Forms.TabPage
    Friend CareRecipientGroup As System.Windows.Forms.GroupBox
    Friend DoseNameLabel As System.Windows.Forms.Label
    Friend DoseNameBox As System.Windows.Forms.TextBox
    Friend DoseTimeLabel As System.Windows.Forms.Label
    Friend DoseTimeBox As System.Windows.Forms.TextBox
    Friend WithEvents saveRecipientButton As System.Windows.Forms.Button
    Friend RecipientLabel As System.Windows.Forms.Label
    Friend RecipientNameLabel As System.Windows.Forms.Label
    Friend RecipientGroup As System.Windows.Forms.GroupBox
    Friend ScheduledAtLabel As System.Windows.Forms.Label
    Friend MedicationNameBox As System.Windows.Forms.TextBox
    Friend QuantityLabel As System.Windows.Forms.Label
    Friend MedicationDetailBox As System.Windows.Forms.TextBox
    Friend DueHourLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' The dose hour and the dose minute are separate numeric spinners, so a dose time such as 8:30
    ''' is read as the value 8 here and 30 from the minute input.
    ''' </summary>
    Friend DoseHourInput As System.Windows.Forms.NumericUpDown
    Friend RepeatLabel As System.Windows.Forms.Label
    Friend DoseMinuteInput As System.Windows.Forms.NumericUpDown
    Friend WithEvents addDoseButton As System.Windows.Forms.Button
    Friend WithEvents updateDoseButton As System.Windows.Forms.Button
    Friend WithEvents removeDoseButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Declared WithEvents, so selection or cell events on the schedule grid can refill the dose
    ''' name, detail and time inputs above it.
    ''' </summary>
    Friend WithEvents scheduleGrid As System.Windows.Forms.DataGridView
    Friend ScheduleTimeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend ScheduleDoseColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend ScheduleNoteColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend RelativeDetailsGroup As System.Windows.Forms.GroupBox
    Friend RelativeNameLabel As System.Windows.Forms.Label
    Friend RelativeNameBox As System.Windows.Forms.TextBox
    Friend RelativePhoneLabel As System.Windows.Forms.Label
    Friend RelativePhoneBox As System.Windows.Forms.TextBox
    Friend RelativeRoleLabel As System.Windows.Forms.Label
    Friend RelationshipBox As System.Windows.Forms.ComboBox
    Friend WithEvents addRelativeButton As System.Windows.Forms.Button
    Friend WithEvents updateRelativeButton As System.Windows.Forms.Button
    Friend WithEvents removeRelativeButton As System.Windows.Forms.Button
    Friend WithEvents moveUpButton As System.Windows.Forms.Button
    Friend WithEvents moveDownButton As System.Windows.Forms.Button
    Friend WithEvents relativeGrid As System.Windows.Forms.DataGridView
    Friend RelativeNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend RelativePhoneColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend RelativeRoleColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' An order column sits next to name, phone and role, and the move up and move down buttons
    ''' exist to change a relative's place in that order.
    ''' </summary>
    Friend RelativeOrderColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend RulesGroup As System.Windows.Forms.GroupBox
    Friend ReminderLeadLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds a numeric rule value that the apply rules button takes in together with the snooze and
    ''' max missed spinners and the two checkboxes.
    ''' </summary>
    Friend GraceInput As System.Windows.Forms.NumericUpDown
    Friend SnoozeLabel As System.Windows.Forms.Label
    Friend SnoozePicker As System.Windows.Forms.NumericUpDown
    Friend MaxMissedLabel As System.Windows.Forms.Label
    Friend MaxMissedPicker As System.Windows.Forms.NumericUpDown
    Friend DemoPaceCheck As System.Windows.Forms.CheckBox
    Friend AutoSkipCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents applyRulesButton As System.Windows.Forms.Button
    Friend CheckInLabel As System.Windows.Forms.Label
    Friend CheckInNoteLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Lists check-in entries by time, status, name, note, dose and action, and the mark taken,
    ''' simulate reply and skip buttons act on the row selected in it.
    ''' </summary>
    Friend WithEvents checkInGrid As System.Windows.Forms.DataGridView
    Friend CheckInTimeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend CheckInStatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend CheckInNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend CheckInNoteColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend CheckInDoseColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend CheckInActionColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend CheckInPanel As System.Windows.Forms.Panel
    Friend WithEvents markTakenButton As System.Windows.Forms.Button
    Friend WithEvents simulateReplyButton As System.Windows.Forms.Button
    Friend WithEvents skipDoseButton As System.Windows.Forms.Button
    Friend WithEvents rebuildPlanButton As System.Windows.Forms.Button
    Friend SelectionHintLabel As System.Windows.Forms.Label
    Friend InboxGroup As System.Windows.Forms.GroupBox
    Friend InboxList As System.Windows.Forms.ListBox
    Friend InboxCountLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows outbound messages with time, recipient, text, status and sent columns. The filter
    ''' textbox above it narrows the visible rows by text.
    ''' </summary>
    Friend WithEvents outboxGrid As System.Windows.Forms.DataGridView
    Friend OutboxTimeColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend OutboxRecipientColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend OutboxMessageColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend OutboxStatusColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend OutboxSentColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend OutboxFilterLabel As System.Windows.Forms.Label
    Friend OutboxFilterBox As System.Windows.Forms.TextBox
    Friend WithEvents clearOutboxButton As System.Windows.Forms.Button
    Friend WithEvents exportOutboxButton As System.Windows.Forms.Button
    Friend ManagePlanGroup As System.Windows.Forms.GroupBox
    Friend PlanNameLabel As System.Windows.Forms.Label
    Friend PlanStartLabel As System.Windows.Forms.Label
    Friend PlanEndLabel As System.Windows.Forms.Label
    Friend PlanStatusLabel As System.Windows.Forms.Label
    Friend WithEvents managePlanButton As System.Windows.Forms.Button
    Friend PersistenceGroup As System.Windows.Forms.GroupBox
    Friend SavePathLabel As System.Windows.Forms.Label
    Friend WithEvents saveNowButton As System.Windows.Forms.Button
    Friend WithEvents reloadButton As System.Windows.Forms.Button
    Friend WithEvents wipeDataButton As System.Windows.Forms.Button
    Friend WithEvents autoSaveBox As System.Windows.Forms.CheckBox
    Friend QuietHoursGroup As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Declared WithEvents along with both hour pickers, so changing the checkbox or either bound
    ''' can react at once instead of waiting for an apply button.
    ''' </summary>
    Friend WithEvents quietHoursBox As System.Windows.Forms.CheckBox
    Friend QuietStartLabel As System.Windows.Forms.Label
    Friend WithEvents quietStartPick As System.Windows.Forms.NumericUpDown
    Friend QuietEndLabel As System.Windows.Forms.Label
    Friend WithEvents quietEndPick As System.Windows.Forms.NumericUpDown
    Friend QuietNoteLabel As System.Windows.Forms.Label
    Friend QuietStatusLabel As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' Status strings shared by schedule and check-in logic. Keeping them as constants makes sure
    ''' that comparisons and stored values use the same spelling.
    ''' </summary>
    Private Const PendingStatus As String = "Pending"
    Private Const TakenStatus As String = "Taken"
    Private Const EscalatingStatus As String = "Escalating"
    Private Const SkippedStatus As String = "Skipped"
    Private Const UnresolvedStatus As String = "Unresolved"
    ''' <summary>
    ''' The interval is given in milliseconds, so 500 means two polls per second, for example for a
    ''' Windows Forms Timer whose Interval is also measured in milliseconds.
    ''' </summary>
    Private Const PollIntervalMs As Integer = 500
    ''' <summary>
    ''' An upper bound on outbox entries. With a value of 400, the 401st message is the first to
    ''' exceed the limit.
    ''' </summary>
    Private Const MaxOutboxSize As Integer = 400

End Class
End Namespace
