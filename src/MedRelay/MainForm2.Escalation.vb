' Runs the escalation chain for today's dose check-ins and saves the app's state to an XML file.
' EscalateCheckIn moves an unconfirmed check-in through the ordered _contacts list, one contact
' per call. Every outgoing text goes through QueueNotice into the rolling _outbox. The mark-taken
' button and the simulated SMS reply both end in ConfirmCheckIn, which can broadcast a
' confirmation. The skip and rebuild handlers change statuses directly, and AppendLog keeps
' Journal and InboxList in step. Each change sets _isDirty2, and SaveState writes the settings,
' schedule, family, check-ins, outbox tail and journal tail to _stateFilePath.
Option Strict On
Option Explicit On

Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml.Linq

Namespace MedRelay
Partial Public Class MainForm2
    Inherits Form

#Region "Escalation engine"

    Private Sub EscalateCheckIn(ByVal checkIn As Ticket, ByVal notifyAt As DateTime)
        ' When the dose comes in, contact #1 is asked first. If the dose is still
        ' not confirmed after this contact's wait window, move down the list and
        ' ask the next person. A full pass with no reply starts the chain over.
        ' Logistics only, never medical advice.

        If (_contacts.Count = 0) Then
            ' With nobody to contact, the dose goes back to pending and not closed, and Priority
            ' and Level are left as they were, so a later call carries on from the same position.
            checkIn.Status = PendingStatus
            checkIn.IsClosed = False
            AppendLog("Escalation paused for " & checkIn.Owner & ": the relative list is empty.")
            _isDirty2 = True
            Return
        End If

        ' Priority holds the index of the contact last asked, and Level holds the pass number.
        ' With 3 contacts, Priority 2 and Level 1, nextIndex becomes 3, wraps to 0 and Level
        ' becomes 2.
        Dim nextIndex As Integer = checkIn.Priority + 1
        If (nextIndex >= _contacts.Count) Then
            nextIndex = 0
            checkIn.Level = checkIn.Level + 1
        End If

        ' This is checked after the wrap, so the chain gives up as soon as a pass beyond
        ' ThirdLimit would begin. Priority and LastNotifiedAt keep their values for the frozen dose.
        If (checkIn.Level > Settings.ThirdLimit) Then
            ' the escalation gave up: warn all the relatives and freeze this dose
            checkIn.Status = UnresolvedStatus
            ' Every relative gets the same unresolved text, whatever their place in the chain.
            For Each relative As TaggedItem In _contacts
                QueueNotice(relative, "Unresolved notice", BuildUnresolvedMessage(checkIn))
            Next
            AppendLog("UNRESOLVED: " & checkIn.Owner & " - no reply after " & CStr(Settings.ThirdLimit) & " full passes. Everyone was notified.")
        Else
            ' Priority and LastNotifiedAt are updated only when someone is actually asked, so the
            ' saved timestamp always belongs to the contact at Priority.
            checkIn.Priority = nextIndex
            checkIn.LastNotifiedAt = notifyAt
            Dim contact As TaggedItem = _contacts(nextIndex)
            QueueNotice(contact, "Escalation", BuildEscalationMessage(checkIn, nextIndex, checkIn.Level))
            AppendLog("Escalated " & checkIn.Owner & " to " & contact.Title & " (pass " & CStr(checkIn.Level) & ", contact " & CStr(nextIndex + 1) & "/" & CStr(_contacts.Count) & ").")
        End If

        ' Both branches set the dirty flag, but this method never saves; persistence is left to
        ' SaveIfAutoEnabled or SaveState.
        _isDirty2 = True
    End Sub

    Private Sub QueueNotice(ByVal contact As TaggedItem, ByVal kind As String, ByVal body As String)
        ' Everything an app would push out as a text or in-app notification ends up
        ' here, so what-if mode shows exactly what would have gone out.

        Dim entry As New AuditEntry()
        ' Timestamp is the time the entry was queued, not the notifyAt the escalation was
        ' scheduled for. Author takes the contact's Title and Source its Category, which SaveState
        ' writes out as "to" and "phone".
        entry.Timestamp = DateTime.Now
        entry.Author = contact.Title
        entry.Source = contact.Category
        entry.Reference = kind
        entry.Comment = body
        _outbox.Add(entry)

        ' keep the rolling outbox manageable
        If (_outbox.Count > MaxOutboxSize) Then
            ' Only one entry is dropped per call, which is enough to keep the outbox at
            ' MaxOutboxSize as long as it never exceeds that limit beforehand.
            _outbox.RemoveAt(0)
        End If

        _isDirty2 = True
    End Sub

    ''' <summary>
    ''' A name that is empty or only whitespace falls back to the generic phrase, so messages never
    ''' begin with a blank name.
    ''' </summary>
    Private Function GetRecipientName() As String
        If (String.IsNullOrWhiteSpace(_recipient.FirstLabel)) Then
            Return "your care recipient"
        Else
            Return _recipient.FirstLabel
        End If
    End Function

    ''' <summary>
    ''' Both numbers are shown one-based: contactIndex 0 of 3 contacts on pass 2 reads "contact 1 of
    ''' 3 (pass 2)". The invariant culture keeps the digits the same on every machine.
    ''' </summary>
    Private Function BuildEscalationMessage(ByVal checkIn As Ticket, ByVal contactIndex As Integer, ByVal pass As Integer) As String
        Return String.Format(CultureInfo.InvariantCulture, _
         "MedRelay check-in: {0} - {1} ({2}) was due at {3}. No confirmation yet. Reply TAKEN once someone verifies the dose. You are contact {4} of {5} (pass {6}). Logistics only - no medical advice.", _
         GetRecipientName(), checkIn.Owner, checkIn.Assignee, FormatHourMinute(checkIn.DueAt), contactIndex + 1, _contacts.Count, pass)
    End Function

    ''' <summary>
    ''' The confirmation time is read from checkIn.Updated, so this must run after ConfirmCheckIn
    ''' has stamped Updated. Otherwise the message would show the previous value.
    ''' </summary>
    Private Function BuildConfirmationMessage(ByVal checkIn As Ticket, ByVal confirmedBy As String) As String
        Return String.Format(CultureInfo.InvariantCulture, _
         "MedRelay: {0} - {1} ({2}, due {3}) was confirmed TAKEN at {4} by {5}. No action needed.", _
         GetRecipientName(), checkIn.Owner, checkIn.Assignee, FormatHourMinute(checkIn.DueAt), checkIn.Updated.ToString("HH:mm", CultureInfo.InvariantCulture), confirmedBy)
    End Function

    Private Function BuildUnresolvedMessage(ByVal checkIn As Ticket) As String
        Return String.Format(CultureInfo.InvariantCulture, _
         "MedRelay: {0} - {1} (due {2}) still has no check-in after {3} full chain passes. Please coordinate directly. This is a logistics alert, not medical advice.", _
         GetRecipientName(), checkIn.Owner, FormatHourMinute(checkIn.DueAt), Settings.ThirdLimit)
    End Function

    Private Sub ConfirmCheckIn(ByVal checkIn As Ticket, ByVal confirmedBy As String)
        ' A confirmation from anyone (the buttons, a simulated SMS reply, or an
        ' actual reply to a real notice) marks the whole shared dose as taken for
        ' everyone. That way nobody gets a redundant escalation text.

        If (checkIn.Status = TakenStatus) Then
            ' Only an already-taken dose is refused here. A skipped or unresolved dose passed in
            ' directly is still switched to taken.
            MessageBox.Show(Me, "That dose is already confirmed.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Notes doubles as the "confirmedBy" field and Updated as "confirmedAt" in the saved file.
        checkIn.Status = TakenStatus
        checkIn.Notes = confirmedBy
        checkIn.Updated = DateTime.Now
        AppendLog("CONFIRMED: " & checkIn.Owner & " (due " & FormatHourMinute(checkIn.DueAt) & ") marked taken by " & confirmedBy & ".")

        If (Settings.IsEnabled) Then
            ' Quiet hours are judged by the current clock hour. When they are active, the
            ' confirmation is logged as held but no notices are queued, and none are queued later
            ' by this method.
            If (IsQuietHour(DateTime.Now.Hour)) Then
                AppendLog("Confirmation texts held: quiet hours are active. Escalations are never silenced.")
            Else
                For Each relative As TaggedItem In _contacts
                    QueueNotice(relative, "Confirmation", BuildConfirmationMessage(checkIn, confirmedBy))
                Next
            End If
        End If

        _isDirty2 = True
        SaveIfAutoEnabled()
    End Sub

    ''' <summary>
    ''' SelectedSlot returns Nothing when no dose row is selected. The source label is fixed text,
    ''' so in-app confirmations cannot be told apart by person.
    ''' </summary>
    Private Sub ConfirmClicked(ByVal sender As Object, ByVal e As EventArgs) Handles MarkTakenButton.Click
        Dim checkIn As Ticket = SelectedSlot()
        If (checkIn Is Nothing) Then
            MessageBox.Show(Me, "Select a dose row first.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        ConfirmCheckIn(checkIn, "In-app check-in")
    End Sub

    Private Sub SimulateSmsReply(ByVal sender As Object, ByVal e As EventArgs) Handles SimulateReplyButton.Click
        Dim checkIn As Ticket = SelectedSlot()
        If (checkIn Is Nothing) Then
            MessageBox.Show(Me, "Select a dose row first.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Unlike ConfirmCheckIn, this path also refuses skipped doses, so a simulated reply can
        ' never revive a skipped row.
        If (checkIn.Status = TakenStatus OrElse checkIn.Status = SkippedStatus) Then
            MessageBox.Show(Me, "That dose is already settled.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        If (_contacts.Count = 0) Then
            MessageBox.Show(Me, "Add relatives on the Family tab first.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' If an escalation is already sitting with contact #3, a real reply "TAKEN"
        ' from that person is what resolves it. Simulate exactly that.
        Dim contactIndex As Integer
        If (checkIn.Status = EscalatingStatus) Then
            ' Priority can point past the end if relatives were removed after the escalation
            ' began. With Priority 3 and two contacts left, the reply is credited to index 1.
            contactIndex = Math.Min(checkIn.Priority, _contacts.Count - 1)
        Else
            contactIndex = 0
        End If

        Dim contact As TaggedItem = _contacts(contactIndex)
        AppendLog("Simulated SMS reply 'TAKEN' received from " & contact.Title & ".")
        ConfirmCheckIn(checkIn, contact.Title & " (SMS reply)")
    End Sub

    ''' <summary>
    ''' Skipping queues no notices to the family; it only records the status, a fixed note and the
    ''' time.
    ''' </summary>
    Private Sub SkipClicked(ByVal sender As Object, ByVal e As EventArgs) Handles SkipDoseButton.Click
        Dim checkIn As Ticket = SelectedSlot()
        If (checkIn Is Nothing) Then
            MessageBox.Show(Me, "Select a dose row first.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        ' Any status other than taken can be skipped, including unresolved and escalating doses.
        If (checkIn.Status = TakenStatus) Then
            MessageBox.Show(Me, "That dose is already confirmed and cannot be skipped.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        checkIn.Status = SkippedStatus
        checkIn.Notes = "Skipped by family"
        checkIn.Updated = DateTime.Now
        AppendLog("SKIPPED: " & checkIn.Owner & " (due " & FormatHourMinute(checkIn.DueAt) & ") was marked skipped by the family.")
        _isDirty2 = True
        SaveIfAutoEnabled()
    End Sub

    Private Sub RebuildClicked(ByVal sender As Object, ByVal e As EventArgs) Handles RebuildPlanButton.Click
        Dim answer As DialogResult = MessageBox.Show(Me, "Rebuilding resets today's statuses and confirmations. Continue?", "MedRelay", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If (answer <> DialogResult.Yes) Then
            Return
        End If

        ' Because the list is emptied first, RebuildPlan finds no existing rows and creates every
        ' row fresh. _nextCheckInId is not reset, so the new rows get new ids.
        _checkIns.Clear()
        RebuildPlan()
        AppendLog("Today's plan was rebuilt from the fixed schedule; statuses were reset.")
        RefreshSlots()
        SaveIfAutoEnabled()
    End Sub

    Private Sub OnCheckInRowSelected(ByVal sender As Object, ByVal e As EventArgs) Handles CheckInGrid.SelectionChanged
        UpdateSelectedLabel()
    End Sub

    Private Sub RebuildPlan()
        ' Fill in today's expected doses from the fixed schedule.

        For Each dose As Record In _doses
            ' Hour and Score are used as the hour and minute of PlanDate. A value outside 0–23 or
            ' 0–59 makes the DateTime constructor throw ArgumentOutOfRangeException, and nothing
            ' here catches it.
            Dim due As New DateTime(PlanDate.Year, PlanDate.Month, PlanDate.Day, dose.Hour, dose.Score, 0)
            ' Rows are matched to schedule entries by RecordRef. If two rows share one RecordId,
            ' only the first is refreshed.
            Dim existing As Ticket = _checkIns.FirstOrDefault(Function(c) c.RecordRef = dose.RecordId)
            If (existing Is Nothing) Then
                _checkIns.Add(New Ticket() With { _
                    .TicketNumber = _nextCheckInId, _
                    .RecordRef = dose.RecordId, _
                    .Owner = dose.Name, _
                    .Assignee = dose.Description, _
                    .DueAt = due, _
                    .Status = PendingStatus})
                _nextCheckInId += 1
            Else
                ' refresh the display fields from the (possibly edited) schedule
                existing.Owner = dose.Name
                existing.Assignee = dose.Description
                ' Settled rows keep their original due time, so today's history shows when they
                ' were expected, even after a schedule edit.
                If (existing.Status = PendingStatus OrElse existing.Status = EscalatingStatus) Then
                    existing.DueAt = due
                End If
            End If
        Next

        ' drop the open rows of medications that were deleted from the schedule; settled rows
        ' stay as today's history
        _checkIns.RemoveAll(AddressOf IsOpenSlotOfRemovedDose)
        _isDirty2 = True
    End Sub

    ''' <summary>
    ''' Entries are stamped with the local clock to the second using invariant formatting.
    ''' </summary>
    Private Sub AppendLog(ByVal text As String)
        Dim stamp As String = DateTime.Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
        Dim line As String = "[" & stamp & "] " & text
        Journal.Add(line)
        InboxList.Items.Add(line)

        ' The trim removes the same position from Journal and from InboxList. This relies on the
        ' two lists holding the same lines in the same order. Past 500 lines, the oldest line goes
        ' from both.
        While Journal.Count > 500
            Journal.RemoveAt(0)
            InboxList.Items.RemoveAt(0)
        End While

        If (InboxList.Items.Count > 0) Then
            ' Setting TopIndex to the last item scrolls the list so the newest line is visible.
            InboxList.TopIndex = InboxList.Items.Count - 1
        End If
    End Sub

#End Region

#Region "State persistence"

    Private Sub SaveIfAutoEnabled()
        If (Settings.AutoSave) Then
            SaveState()
        End If
    End Sub

    ''' <summary>
    ''' The whole state is rebuilt and written on every save. Nothing is appended to an earlier
    ''' file.
    ''' </summary>
    Private Sub SaveState()
        Try
            ' Several saved names differ from the properties they hold: grace, step and passes are
            ' FirstLimit, SecondLimit and ThirdLimit. On a check-in, level is Priority (the
            ' contact index), pass is Level, paused is IsClosed and original is DueAt. Dates use
            ' the round-trip "o" format. The outbox and journal keep only their last 200 items:
            ' with 350 journal lines, Skip(150) keeps the newest 200.
            Dim state As New XElement("medRelayState", _
                New XAttribute("version", "1"), _
                New XElement("planDate", PlanDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)), _
                New XElement("recipient", _
                    New XElement("fullName", _recipient.FirstLabel), _
                    New XElement("notes", _recipient.SecondLabel)), _
                New XElement("settings", _
                    New XAttribute("grace", Settings.FirstLimit), _
                    New XAttribute("step", Settings.SecondLimit), _
                    New XAttribute("passes", Settings.ThirdLimit), _
                    New XAttribute("demoPace", Settings.UseSmoothing), _
                    New XAttribute("broadcast", Settings.IsEnabled), _
                    New XAttribute("quietOn", Settings.QuietHoursEnabled), _
                    New XAttribute("quietStart", Settings.QuietStartHour), _
                    New XAttribute("quietEnd", Settings.QuietEndHour), _
                    New XAttribute("autoSave", Settings.AutoSave)), _
                New XElement("schedule", _doses.Select(Function(dose) New XElement("dose", _
                    New XAttribute("id", dose.RecordId), _
                    New XAttribute("name", dose.Name), _
                    New XAttribute("strength", dose.Description), _
                    New XAttribute("nurse", dose.Nurse), _
                    New XAttribute("doctor", dose.Doctor), _
                    New XAttribute("hour", CStr(dose.Hour)), _
                    New XAttribute("minute", CStr(dose.Score)), _
                    New XAttribute("notes", dose.Notes)))), _
                New XElement("family", _contacts.Select(Function(contact) New XElement("relative", _
                    New XAttribute("id", contact.ItemCode), _
                    New XAttribute("name", contact.Title), _
                    New XAttribute("phone", contact.Category), _
                    New XAttribute("timeout", CStr(contact.Timeout)), _
                    New XAttribute("relationship", contact.Tag)))), _
                New XElement("checkIns", _checkIns.Select(Function(checkIn) New XElement("checkIn", _
                    New XAttribute("id", checkIn.TicketNumber), _
                    New XAttribute("medId", checkIn.RecordRef), _
                    New XAttribute("drug", checkIn.Owner), _
                    New XAttribute("strength", checkIn.Assignee), _
                    New XAttribute("original", checkIn.DueAt.ToString("o")), _
                    New XAttribute("status", checkIn.Status), _
                    New XAttribute("level", CStr(checkIn.Priority)), _
                    New XAttribute("pass", CStr(checkIn.Level)), _
                    New XAttribute("lastNotifyAt", checkIn.LastNotifiedAt.ToString("o")), _
                    New XAttribute("paused", checkIn.IsClosed), _
                    New XAttribute("confirmedBy", checkIn.Notes), _
                    New XAttribute("confirmedAt", checkIn.Updated.ToString("o"))))), _
                New XElement("outbox", _outbox.Skip(Math.Max(0, _outbox.Count - 200)).Select(Function(message) New XElement("message", _
                    New XAttribute("time", message.Timestamp.ToString("o")), _
                    New XAttribute("to", message.Author), _
                    New XAttribute("phone", message.Source), _
                    New XAttribute("kind", message.Reference), _
                    New XAttribute("body", message.Comment)))), _
                New XElement("journal", Journal.Skip(Math.Max(0, Journal.Count - 200)).Select(Function(entry) New XElement("entry", entry))))
            ' GetDirectoryName gives an empty or null folder for a bare file name, and then no
            ' folder is created.
            Dim folder As String = Path.GetDirectoryName(_stateFilePath)
            If (Not String.IsNullOrEmpty(folder)) Then
                Directory.CreateDirectory(folder)
            End If
            state.Save(_stateFilePath)
        Catch ex As Exception
            ' Any failure is logged to the journal instead of being raised, including XAttribute
            ' throwing on a Nothing value or an I/O error on write. A failed save therefore stays
            ' silent apart from that log line.
            AppendLog("Could not save state: " & ex.Message)
        End Try
    End Sub

#End Region

End Class
End Namespace
