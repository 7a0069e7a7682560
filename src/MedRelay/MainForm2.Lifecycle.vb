' Loads saved relay state when the form opens, or seeds a sample family if there is none, and
' saves state when the window closes. A polling timer resets the day's check-ins when the date
' changes. It also hands pending check-ins past their due time plus grace to HandleMissedCheckIn,
' which starts the chain at the first relative. Escalating check-ins go to EscalateCheckIn once
' the escalation interval has passed since their last notice. Handlers set _isDirty2 to request a
' redraw, and the next tick redraws the grids and autosaves. Both intervals are read as seconds
' instead of minutes when Settings.UseSmoothing is set.
Imports System.Globalization
Imports System.IO

Namespace MedRelay
Partial Public Class MainForm2
    Inherits System.Windows.Forms.Form

    Friend WithEvents ClockTimer As System.Windows.Forms.Timer
    Friend WithEvents OpenStateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RelativesGrid As System.Windows.Forms.DataGridView
    Friend WithEvents PatientsGrid As System.Windows.Forms.DataGridView
    Friend WithEvents DueTodayGrid As System.Windows.Forms.DataGridView
    Friend WithEvents QuietHoursCheckBox As System.Windows.Forms.CheckBox

    Dim _recipient As New LabelPair
    Dim Journal As New List(Of String)
    ''' <summary>
    ''' Date the current check-in list belongs to; it is compared with today on load and on every
    ''' tick to decide when to call StartNewDay.
    ''' </summary>
    Dim PlanDate As Date = Date.Today
    Dim _doses As New List(Of Record)
    Dim _contacts As New List(Of TaggedItem)
    Dim _checkIns As New List(Of Ticket)
    Dim _outbox As New List(Of AuditEntry)
    Dim Settings As New ExportOptions
    Dim _nextDoseId As Integer = 1
    Dim _nextContactId As Integer = 1
    Dim _nextCheckInId As Integer = 1
    Dim _isDirty As Boolean = False
    ''' <summary>
    ''' Set by any handler that changed state; the next tick refreshes the views, clears it and
    ''' autosaves, so changes are batched per tick.
    ''' </summary>
    Dim _isDirty2 As Boolean = False
    Dim _stateFilePath As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OnFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _stateFilePath = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "MedRelay", "relay-state.xml")
        SavePathLabel.Text = "State file: " & _stateFilePath
        PlanStatusLabel.Text = "Renews: " & DateTime.Today.AddMonths(1).ToString("MMMM d, yyyy", CultureInfo.InvariantCulture)
        HelpToolTip.SetToolTip(DemoPaceCheck, "For demos: every 'minute' in the rules is treated as one second.")
        HelpToolTip.SetToolTip(SimulateReplyButton, "Pretends the currently texted relative replied TAKEN by SMS.")
        HelpToolTip.SetToolTip(GraceInput, "How long after the due time before the first relative is texted.")
        ' PlanDate starts as today, so the check below only fires if restoring the saved state
        ' changed it.
        If File.Exists(_stateFilePath) Then
            LoadState()
            AppendLog("State restored from disk.")
        Else
            LoadSampleFamily()
            AppendLog("Welcome to MedRelay. A sample family was loaded - replace it with your own on the Care Plan and Family tabs.")
        End If
        If PlanDate <> Date.Today Then StartNewDay()
        RebuildPlan()
        ShowSettingsOnForm()
        UpdateRulesSummary()
        RefreshAll()
        ' Forces the first tick to refresh the views and run the autosave check.
        _isDirty2 = True
        ClockTimer.Interval = PollIntervalMs
        ClockTimer.Start()
    End Sub
    Private Sub OnWindowClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ClockTimer.Stop()
        ' Stopping the timer first keeps any later tick from changing state after it has been
        ' saved.
        SaveState()
    End Sub
    ''' <summary>
    ''' Every check-in is dropped, including any still escalating, so an unanswered chain does not
    ''' carry over past midnight.
    ''' </summary>
    Private Sub StartNewDay()
        PlanDate = Date.Today
        _checkIns.Clear()
        RebuildPlan()

        AppendLog("New day started - today's check-in plan was rebuilt from the fixed schedule.")
    End Sub
    Private Sub OnClockTick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClockTimer.Tick
        Dim currentTime As DateTime = DateTime.Now
        StatusMessageLabel.Text = "Local time: " & currentTime.ToString("HH:mm:ss", CultureInfo.InvariantCulture)

        If Date.Today <> PlanDate Then StartNewDay()
        ' The loop itself adds and removes nothing, and each status branch below has its own start
        ' time for its interval.
        For Each checkIn As Ticket In _checkIns
            If checkIn.Status = PendingStatus Then
                ' DueAt holds the check-in's due time, so a pending check-in counts as missed
                ' once the grace period has passed since then.
                If currentTime >= checkIn.DueAt.Add(GetGracePeriod()) Then HandleMissedCheckIn(checkIn, currentTime)
            ElseIf checkIn.Status = EscalatingStatus Then
                ' LastNotifiedAt is reset with each notice, so the escalation interval is measured
                ' from the last notice, not from the dose time.
                If currentTime >= checkIn.LastNotifiedAt.Add(GetEscalationInterval()) Then EscalateCheckIn(checkIn, currentTime)
            End If
        Next


        If _isDirty2 Then
            RefreshSlots()
            RefreshOutbox()
            UpdateSelectedLabel()
            _isDirty2 = False
            SaveIfAutoEnabled()
        End If
        ' These labels update on every tick, unlike the batched refresh above.
        UpdateNextDoseLabel(currentTime)
        UpdateChainLabel()


    End Sub
    Private Function GetGracePeriod() As TimeSpan

        ' For example, a FirstLimit of 15 gives a 15-second grace period with smoothing on and a
        ' 15-minute one otherwise.
        If Settings.UseSmoothing Then
            Return TimeSpan.FromSeconds(Settings.FirstLimit)
        Else
            Return TimeSpan.FromMinutes(Settings.FirstLimit)
        End If

    End Function
    Private Function GetEscalationInterval() As TimeSpan
        If Settings.UseSmoothing Then
            Return TimeSpan.FromSeconds(Settings.SecondLimit)
        Else
            Return TimeSpan.FromMinutes(Settings.SecondLimit)
        End If
    End Function
    ''' <summary>
    ''' Equal start and end hours disable quiet hours; a start after the end wraps past midnight, so
    ''' 22 to 7 covers hour 23 and hour 6 but not hour 7.
    ''' </summary>
    Private Function IsQuietHour(ByVal hour As Integer) As Boolean
        If Not Settings.QuietHoursEnabled Then Return False
        Dim startHour As Integer = Settings.QuietStartHour
        Dim endHour As Integer = Settings.QuietEndHour
        If startHour = endHour Then Return False
        If startHour < endHour Then Return hour >= startHour AndAlso hour < endHour
        Return hour >= startHour OrElse hour < endHour
    End Function
    Private Sub HandleMissedCheckIn(ByVal checkIn As Ticket, ByVal atTime As DateTime)


        ' IsClosed keeps the warning from repeating on every tick, because the status stays
        ' pending and OnClockTick keeps calling this method.
        If _contacts.Count = 0 Then
            ' Nobody on the chain to notify - nothing to do but flag it.
            If Not checkIn.IsClosed Then
                checkIn.IsClosed = True
                AppendLog("Missed check-in for " & checkIn.Owner & " but no relatives are on the chain. Add relatives on the Family tab.")
                _isDirty2 = True
            End If
            Return
        End If
        checkIn.Status = EscalatingStatus
        ' The first notice uses the same values, 0 and 1, that are passed to
        ' BuildEscalationMessage below.
        checkIn.Priority = 0
        checkIn.Level = 1
        ' Setting LastNotifiedAt to the time the chain started starts the escalation interval
        ' in OnClockTick.
        checkIn.LastNotifiedAt = atTime
        ' The chain always starts with the first relative in list order.
        Dim firstContact As TaggedItem = _contacts(0)
        QueueNotice(firstContact, "Escalation", BuildEscalationMessage(checkIn, 0, 1))
        AppendLog("Missed check-in: " & checkIn.Owner & " (due " & FormatHourMinute(checkIn.DueAt) & "). Chain started with " & firstContact.Title & ".")
        _isDirty2 = True
    End Sub
End Class

End Namespace
