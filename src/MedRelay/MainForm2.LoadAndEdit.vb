' Loads, seeds and edits the form's care plan. LoadState rebuilds the doses, contacts, check-ins,
' outbox and journal from an XML file, using small readers that turn a missing element or
' attribute into empty text and an unparsable value into a default, then clamps numbers into fixed
' ranges. LoadSampleFamily builds a demo plan from scratch instead. The edit handlers change the
' in-memory lists, redraw through RebuildPlan and the Refresh methods, log with AppendLog and end
' with SaveIfAutoEnabled. The id counters _nextDoseId, _nextContactId and _nextCheckInId are
' shared by loading and editing: each new row takes the current value, then the counter is
' incremented.
Imports System.Xml.Linq
Imports System.Globalization
Imports System.Windows.Forms

Namespace MedRelay
Partial Public Class MainForm2
    Inherits Form

    ' --- State persistence (XML file) ---
    Private Sub LoadState()
        ' An exception anywhere below is caught and only logged. A failure after the file is read
        ' leaves the sections already rebuilt in place and the later ones as they were.
        Try
            Dim root As XElement = XElement.Load(_stateFilePath)
            ' .Date drops the time of day. A missing or unreadable planDate becomes today.
            PlanDate = ParseDateOrDefault(ReadElementText(root, "planDate"), Date.Today).Date

            ' If the recipient element is absent, ReadElementText returns "" and both labels are
            ' blanked. _recipient is changed in place, not replaced, so it must already exist when
            ' LoadState runs.
            Dim recipientElement As XElement = root.Element("recipient")
            _recipient.FirstLabel = ReadElementText(recipientElement, "fullName")
            _recipient.SecondLabel = ReadElementText(recipientElement, "notes")

            Dim settingsElement As XElement = root.Element("settings")
            ' Each setting follows the same pattern: a missing attribute gives "", which fails
            ' parsing and yields the default; a parsed value is then clamped. For example,
            ' grace="500" becomes 240, grace="abc" becomes 10 and step="0" becomes 1.
            Settings.FirstLimit = ClampInt(ParseIntOrDefault(ReadAttributeText(settingsElement, "grace"), 10), 0, 240)
            Settings.SecondLimit = ClampInt(ParseIntOrDefault(ReadAttributeText(settingsElement, "step"), 15), 1, 480)
            Settings.ThirdLimit = ClampInt(ParseIntOrDefault(ReadAttributeText(settingsElement, "passes"), 3), 1, 10)
            ' Boolean.TryParse accepts only "True" or "False" in any case. Text such as "1" or
            ' "yes" falls back to the default.
            Settings.UseSmoothing = ParseBoolOrDefault(ReadAttributeText(settingsElement, "demoPace"), False)
            Settings.IsEnabled = ParseBoolOrDefault(ReadAttributeText(settingsElement, "broadcast"), True)
            Settings.QuietHoursEnabled = ParseBoolOrDefault(ReadAttributeText(settingsElement, "quietOn"), False)
            Settings.QuietStartHour = ClampInt(ParseIntOrDefault(ReadAttributeText(settingsElement, "quietStart"), 22), 0, 23)
            Settings.QuietEndHour = ClampInt(ParseIntOrDefault(ReadAttributeText(settingsElement, "quietEnd"), 7), 0, 23)
            Settings.AutoSave = ParseBoolOrDefault(ReadAttributeText(settingsElement, "autoSave"), True)

            ' Each list is cleared before it is refilled, so loading twice never duplicates rows.
            ' A missing section leaves its list empty.
            _doses.Clear()
            Dim scheduleElement As XElement = root.Element("schedule")
            If scheduleElement IsNot Nothing Then
                For Each doseElement As XElement In scheduleElement.Elements("dose")
                    ' A missing id becomes 0. A missing hour becomes 8 and is clamped to 0–23. The
                    ' minute attribute goes into Score, clamped to 0–59. Absent text attributes
                    ' become "".
                    _doses.Add(New Record With {
                        .RecordId = ParseIntOrDefault(ReadAttributeText(doseElement, "id"), 0),
                        .Hour = ClampInt(ParseIntOrDefault(ReadAttributeText(doseElement, "hour"), 8), 0, 23),
                        .Score = ClampInt(ParseIntOrDefault(ReadAttributeText(doseElement, "minute"), 0), 0, 59),
                        .Name = ReadAttributeText(doseElement, "name"),
                        .Description = ReadAttributeText(doseElement, "strength"),
                        .Nurse = ReadAttributeText(doseElement, "nurse"),
                        .Doctor = ReadAttributeText(doseElement, "doctor"),
                        .Notes = ReadAttributeText(doseElement, "notes")
                    })
                Next
            End If

            _contacts.Clear()
            Dim familyElement As XElement = root.Element("family")
            If familyElement IsNot Nothing Then
                For Each contactElement As XElement In familyElement.Elements("relative")
                    _contacts.Add(New TaggedItem With {
                        .ItemCode = ParseIntOrDefault(ReadAttributeText(contactElement, "id"), 0),
                        .Title = ReadAttributeText(contactElement, "name"),
                        .Category = ReadAttributeText(contactElement, "phone"),
                        .Timeout = ParseIntOrDefault(ReadAttributeText(contactElement, "timeout"), 0),
                        .Tag = ReadAttributeText(contactElement, "relationship")
                    })
                Next
            End If

            _checkIns.Clear()
            Dim checkInsElement As XElement = root.Element("checkIns")
            ' This check depends on PlanDate, which is set earlier in this method. Check-ins are
            ' restored only when the saved plan date is today, so those from an earlier day are
            ' dropped and the list stays empty.
            If (checkInsElement IsNot Nothing) AndAlso (PlanDate = Date.Today) Then
                For Each slotElement As XElement In checkInsElement.Elements("checkIn")
                    Dim slotStatus As String = ReadAttributeText(slotElement, "status")
                    ' A missing or unknown status is replaced by PendingStatus, so later code only
                    ' ever sees the five known statuses.
                    If (slotStatus <> TakenStatus) AndAlso (slotStatus <> EscalatingStatus) AndAlso
                   (slotStatus <> SkippedStatus) AndAlso (slotStatus <> UnresolvedStatus) Then slotStatus = PendingStatus
                    ' Defaults differ by field. DueAt and LastNotifiedAt fall back to the current
                    ' time, Level falls back to 1, and Updated falls back to Date.MinValue when
                    ' confirmedAt is absent.
                    _checkIns.Add(New Ticket With {
                        .TicketNumber = ParseIntOrDefault(ReadAttributeText(slotElement, "id"), 0),
                        .RecordRef = ParseIntOrDefault(ReadAttributeText(slotElement, "medId"), 0),
                        .DueAt = ParseDateOrDefault(ReadAttributeText(slotElement, "original"), Date.Now),
                        .Status = slotStatus,
                        .Priority = ParseIntOrDefault(ReadAttributeText(slotElement, "level"), 0),
                        .Level = ParseIntOrDefault(ReadAttributeText(slotElement, "pass"), 1),
                        .LastNotifiedAt = ParseDateOrDefault(ReadAttributeText(slotElement, "lastNotifyAt"), Date.Now),
                        .IsClosed = ParseBoolOrDefault(ReadAttributeText(slotElement, "paused"), False),
                        .Updated = ParseDateOrDefault(ReadAttributeText(slotElement, "confirmedAt"), Date.MinValue),
                        .Owner = ReadAttributeText(slotElement, "drug"),
                        .Assignee = ReadAttributeText(slotElement, "strength"),
                        .Notes = ReadAttributeText(slotElement, "confirmedBy")
                    })
                Next
            End If

            ' Outbox messages missing a time attribute are stamped with the moment of loading.
            _outbox.Clear()
            Dim outboxElement As XElement = root.Element("outbox")
            If outboxElement IsNot Nothing Then
                For Each textElement As XElement In outboxElement.Elements("message")
                    _outbox.Add(New AuditEntry With {
                        .Timestamp = ParseDateOrDefault(ReadAttributeText(textElement, "time"), Date.Now),
                        .Reference = ReadAttributeText(textElement, "kind"),
                        .Author = ReadAttributeText(textElement, "to"),
                        .Source = ReadAttributeText(textElement, "phone"),
                        .Comment = ReadAttributeText(textElement, "body")
                    })
                Next
            End If

            ' Journal and InboxList are cleared together so the list box keeps showing exactly the
            ' journal lines. Each line is the inner text of an entry element.
            Journal.Clear()
            InboxList.Items.Clear()
            Dim journalElement As XElement = root.Element("journal")
            If journalElement IsNot Nothing Then
                For Each lineElement As XElement In journalElement.Elements("entry")
                    Journal.Add(lineElement.Value)
                Next
                If Journal.Count > 0 Then InboxList.Items.AddRange(Journal.ToArray())
            End If

            ' Each next id is one past the highest loaded id, so new rows cannot collide with
            ' loaded ones. For example, dose ids 1, 4 and 2 give 5, and an empty list gives 1. Ids
            ' of 0 from missing attributes still count, and duplicate ids in the file are kept as
            ' they are.
            _nextDoseId = If(_doses.Count = 0, 1, _doses.Max(Function(dose As Record) dose.RecordId) + 1)
            _nextContactId = If(_contacts.Count = 0, 1, _contacts.Max(Function(contact As TaggedItem) contact.ItemCode) + 1)
            _nextCheckInId = If(_checkIns.Count = 0, 1, _checkIns.Max(Function(checkIn As Ticket) checkIn.TicketNumber) + 1)
        Catch ex As Exception
            ' Only the message text is shown. The form carries on with whatever state is now in
            ' memory.
            AppendLog("Could not read state file: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returning "" for a null parent or a missing child lets LoadState read optional sections
    ''' without null checks. The "" then fails every TryParse, so the caller's default applies.
    ''' </summary>
    Private Function ReadElementText(parent As XElement, elementName As String) As String
        If parent Is Nothing Then Return ""
        Dim child As XElement = parent.Element(elementName)
        If child Is Nothing Then Return ""
        Return child.Value
    End Function

    ''' <summary>
    ''' Returns the raw attribute text untrimmed, or "" when the element or the attribute is
    ''' missing.
    ''' </summary>
    Private Function ReadAttributeText(element As XElement, attributeName As String) As String
        If element Is Nothing Then Return ""
        Dim attr As XAttribute = element.Attribute(attributeName)
        If attr Is Nothing Then Return ""
        Return attr.Value
    End Function

    Private Function ParseIntOrDefault(text As String, defaultValue As Integer) As Integer
        Dim parsed As Integer
        ' The invariant culture with NumberStyles.Integer allows surrounding whitespace and a
        ' leading sign only. So "1,000", "12.5" and values beyond the Integer range all return the
        ' default.
        If Integer.TryParse(text, NumberStyles.Integer, CultureInfo.InvariantCulture, parsed) Then Return parsed
        Return defaultValue
    End Function

    Private Function ParseBoolOrDefault(text As String, defaultValue As Boolean) As Boolean
        Dim parsed As Boolean
        If Boolean.TryParse(text, parsed) Then Return parsed
        Return defaultValue
    End Function

    Private Function ParseDateOrDefault(text As String, defaultValue As Date) As Date
        Dim parsed As Date
        ' RoundtripKind keeps the kind written in the text. For example, an ISO timestamp ending
        ' in "Z" comes back as UTC rather than being shifted to local time.
        If Date.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind, parsed) Then Return parsed
        Return defaultValue
    End Function

    Private Function ClampInt(value As Integer, minValue As Integer, maxValue As Integer) As Integer
        ' For example, ClampInt(-5, 0, 23) gives 0 and ClampInt(30, 0, 23) gives 23. If minValue
        ' exceeds maxValue, maxValue is returned.
        Return Math.Min(Math.Max(value, minValue), maxValue)
    End Function

    ' --- Default sample family ---
    Private Sub LoadSampleFamily()
        ' Unlike LoadState, this replaces _recipient with a new object rather than editing the
        ' existing one.
        PlanDate = Date.Today
        _recipient = New LabelPair With {
            .FirstLabel = "Eleanor Whitfield",
            .SecondLabel = "Lives alone across town. Prefers calls after 9:00. Spare keys with neighbor Priya."
        }
        ' The counters are reset to 1 after clearing, so the sample doses and contacts are
        ' numbered from 1.
        _doses.Clear()
        _contacts.Clear()
        _checkIns.Clear()
        _nextDoseId = 1
        _nextContactId = 1
        _nextCheckInId = 1

        AddSampleDose("Lisinopril", "1 tablet - 10 mg", 8, 0)
        AddSampleDose("Metformin", "1 tablet - 500 mg, with breakfast", 8, 15)
        AddSampleDose("Metformin", "1 tablet - 500 mg, with dinner", 18, 30)
        AddSampleDose("Atorvastatin", "1 tablet - 20 mg", 21, 0)
        ' demo row: already overdue so the chain is visible within seconds under demo pace
        Dim nowD As Date = Date.Now.AddMinutes(-12)
        ' Shortly after midnight, subtracting 12 minutes lands on yesterday. For example, at 00:05
        ' it gives 23:53, so the current time (0:05) is used instead to keep the demo dose on
        ' today's schedule.
        If nowD.Date <> Date.Today Then nowD = Date.Now
        AddSampleDose("Demo multivitamin", "Sample row - due 12 minutes ago so the chain can be watched live", nowD.Hour, nowD.Minute)

        AddSampleContact("Maya Whitfield", "+1 555 010 2233", "Daughter")
        AddSampleContact("Daniel Whitfield", "+1 555 010 8874", "Son")
        AddSampleContact("Priya Shah", "+1 555 010 5510", "Neighbor")

        ' Settings is replaced by a new object. Every rule other than UseSmoothing therefore takes
        ' the ExportOptions initial value, not a value from the file.
        Settings = New ExportOptions With {.UseSmoothing = True}

        ' The plan is rebuilt from the new doses before anything is saved, so the saved plan
        ' matches the sample schedule.
        RebuildPlan()
        AppendLog("Sample family loaded. Demo pace is ON so minutes act like seconds - watch the Check-Ins tab.")
        SaveIfAutoEnabled()
    End Sub

    ''' <summary>
    ''' Uses the current counter as the id and then increments it; AddSampleContact follows the same
    ''' rule.
    ''' </summary>
    Private Sub AddSampleDose(medName As String, detail As String, hourValue As Integer, minuteValue As Integer)
        _doses.Add(New Record With {.RecordId = _nextDoseId, .Name = medName, .Description = detail, .Hour = hourValue, .Score = minuteValue})
        _nextDoseId += 1
    End Sub

    Private Sub AddSampleContact(contactName As String, phone As String, relationship As String)
        _contacts.Add(New TaggedItem With {.ItemCode = _nextContactId, .Title = contactName, .Category = phone, .Tag = relationship})
        _nextContactId += 1
    End Sub

    ' --- Refresh visible fields from current state ---
    Private Sub ShowSettingsOnForm()
        ' The recipient's name and notes are shown in DoseNameBox and DoseTimeBox. SaveRecipient
        ' reads the same two boxes back.
        DoseNameBox.Text = _recipient.FirstLabel
        DoseTimeBox.Text = _recipient.SecondLabel
        RecipientLabel.Text = If(String.IsNullOrWhiteSpace(_recipient.FirstLabel), "No recipient on file yet.", "On file: " & _recipient.FirstLabel & " (one recipient per family plan)")

        GraceInput.Value = Settings.FirstLimit
        SnoozePicker.Value = Settings.SecondLimit
        MaxMissedPicker.Value = Settings.ThirdLimit
        DemoPaceCheck.Checked = Settings.UseSmoothing
        AutoSkipCheckBox.Checked = Settings.IsEnabled
        ' Changing these controls fires their handlers: OnQuietHoursChanged, OnQuietStartChanged,
        ' OnQuietEndChanged and OnAutoSaveChanged. Those handlers write the same values back to
        ' Settings and may log or save while the form is being filled.
        QuietHoursCheckBox.Checked = Settings.QuietHoursEnabled
        QuietStartPick.Value = Settings.QuietStartHour
        QuietEndPick.Value = Settings.QuietEndHour
        ' The hour pickers can be edited only while quiet hours are switched on;
        ' OnQuietHoursChanged keeps this in sync afterwards.
        QuietStartPick.Enabled = QuietHoursCheckBox.Checked
        QuietEndPick.Enabled = QuietHoursCheckBox.Checked
        AutoSaveBox.Checked = Settings.AutoSave
    End Sub

    Private Sub UpdateRulesSummary()
        Dim unitText As String = If(Settings.UseSmoothing, "seconds", "minutes")
        ' With grace 10, step 15, 3 passes, demo pace off and broadcasts on, this reads "…missed
        ' 10 minutes after…every 15 minutes…up to 3 full pass(es)…Confirmation broadcasts: ON."
        CheckInLabel.Text = String.Format(CultureInfo.InvariantCulture,
            "A dose counts as missed {0} {1} after its due time. The chain then texts one relative every {2} {1}, cycling through the list up to {3} full pass(es) before flagging the dose UNRESOLVED. Confirmation broadcasts: {4}.",
            Settings.FirstLimit, unitText, Settings.SecondLimit, Settings.ThirdLimit, If(Settings.IsEnabled, "ON", "OFF"))
    End Sub

    ' --- Rules ---
    Private Sub SaveRules(sender As Object, e As EventArgs) Handles ApplyRulesButton.Click
        ' Only these five rules are copied here. Quiet hours and auto-save are written straight to
        ' Settings by their own change handlers.
        Settings.FirstLimit = CInt(GraceInput.Value)
        Settings.SecondLimit = CInt(SnoozePicker.Value)
        Settings.ThirdLimit = CInt(MaxMissedPicker.Value)
        Settings.UseSmoothing = DemoPaceCheck.Checked
        Settings.IsEnabled = AutoSkipCheckBox.Checked
        UpdateRulesSummary()
        AppendLog("Escalation rules updated.")
        _isDirty2 = True
        SaveIfAutoEnabled()
    End Sub

    ' --- Recipient profile ---
    Private Sub SaveRecipient(sender As Object, e As EventArgs) Handles SaveRecipientButton.Click
        ' An empty name is rejected with a warning. The notes may be left blank.
        Dim recipientName = DoseNameBox.Text.Trim()
        If recipientName = "" Then
            MessageBox.Show(Me, "Enter the care recipient's name.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        _recipient.FirstLabel = recipientName
        _recipient.SecondLabel = DoseTimeBox.Text.Trim()
        RecipientLabel.Text = "On file: " & _recipient.FirstLabel & " (one recipient per family plan)"
        AppendLog("Care recipient profile saved: " & _recipient.FirstLabel & ".")
        _isDirty2 = True
        SaveIfAutoEnabled()
    End Sub

    Private Sub OnAutoSaveChanged(sender As Object, e As EventArgs) Handles AutoSaveBox.CheckedChanged
        Settings.AutoSave = AutoSaveBox.Checked
        ' SaveState is called directly here, so turning auto-save on writes current state at once.
        ' Turning it off saves nothing.
        If AutoSaveBox.Checked Then SaveState()
        AppendLog("Auto-save " & If(AutoSaveBox.Checked, "enabled.", "disabled."))
    End Sub

    Private Sub OnQuietHoursChanged(sender As Object, e As EventArgs) Handles QuietHoursCheckBox.CheckedChanged
        Settings.QuietHoursEnabled = QuietHoursCheckBox.Checked
        QuietStartPick.Enabled = QuietHoursCheckBox.Checked
        QuietEndPick.Enabled = QuietHoursCheckBox.Checked
        AppendLog("Quiet hours " & If(QuietHoursCheckBox.Checked, "enabled (confirmations only).", "disabled."))
        SaveIfAutoEnabled()
    End Sub

    Private Sub OnQuietStartChanged(sender As Object, e As EventArgs) Handles QuietStartPick.ValueChanged
        ' Each change to a picker is written to Settings immediately and saved when auto-save is
        ' on.
        Settings.QuietStartHour = CInt(QuietStartPick.Value)
        SaveIfAutoEnabled()
    End Sub

    Private Sub OnQuietEndChanged(sender As Object, e As EventArgs) Handles QuietEndPick.ValueChanged
        Settings.QuietEndHour = CInt(QuietEndPick.Value)
        SaveIfAutoEnabled()
    End Sub

    ' --- Schedule tab ---
    Private Sub AddDose(sender As Object, e As EventArgs) Handles AddDoseButton.Click
        Dim medName = MedicationNameBox.Text.Trim()
        If medName = "" Then
            MessageBox.Show(Me, "Enter the medication name.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim detail = MedicationDetailBox.Text.Trim()
        ' A blank detail is stored as "(no detail)". UpdateSelectedDose applies the same rule.
        If detail = "" Then
            detail = "(no detail)"
        End If
        Dim newDose As New Record With {.RecordId = _nextDoseId, .Name = medName, .Description = detail, .Hour = CInt(DoseHourInput.Value), .Score = CInt(DoseMinuteInput.Value)}
        _nextDoseId += 1
        _doses.Add(newDose)
        ' RebuildPlan runs before RefreshDoses so the refreshed grid reflects the changed
        ' schedule. The new row is then found by the id held in the RelativesGrid row Tag.
        RebuildPlan()
        RefreshDoses()
        SelectRowById(RelativesGrid, newDose.RecordId)
        AppendLog("Schedule: added " & newDose.Name & " at " & FormatClock(newDose.Hour, newDose.Score) & ".")
        MedicationNameBox.Clear()
        MedicationDetailBox.Clear()
        SaveIfAutoEnabled()
    End Sub

    Private Sub UpdateSelectedDose(sender As Object, e As EventArgs) Handles UpdateDoseButton.Click
        Dim doseId = SelectedDoseId()
        ' An id of 0 is treated as "no row selected".
        If doseId = 0 Then
            MessageBox.Show(Me, "Select a schedule row first.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim dose = FindDose(doseId)
        ' If the selected id no longer matches a dose, the handler returns silently and nothing
        ' changes.
        If dose Is Nothing Then Return
        Dim medName = MedicationNameBox.Text.Trim()
        If medName = "" Then
            MessageBox.Show(Me, "Enter the medication name.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        dose.Name = medName
        dose.Description = If(MedicationDetailBox.Text.Trim() = "", "(no detail)", MedicationDetailBox.Text.Trim())
        dose.Hour = CInt(DoseHourInput.Value)
        dose.Score = CInt(DoseMinuteInput.Value)
        RebuildPlan()
        RefreshDoses()
        SelectRowById(RelativesGrid, dose.RecordId)
        AppendLog("Schedule: updated " & dose.Name & " to " & FormatClock(dose.Hour, dose.Score) & ".")
        SaveIfAutoEnabled()
    End Sub

    Private Sub RemoveSelectedDose(sender As Object, e As EventArgs) Handles RemoveDoseButton.Click
        Dim doseId = SelectedDoseId()
        If doseId = 0 Then
            MessageBox.Show(Me, "Select a schedule row first.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim dose = FindDose(doseId)
        If dose Is Nothing Then Return
        ' The dose is removed first, then the plan is rebuilt and the grid redrawn without it. No
        ' row is reselected afterwards.
        _doses.Remove(dose)
        RebuildPlan()
        RefreshDoses()
        AppendLog("Schedule: removed " & dose.Name & " (" & FormatClock(dose.Hour, dose.Score) & "). Settled check-ins were kept as history.")
        SaveIfAutoEnabled()
    End Sub

    Private Sub OnDoseRowSelected(sender As Object, e As EventArgs) Handles RelativesGrid.SelectionChanged
        ' While _isDirty is True, selection changes leave the edit boxes untouched.
        If _isDirty Then Return
        If RelativesGrid.CurrentRow Is Nothing Then Return
        ' The row Tag holds the dose id, which is converted with CInt before the lookup.
        Dim dose = FindDose(CInt(RelativesGrid.CurrentRow.Tag))
        If dose Is Nothing Then Return
        MedicationNameBox.Text = dose.Name
        MedicationDetailBox.Text = dose.Description
        DoseHourInput.Value = dose.Hour
        DoseMinuteInput.Value = dose.Score
    End Sub

    ' --- Family Escalation Chain tab ---
    Private Sub AddContact(sender As Object, e As EventArgs) Handles AddRelativeButton.Click
        Dim relativeName = RelativeNameBox.Text.Trim()
        Dim phone = RelativePhoneBox.Text.Trim()
        If relativeName = "" Then
            MessageBox.Show(Me, "Enter the relative's name.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' The name is checked before the phone, so a blank name is reported first.
        If Not IsValidPhone(phone) Then
            MessageBox.Show(Me, "Enter a valid mobile phone (7-15 digits; +, spaces, dashes and parentheses allowed).", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' If no relationship is chosen, "Other" is stored. UpdateSelectedContact applies the same
        ' rule.
        Dim relationship = If(RelationshipBox.SelectedItem Is Nothing, "Other", CStr(RelationshipBox.SelectedItem))
        Dim newContact = New TaggedItem With {.ItemCode = _nextContactId, .Title = relativeName, .Category = phone, .Tag = relationship}
        _nextContactId += 1
        _contacts.Add(newContact)
        RefreshContacts()
        SelectRowById(PatientsGrid, newContact.ItemCode)
        ' The position is the list count after adding, which is the new contact's 1-based place at
        ' the end of the chain.
        AppendLog("Chain: added " & newContact.Title & " (" & relationship & ") at position " & CStr(_contacts.Count) & ".")
        RelativeNameBox.Clear()
        RelativePhoneBox.Clear()
        _isDirty2 = True
        SaveIfAutoEnabled()
    End Sub

    Private Sub UpdateSelectedContact(sender As Object, e As EventArgs) Handles UpdateRelativeButton.Click
        Dim contactId = SelectedContactId()
        If contactId = 0 Then
            MessageBox.Show(Me, "Select a relative row first.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim contact = FindContact(contactId)
        If contact Is Nothing Then Return
        Dim relativeName = RelativeNameBox.Text.Trim()
        Dim phone = RelativePhoneBox.Text.Trim()
        ' An update needs both a name and a valid phone. Either failure shows the same single
        ' message.
        If relativeName = "" OrElse Not IsValidPhone(phone) Then
            MessageBox.Show(Me, "Enter a name and a valid mobile phone.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        contact.Title = relativeName
        contact.Category = phone
        contact.Tag = If(RelationshipBox.SelectedItem Is Nothing, "Other", CStr(RelationshipBox.SelectedItem))
        RefreshContacts()
        SelectRowById(PatientsGrid, contact.ItemCode)
        AppendLog("Chain: updated " & contact.Title & ".")
        _isDirty2 = True
        SaveIfAutoEnabled()
    End Sub

    Private Sub RemoveSelectedContact(sender As Object, e As EventArgs) Handles RemoveRelativeButton.Click
        Dim contactId = SelectedContactId()
        If contactId = 0 Then
            MessageBox.Show(Me, "Select a relative row first.", "MedRelay", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        Dim contact = FindContact(contactId)
        If contact Is Nothing Then Return
        ' The contact is removed from the list immediately, and RefreshContacts redraws the grid
        ' without it.
        _contacts.Remove(contact)
        RefreshContacts()
        AppendLog("Chain: removed " & contact.Title & ". Active escalations adapt to the new list.")
        _isDirty2 = True
        SaveIfAutoEnabled()
    End Sub

    Private Sub MoveContactUp(sender As Object, e As EventArgs) Handles MoveUpButton.Click
        Dim contactId = SelectedContactId()
        If contactId = 0 Then Return
        ' The order of _contacts is the chain order, so moving a contact swaps it with its
        ' neighbour. An index of 0 (already first) or -1 (not found) stops the move.
        Dim index = _contacts.FindIndex(Function(c As TaggedItem) c.ItemCode = contactId)
        If index <= 0 Then Return
        Dim swapped = _contacts(index - 1)
        _contacts(index - 1) = _contacts(index)
        _contacts(index) = swapped
        RefreshContacts()
        SelectRowById(PatientsGrid, contactId)
        _isDirty2 = True
        SaveIfAutoEnabled()
    End Sub

    Private Sub MoveContactDown(sender As Object, e As EventArgs) Handles MoveDownButton.Click
        Dim contactId = SelectedContactId()
        If contactId = 0 Then Return
        Dim index = _contacts.FindIndex(Function(c As TaggedItem) c.ItemCode = contactId)
        ' A contact that is already last (index Count - 1), or that is not found (-1), cannot move
        ' down.
        If index < 0 OrElse index >= _contacts.Count - 1 Then Return
        Dim swapped = _contacts(index + 1)
        _contacts(index + 1) = _contacts(index)
        _contacts(index) = swapped
        RefreshContacts()
        SelectRowById(PatientsGrid, contactId)
        _isDirty2 = True
        SaveIfAutoEnabled()
    End Sub

    Private Sub OnContactRowSelected(sender As Object, e As EventArgs) Handles PatientsGrid.SelectionChanged
        If _isDirty Then Return
        If PatientsGrid.CurrentRow Is Nothing Then Return
        Dim contact = FindContact(CInt(PatientsGrid.CurrentRow.Tag))
        If contact Is Nothing Then Return
        RelativeNameBox.Text = contact.Title
        RelativePhoneBox.Text = contact.Category
        ' IndexOf returns -1 when the saved tag is not one of the listed items, which clears the
        ' selection. Saving that row afterwards stores "Other".
        RelationshipBox.SelectedIndex = RelationshipBox.Items.IndexOf(contact.Tag)
    End Sub

    ''' <summary>
    ''' Only digits and the characters + - ( ) space and dot are allowed, and the digit count must
    ''' be 7 to 15. For example, "(020) 123-4567" has 10 digits and passes, "12345" has 5 and fails,
    ''' and any letter fails at once.
    ''' </summary>
    Private Function IsValidPhone(phone As String) As Boolean
        Dim digitCount = 0
        For Each ch As Char In phone
            If Char.IsDigit(ch) Then
                digitCount += 1
            ElseIf "+-() .".IndexOf(ch) < 0 Then
                Return False
            End If
        Next
        Return digitCount >= 7 AndAlso digitCount <= 15
    End Function

    ' --- Refresh all lists and labels ---
    Private Sub RefreshAll()
        ' Refreshes every list first and then the summary labels. The next-dose label is computed
        ' against the current time.
        RefreshDoses()
        RefreshContacts()
        RefreshSlots()
        RefreshOutbox()
        UpdateSelectedLabel()
        UpdateChainLabel()
        UpdateNextDoseLabel(Date.Now)
    End Sub

End Class
End Namespace
