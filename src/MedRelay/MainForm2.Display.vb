' Fills the form's four grids from the in-memory lists (_doses, _contacts, _checkIns, _outbox),
' writes the status labels, and handles the menu and button commands for exporting, saving,
' reloading, loading the sample and erasing. Each row's Tag holds an id, or a list index for the
' outbox, so the Selected* helpers and SelectRowById can map a grid row back to its record. The
' four Refresh methods raise _isDirty while they clear and refill a grid, so handlers such as
' OutboxSelectionChanged skip the selection events that the rebuild fires. Commands that replace
' state change the data first, then call ShowSettingsOnForm, UpdateRulesSummary and RefreshAll in
' that order.
Imports System.IO

Namespace MedRelay
Partial Public Class MainForm2
    Inherits Form

    ''' <summary>
    ''' Sorts doses by Hour, then Score, and shows Score as the minute part of the clock. A dose
    ''' with Hour 8 and Score 5 shows as "08:05" and sorts after one at 08:00. The RecordId in the
    ''' Tag is what SelectedDoseId reads back.
    ''' </summary>
    Private Sub RefreshDoses()
        ' Raised before Rows.Clear, because clearing and adding rows fire selection events that
        ' would otherwise act on a grid that is only partly rebuilt.
        _isDirty = True
        RelativesGrid.Rows.Clear()
        For Each dose As Record In _doses.OrderBy(Function(d) d.Hour).ThenBy(Function(d) d.Score)
            Dim rowIndex As Integer = RelativesGrid.Rows.Add(dose.Name, dose.Description, FormatClock(dose.Hour, dose.Score))
            RelativesGrid.Rows(rowIndex).Tag = dose.RecordId
        Next

        _isDirty = False
    End Sub


    ''' <summary>
    ''' Keeps the list order instead of sorting, because that order is the chain. The first column
    ''' is the 1-based position that DescribeStatus also reports, as in "(2/3)".
    ''' </summary>
    Private Sub RefreshContacts()
        _isDirty = True
        PatientsGrid.Rows.Clear()

        For index As Integer = 0 To _contacts.Count - 1
            Dim contact As TaggedItem = _contacts(index)
            Dim rowIndex As Integer = PatientsGrid.Rows.Add(index + 1, contact.Title, contact.Tag, contact.Category)
            PatientsGrid.Rows(rowIndex).Tag = contact.ItemCode
        Next

        _isDirty = False
    End Sub


    ''' <summary>
    ''' Lists check-ins by DueAt. When Notes is empty the column shows "-". In VB, a Nothing string
    ''' also compares equal to "", so a null Notes shows "-" too.
    ''' </summary>
    Private Sub RefreshSlots()
        _isDirty = True
        CheckInGrid.Rows.Clear()

        For Each slot As Ticket In _checkIns.OrderBy(Function(s) s.DueAt)
            Dim rowIndex As Integer = CheckInGrid.Rows.Add(FormatHourMinute(slot.DueAt), slot.Owner, slot.Assignee, slot.Status, DescribeStatus(slot), If(slot.Notes = "", "-", slot.Notes))
            Dim row As DataGridViewRow = CheckInGrid.Rows(rowIndex)
            row.Tag = slot.TicketNumber

            ' Only the escalating and unresolved states also tint the row background. Every other
            ' status, including pending, changes only the text colour.
            Select Case slot.Status
                Case TakenStatus
                    row.DefaultCellStyle.ForeColor = Color.FromArgb(24, 110, 44)
                Case EscalatingStatus
                    row.DefaultCellStyle.ForeColor = Color.FromArgb(196, 92, 12)
                    row.DefaultCellStyle.BackColor = Color.FromArgb(255, 244, 229)
                Case UnresolvedStatus
                    row.DefaultCellStyle.ForeColor = Color.FromArgb(168, 32, 32)
                    row.DefaultCellStyle.BackColor = Color.FromArgb(253, 235, 235)
                Case SkippedStatus
                    row.DefaultCellStyle.ForeColor = Color.FromArgb(90, 100, 120)
                Case Else
                    row.DefaultCellStyle.ForeColor = Color.FromArgb(60, 60, 60)
            End Select
        Next

        _isDirty = False
    End Sub


    ''' <summary>
    ''' Walks the list backwards, so the last item in _outbox is shown first. The Tag holds the list
    ''' index, not an id. With three messages, the top row has Tag 2.
    ''' </summary>
    Private Sub RefreshOutbox()
        _isDirty = True
        DueTodayGrid.Rows.Clear()

        For index As Integer = _outbox.Count - 1 To 0 Step -1
            Dim message As AuditEntry = _outbox(index)
            Dim rowIndex As Integer = DueTodayGrid.Rows.Add(message.Timestamp.ToString("HH:mm:ss", Globalization.CultureInfo.InvariantCulture), message.Author, message.Source, message.Reference, message.Comment)
            DueTodayGrid.Rows(rowIndex).Tag = index
        Next

        _isDirty = False
    End Sub


    ''' <summary>
    ''' For an escalating slot, Priority is clamped to the last contact. With Priority 5 and three
    ''' contacts, index becomes 2 and the text ends in "(3/3)". The early return for an empty chain
    ''' stops _contacts(-1) from being indexed.
    ''' </summary>
    Private Function DescribeStatus(slot As Ticket) As String
        Select Case slot.Status
            Case EscalatingStatus
                If _contacts.Count = 0 Then Return "Chain empty"
                Dim index As Integer = Math.Min(slot.Priority, _contacts.Count - 1)
                Return String.Format(Globalization.CultureInfo.InvariantCulture, "Pass {0} -> {1} ({2}/{3})", slot.Level, _contacts(index).Title, index + 1, _contacts.Count)
            Case UnresolvedStatus
                Return "No response after " & Settings.ThirdLimit & " passes"
            Case TakenStatus
                Return "Confirmed " & slot.Updated.ToString("HH:mm", Globalization.CultureInfo.InvariantCulture)
            Case SkippedStatus
                Return "-"
            Case Else
                ' A pending slot is reported as overdue as soon as the wall clock passes DueAt,
                ' even if escalation has not started yet.
                If Date.Now > slot.DueAt Then Return "Overdue - waiting"
                Return "Waiting for due time"
        End Select
    End Function


    ''' <summary>
    ''' Reads the selection through SelectedSlot, so a row whose ticket is no longer in _checkIns
    ''' shows the hint instead of stale data.
    ''' </summary>
    Private Sub UpdateSelectedLabel()
        Dim slot As Ticket = SelectedSlot()
        If slot Is Nothing Then
            SelectionHintLabel.Text = "Select a row to act on it."
        Else
            SelectionHintLabel.Text = "Selected: " & FormatHourMinute(slot.DueAt) & " " & slot.Owner & " - " & slot.Status
        End If
    End Sub


    ''' <summary>
    ''' Looks only at pending slots. Escalating or settled ones are ignored, so the label says "all
    ''' doses settled" even when escalations are still running. The now parameter lets the caller
    ''' use one clock reading for the whole update.
    ''' </summary>
    Private Sub UpdateNextDoseLabel(now As Date)
        Dim nextSlot As Ticket = _checkIns.Where(Function(s) s.Status = PendingStatus).OrderBy(Function(s) s.DueAt).FirstOrDefault

        If nextSlot Is Nothing Then
            StatusCountLabel.Text = "Today: all doses settled."
        ElseIf now < nextSlot.DueAt Then
            StatusCountLabel.Text = "Next: " & FormatHourMinute(nextSlot.DueAt) & " " & nextSlot.Owner & " (in " & FormatCountdown(nextSlot.DueAt - now) & ")"
        Else
            StatusCountLabel.Text = "Overdue: " & FormatHourMinute(nextSlot.DueAt) & " " & nextSlot.Owner & " - chain waiting"
        End If
    End Sub


    ''' <summary>
    ''' Counts escalating and unresolved slots separately. The label reads idle only when both
    ''' counts are zero.
    ''' </summary>
    Private Sub UpdateChainLabel()
        Dim activeCount As Integer = _checkIns.Where(Function(s) s.Status = EscalatingStatus).Count()
        Dim unresolvedCount As Integer = _checkIns.Where(Function(s) s.Status = UnresolvedStatus).Count()

        If activeCount = 0 AndAlso unresolvedCount = 0 Then
            StatusStateLabel.Text = "Chain: idle"
        Else
            StatusStateLabel.Text = "Chain: " & CStr(activeCount) & " active | " & CStr(unresolvedCount) & " unresolved"
        End If
    End Sub


    ''' <summary>
    ''' Pads each part to two digits, so (7, 5) gives "07:05". Values of 100 or more are not cut
    ''' short.
    ''' </summary>
    Private Function FormatClock(hour As Integer, minute As Integer) As String
        Return hour.ToString("00", Globalization.CultureInfo.InvariantCulture) & ":" & minute.ToString("00", Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Function FormatHourMinute(value As Date) As String
        Return value.ToString("HH:mm", Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Whole hours come from TotalHours, plus the minutes component. 1h 59m 30s gives "1h 59m", and
    ''' 2 minutes 40 seconds gives "2m". Under a minute the seconds round up, so 45.2s shows "46s".
    ''' Zero or negative time shows "now".
    ''' </summary>
    Private Function FormatCountdown(remaining As TimeSpan) As String
        If remaining.TotalSeconds <= 0 Then Return "now"
        If remaining.TotalHours >= 1 Then Return CInt(Math.Floor(remaining.TotalHours)) & "h " & remaining.Minutes.ToString("00", Globalization.CultureInfo.InvariantCulture) & "m"
        If remaining.TotalMinutes >= 1 Then Return CInt(Math.Floor(remaining.TotalMinutes)) & "m"
        Return CInt(Math.Ceiling(remaining.TotalSeconds)) & "s"
    End Function


    Private Function FindDose(doseId As Integer) As Record
        Return _doses.FirstOrDefault(Function(d) d.RecordId = doseId)
    End Function

    Private Function FindContact(contactId As Integer) As TaggedItem
        Return _contacts.FirstOrDefault(Function(c) c.ItemCode = contactId)
    End Function

    ''' <summary>
    ''' Returns 0 when there is no current row or no Tag. EraseAll restarts the id counters at 1, so
    ''' 0 does not match any id issued after that.
    ''' </summary>
    Private Function SelectedDoseId() As Integer
        If RelativesGrid.CurrentRow Is Nothing OrElse RelativesGrid.CurrentRow.Tag Is Nothing Then Return 0
        Return CInt(RelativesGrid.CurrentRow.Tag)
    End Function

    Private Function SelectedContactId() As Integer
        If PatientsGrid.CurrentRow Is Nothing OrElse PatientsGrid.CurrentRow.Tag Is Nothing Then Return 0
        Return CInt(PatientsGrid.CurrentRow.Tag)
    End Function

    ''' <summary>
    ''' Can return Nothing even when a row is selected, if that ticket was removed from _checkIns
    ''' after the grid was built.
    ''' </summary>
    Private Function SelectedSlot() As Ticket
        If CheckInGrid.CurrentRow Is Nothing OrElse CheckInGrid.CurrentRow.Tag Is Nothing Then Return Nothing
        Dim slotId As Integer = CInt(CheckInGrid.CurrentRow.Tag)
        Return _checkIns.FirstOrDefault(Function(s) s.TicketNumber = slotId)
    End Function


    ''' <summary>
    ''' Stops at the first row whose Tag matches. Setting CurrentCell moves CurrentRow, which the
    ''' Selected* helpers read. If no row matches, the selection is left as it was.
    ''' </summary>
    Private Sub SelectRowById(grid As DataGridView, id As Integer)
        For Each row As DataGridViewRow In grid.Rows
            If row.Tag IsNot Nothing AndAlso CInt(row.Tag) = id Then
                row.Selected = True
                grid.CurrentCell = row.Cells(0)
                Return
            End If
        Next
    End Sub


    ''' <summary>
    ''' Ignores events raised while RefreshOutbox is rebuilding. The range check guards against a
    ''' Tag index that no longer fits _outbox after the list shrinks.
    ''' </summary>
    Private Sub OutboxSelectionChanged(sender As Object, e As EventArgs) Handles DueTodayGrid.SelectionChanged
        If _isDirty Then Return
        If DueTodayGrid.CurrentRow Is Nothing OrElse DueTodayGrid.CurrentRow.Tag Is Nothing Then
            OutboxFilterBox.Text = ""
            Return
        End If

        Dim index As Integer = CInt(DueTodayGrid.CurrentRow.Tag)
        If index < 0 OrElse index >= _outbox.Count Then Return

        Dim message As AuditEntry = _outbox(index)
        OutboxFilterBox.Text = "To: " & message.Author & " <" & message.Source & ">" & vbCrLf & "Sent: " & message.Timestamp.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "  |  Kind: " & message.Reference & vbCrLf & vbCrLf & message.Comment
    End Sub

    ''' <summary>
    ''' The list is cleared before RefreshOutbox, so the rebuilt grid is empty. Clearing the detail
    ''' box afterwards removes any text shown for the old selection.
    ''' </summary>
    Private Sub ClearOutbox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ClearOutboxButton.Click
        _outbox.Clear()
        RefreshOutbox()
        OutboxFilterBox.Clear()
        AppendLog("Text outbox cleared.")
        SaveIfAutoEnabled()
    End Sub

    ''' <summary>
    ''' All lines are built before the dialog opens. Cancelling returns before the log entry, so
    ''' only a completed export is logged. Timestamps use invariant formatting, so the file looks
    ''' the same on any machine.
    ''' </summary>
    Private Sub ExportOutbox_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportOutboxButton.Click
        If _outbox.Count = 0 Then
            MessageBox.Show(Me, "The outbox is empty.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Dim lines As New List(Of String)
        For Each message As AuditEntry In _outbox
            lines.Add(String.Format(Globalization.CultureInfo.InvariantCulture, "[{0}] {1} <{2}> ({3}): {4}", message.Timestamp.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture), message.Author, message.Source, message.Reference, message.Comment))
        Next

        Using Sfd As New SaveFileDialog
            Sfd.Title = "Export Text Outbox"
            Sfd.Filter = "Text files (*.txt)|*.txt"
            Sfd.FileName = "medrelay-outbox-" & Date.Today.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture) & ".txt"
            If Sfd.ShowDialog(Me) <> DialogResult.OK Then Return
            File.WriteAllLines(Sfd.FileName, lines.ToArray)
        End Using

        AppendLog("Text outbox exported (" & CStr(lines.Count) & " messages).")
    End Sub


    ''' <summary>
    ''' The button and the menu item share this handler.
    ''' </summary>
    Private Sub SaveState_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveNowButton.Click, SaveStateMenuItem.Click
        SaveState()
        AppendLog("State saved to disk.")
    End Sub

    ''' <summary>
    ''' Returns early when no state file exists, so LoadState is never called without a file.
    ''' StartNewDay runs only when the loaded PlanDate is not today's date, and it runs before
    ''' RebuildPlan.
    ''' </summary>
    Private Sub ReloadState_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReloadButton.Click, OpenStateMenuItem.Click
        If Not File.Exists(_stateFilePath) Then
            MessageBox.Show(Me, "No state file exists yet.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        LoadState()

        If PlanDate <> Date.Today Then
            StartNewDay()
        End If

        RebuildPlan()
        ShowSettingsOnForm()
        UpdateRulesSummary()
        RefreshAll()
        AppendLog("State reloaded from disk.")
    End Sub

    Private Sub ExportJournal_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportJournalMenuItem.Click
        If Journal.Count = 0 Then
            MessageBox.Show(Me, "The activity journal is empty.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        Using Sfd As New SaveFileDialog
            Sfd.Title = "Export Activity Journal"
            Sfd.Filter = "Text files (*.txt)|*.txt"
            Sfd.FileName = "medrelay-journal-" & Date.Today.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture) & ".txt"
            If Sfd.ShowDialog(Me) <> DialogResult.OK Then Return
            File.WriteAllLines(Sfd.FileName, Journal.ToArray)
        End Using

        AppendLog("Activity journal exported.")
    End Sub

    Private Sub Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' Nothing changes unless the user answers Yes.
    ''' </summary>
    Private Sub LoadSample_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LoadSampleMenuItem.Click
        Dim answer As DialogResult = MessageBox.Show(Me, "Loading the sample family replaces the current recipient, schedule, relatives and today's check-ins. Continue?", "MedRelay", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If answer <> DialogResult.Yes Then Return

        LoadSampleFamily()

        ShowSettingsOnForm()
        UpdateRulesSummary()
        RefreshAll()
    End Sub


    ''' <summary>
    ''' Clears every list and resets the id counters to 1, Settings to a new ExportOptions and
    ''' PlanDate to today. RefreshAll then redraws the empty grids. SaveState runs last, so the
    ''' erased state is what gets saved.
    ''' </summary>
    Private Sub EraseAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles WipeDataButton.Click, ClearFamilyMenuItem.Click
        Dim answer As DialogResult = MessageBox.Show(Me, "This erases the recipient, schedule, relatives, check-ins, outbox and journal from this computer. Continue?", "MedRelay", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
        If answer <> DialogResult.Yes Then Return

        _recipient = New LabelPair
        _doses.Clear()
        _contacts.Clear()
        _checkIns.Clear()
        _outbox.Clear()
        Journal.Clear()
        InboxList.Items.Clear()
        Settings = New ExportOptions
        PlanDate = Date.Today
        _nextDoseId = 1
        _nextContactId = 1
        _nextCheckInId = 1

        ShowSettingsOnForm()
        UpdateRulesSummary()
        RefreshAll()

        AppendLog("All local data erased.")
        SaveState()
    End Sub

    ''' <summary>
    ''' Shows fixed text only and changes no state.
    ''' </summary>
    Private Sub ShowPlan_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ManagePlanButton.Click
        MessageBox.Show(Me, "MedRelay Family - $12/month" & vbCrLf & vbCrLf & "- Covers one care recipient" & vbCrLf & "- Unlimited relatives on the escalation chain" & vbCrLf & "- Fixed daily schedule with confirmation check-ins" & vbCrLf & "- Rule-based missed-dose escalation" & vbCrLf & vbCrLf & "Demo build: billing is not wired to a payment service.", "MedRelay Plan", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub


    Private Sub ShowAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutMenuItem.Click
        MessageBox.Show(Me, "MedRelay 1.0 - family medication check-in coordinator." & vbCrLf & vbCrLf & "Families set a fixed schedule for an elderly parent and receive confirmation check-ins when doses are marked taken. Missed check-ins trigger a rule-based chain that texts the next relative until someone responds." & vbCrLf & vbCrLf & "MedRelay is pure logistics. It gives no medical advice whatsoever.", "About MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shows fixed text only and changes no state.
    ''' </summary>
    Private Sub ShowLogistics_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NoticeMenuItem.Click
        MessageBox.Show(Me, "LOGISTICS ONLY" & vbCrLf & vbCrLf & "MedRelay does not provide medical advice, diagnosis, dosage guidance or treatment recommendations. It never tells anyone what to take. Never change medication based on this app. In an emergency, contact local emergency services immediately." & vbCrLf & vbCrLf & "SMS delivery in this build is simulated in the Text Outbox tab.", "Logistics-Only Notice", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' True only for a pending or escalating slot whose RecordRef matches no dose. When _doses is
    ''' empty, All returns True, so every open slot counts as belonging to a removed dose.
    ''' </summary>
    Private Function IsOpenSlotOfRemovedDose(slot As Ticket) As Boolean
        Return _doses.All(Function(d) d.RecordId <> slot.RecordRef) AndAlso (slot.Status = PendingStatus OrElse slot.Status = EscalatingStatus)
    End Function

End Class
End Namespace
