''' <summary>
''' MedRelay's jobs, each through MainForm2 as the program opens it, on a state file of its own.
''' Grid columns: schedule 0 name, 2 time; relatives 1 name, 3 phone; check-ins 1 dose, 3 status,
''' 4 chain, 5 confirmed by; outbox 1 to, 3 kind.
''' </summary>
Public Class MedRelayTests

    ''' <summary>
    ''' Reads the recipient's full name from a saved or loaded state element.
    ''' </summary>
    Private Shared Function FullName(state As XElement) As String
        Return state.Element("recipient").Element("fullName").Value
    End Function

    ''' <summary>
    ''' The activity list's lines as shown on screen, used as the journal in several tests.
    ''' </summary>
    Private Shared Function Journal(app As MedRelayDriver) As String()
        Return app.Find(Of ListBox)("activityList").Items.Cast(Of String)().ToArray()
    End Function

    ''' <summary>
    ''' Compares states section by section, so nothing outside these sections matters. The journal
    ''' is compared only on its first expected lines, because later actions such as reloads keep
    ''' appending to it.
    ''' </summary>
    Private Shared Sub AssertSameState(expected As XElement, actual As XElement)
        For Each section In {"planDate", "recipient", "settings", "schedule", "family", "checkIns", "outbox"}
            Assert.Equal(expected.Element(section).ToString(), actual.Element(section).ToString())
        Next
        Dim lines = expected.Element("journal").Elements().Count()
        ' An empty expected journal would make the prefix comparison below pass on anything.
        Assert.True(lines > 0)
        Assert.Equal(expected.Element("journal").ToString(), New XElement("journal", actual.Element("journal").Elements().Take(lines)).ToString())
    End Sub

    <Fact>
    Public Sub SaveNowReloadAndRestartBringBackTheWholeState()
        Dim before As XElement
        Dim folder As String
        ' Grace 0 and demo pace make each dose overdue at once with one-second steps, and ten
        ' passes keep an escalating dose from turning Unresolved during the test.
        Using app As New MedRelayDriver(MedRelayDriver.State(3, 3, grace:=0, demoPace:=True, passes:=10))
            ' The folder is kept so the second driver below can open on the same state, as a
            ' restart would.
            app.KeepFolder = True
            folder = app.Folder
            app.Type("recipientNameBox", "Ada Lovelace")
            app.Type("recipientNotesBox", "Key under the mat")
            app.Click("saveRecipientButton")
            app.Find(Of CheckBox)("quietHoursBox").Checked = True
            ' Quiet hours two to three hours ahead (mod 24) are saved but do not cover now, so the
            ' confirmation below is still texted.
            app.Find(Of NumericUpDown)("quietStartPick").Value = (Date.Now.Hour + 2) Mod 24
            app.Find(Of NumericUpDown)("quietEndPick").Value = (Date.Now.Hour + 3) Mod 24
            ' Moving the third relative up twice gives the chain Relative 3, Relative 1, Relative
            ' 2, which is checked again after reload.
            app.SelectRow("relativeGrid", 2)
            app.Click("moveUpButton")
            app.Click("moveUpButton")
            app.SelectRow("checkInGrid", 0)
            app.Click("markTakenButton")
            app.SelectRow("checkInGrid", 1)
            app.Click("skipDoseButton")
            ' The third dose escalates down the reordered chain; (2/3) with Relative 1 shows the
            ' second relative in the new order is being asked, so Relative 3 was texted first.
            Assert.True(app.WaitFor(Function() app.Column("checkInGrid", 4)(2) = "Pass 1 -> Relative 1 (2/3)"))
            ' A long step holds the escalation where it is while the state is saved and restored.
            app.Find(Of NumericUpDown)("stepMinutePick").Value = 300
            app.Click("applyRulesButton")
            ' With auto-save off, only saveNowButton writes the file, so before captures the state
            ' exactly here.
            app.Find(Of CheckBox)("autoSaveBox").Checked = False
            app.Click("saveNowButton")
            before = app.Saved()
            ' The taken dose texted all three relatives, and the exact count of three shows the
            ' skipped and escalating doses added no confirmations.
            Assert.Equal(3, before.Element("outbox").Elements().Count(Function(m) m.Attribute("kind").Value = "Confirmation"))

            ' Reload reads the file back, and the grids must match it, statuses and chain order
            ' included.
            app.Click("reloadButton")
            Assert.Equal({"Taken", "Skipped", "Escalating"}, app.Column("checkInGrid", 3))
            Assert.Equal({"Relative 3", "Relative 1", "Relative 2"}, app.Column("relativeGrid", 1))
            app.Click("saveNowButton")
            ' Saving straight after a reload must reproduce every compared section, so load and
            ' save round-trip without loss.
            AssertSameState(before, app.Saved())
        End Using

        ' A new form on the kept folder stands for a restart; this driver leaves KeepFolder False
        ' and deletes the folder when disposed.
        Using app As New MedRelayDriver(folder:=folder)
            Assert.Equal("Ada Lovelace", app.Text("recipientNameBox"))
            ' The auto-save setting itself survives the restart.
            Assert.False(app.Find(Of CheckBox)("autoSaveBox").Checked)
            app.Click("saveNowButton")
            AssertSameState(before, app.Saved())

            ' The reloaded relatives keep their ids, so they can still be edited.
            app.SelectRow("relativeGrid", 0)
            app.Click("moveDownButton")
            ' Moving the top row down swaps Relative 1 and Relative 3.
            Assert.Equal({"Relative 1", "Relative 3", "Relative 2"}, app.Column("relativeGrid", 1))
            app.SelectRow("relativeGrid", 0)
            app.Type("relativeNameBox", "Relative One")
            app.Click("updateRelativeButton")
            app.SelectRow("relativeGrid", 2)
            app.Click("removeRelativeButton")
            ' Only two names remain and no dialog opened, so the update and remove each found the
            ' relative they were aimed at.
            Assert.Equal({"Relative One", "Relative 3"}, app.Column("relativeGrid", 1))
            Assert.Empty(app.Dialogs)
        End Using
    End Sub

    <Fact>
    Public Sub RemovingADoseKeepsItsSettledCheckInAndDropsAnOpenOne()
        ' Default grace of 240 minutes, so neither dose escalates while the test runs.
        Using app As New MedRelayDriver(MedRelayDriver.State(2, 1))
            app.SelectRow("checkInGrid", 0)
            app.Click("markTakenButton")
            app.SelectRow("scheduleGrid", 0)
            ' Both doses leave the schedule, one with a taken check-in and one still pending.
            app.Click("removeDoseButton")
            app.SelectRow("scheduleGrid", 0)
            app.Click("removeDoseButton")
            Assert.Empty(app.Column("scheduleGrid", 0))
            ' After reload only the settled check-in remains, still Taken, even though its dose is
            ' gone from the schedule.
            app.Click("reloadButton")
            Assert.Equal({"Med 1"}, app.Column("checkInGrid", 1))
            Assert.Equal({"Taken"}, app.Column("checkInGrid", 3))
        End Using
    End Sub

    <Fact>
    Public Sub SaveRecipientKeepsNameAndNotesAndRefusesABlankName()
        Using app As New MedRelayDriver(MedRelayDriver.State(0, 0))
            ' The padded name is stored trimmed, as both the summary label and the saved element
            ' show.
            app.Type("recipientNameBox", "  Grace Hopper ")
            app.Type("recipientNotesBox", "Calls after 9")
            app.Click("saveRecipientButton")
            Assert.Equal("On file: Grace Hopper (one recipient per family plan)", app.Text("recipientSummaryLabel"))
            Dim recipient = app.Saved().Element("recipient")
            Assert.Equal({"Grace Hopper", "Calls after 9"}, {recipient.Element("fullName").Value, recipient.Element("notes").Value})

            ' The blank name is refused with a dialog, and the notes typed with it are not saved
            ' either, since the whole recipient element is unchanged.
            app.Type("recipientNameBox", " ")
            app.Type("recipientNotesBox", "Changed")
            app.Click("saveRecipientButton")
            Assert.Equal({"MedRelay: Enter the care recipient's name."}, app.Dialogs)
            Assert.Equal("On file: Grace Hopper (one recipient per family plan)", app.Text("recipientSummaryLabel"))
            Assert.Equal(recipient.ToString(), app.Saved().Element("recipient").ToString())
        End Using
    End Sub

    <Fact>
    Public Sub ScheduleAddsUpdatesAndRemovesDosesAndRefusesABlankName()
        Using app As New MedRelayDriver(MedRelayDriver.State(1, 0))
            ' An empty detail shows as (no detail), and the dose due 00:00 is listed before Med 1,
            ' which is due this minute.
            app.Type("medicationNameBox", "Aspirin")
            app.Type("doseDetailBox", "")
            app.Find(Of NumericUpDown)("doseHourPick").Value = 0
            app.Find(Of NumericUpDown)("doseMinutePick").Value = 0
            app.Click("addDoseButton")
            Assert.Equal({"Aspirin", "Med 1"}, app.Column("scheduleGrid", 0))
            Assert.Equal("(no detail)", app.Column("scheduleGrid", 1)(0))
            ' Pumping lets the form's timer bring today's check-ins in line with the schedule; the
            ' new dose's row comes first and shows Pending.
            app.Pump(600)
            Assert.Equal({"00:00", "Aspirin", "Pending"}, {app.Column("checkInGrid", 0)(0), app.Column("checkInGrid", 1)(0), app.Column("checkInGrid", 3)(0)})

            app.SelectRow("scheduleGrid", 0)
            app.Find(Of NumericUpDown)("doseHourPick").Value = 23
            app.Find(Of NumericUpDown)("doseMinutePick").Value = 59
            ' At 23:59 the dose moves to the end of the schedule, and its check-in is found by
            ' name because the check-in order can change with it.
            app.Click("updateDoseButton")
            Assert.Equal({"Med 1", "Aspirin"}, app.Column("scheduleGrid", 0))
            Assert.Equal("23:59", app.Column("scheduleGrid", 2)(1))
            app.Pump(600)
            Assert.Equal("23:59", app.Column("checkInGrid", 0)(Array.IndexOf(app.Column("checkInGrid", 1), "Aspirin")))

            app.SelectRow("scheduleGrid", 1)
            app.Click("removeDoseButton")
            Assert.Equal({"Med 1"}, app.Column("scheduleGrid", 0))
            ' The blank name is refused with exactly one dialog and the schedule stays as it was.
            app.Type("medicationNameBox", " ")
            app.Click("addDoseButton")
            Assert.Equal({"MedRelay: Enter the medication name."}, app.Dialogs)
            Assert.Equal({"Med 1"}, app.Column("scheduleGrid", 0))
        End Using
    End Sub

    <Fact>
    Public Sub EscalationChainAddsUpdatesReordersAndRemovesRelatives()
        Using app As New MedRelayDriver(MedRelayDriver.State(0, 2))
            app.Type("relativeNameBox", "Zoe")
            ' Each bad phone is refused with its own dialog; the punctuated number that follows is
            ' accepted.
            app.Find(Of ComboBox)("relativeRelationPick").SelectedItem = "Grandchild"
            For Each badPhone In {"555 010", "555-CALL-NOW"}
                app.Type("relativePhoneBox", badPhone)
                app.Click("addRelativeButton")
            Next
            Assert.Equal(2, app.Dialogs.Count)
            app.Type("relativePhoneBox", "+1 (555) 010-9999")
            app.Click("addRelativeButton")
            Assert.Equal({"Relative 1", "Relative 2", "Zoe"}, app.Column("relativeGrid", 1))
            ' Ids carry on from the loaded relatives, so the new one gets 3.
            Assert.Equal({"1", "2", "3"}, app.Column("relativeGrid", 0))
            Assert.Equal("Grandchild", app.Column("relativeGrid", 2)(2))

            app.SelectRow("relativeGrid", 2)
            app.Type("relativeNameBox", "Zoe Quinn")
            app.Type("relativePhoneBox", "+1 555 010 9998")
            app.Click("updateRelativeButton")
            Assert.Equal("+1 555 010 9998", app.Column("relativeGrid", 3)(2))
            ' Two moves take the third relative to the top, and the new order is already in the
            ' saved file, first family element included.
            app.Click("moveUpButton")
            app.Click("moveUpButton")
            Assert.Equal({"Zoe Quinn", "Relative 1", "Relative 2"}, app.Column("relativeGrid", 1))
            Assert.Equal("Zoe Quinn", app.Saved().Element("family").Elements().First().Attribute("name").Value)
            ' The moved row stays selected, so moveDown and then remove act on the same relative
            ' without reselecting it.
            app.Click("moveDownButton")
            Assert.Equal({"Relative 1", "Zoe Quinn", "Relative 2"}, app.Column("relativeGrid", 1))
            app.Click("removeRelativeButton")
            Assert.Equal({"Relative 1", "Relative 2"}, app.Column("relativeGrid", 1))
            ' Still only the two phone refusals: no edit here opened a dialog.
            Assert.Equal(2, app.Dialogs.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ApplyRulesShowsAndSavesTheNewRules()
        Using app As New MedRelayDriver(MedRelayDriver.State(0, 0))
            ' With demo pace on, the summary gives the grace and step in seconds.
            app.Find(Of NumericUpDown)("graceMinutePick").Value = 5
            app.Find(Of NumericUpDown)("stepMinutePick").Value = 2
            app.Find(Of NumericUpDown)("maxCyclePick").Value = 4
            app.Find(Of CheckBox)("demoPaceBox").Checked = True
            app.Find(Of CheckBox)("confirmBroadcastBox").Checked = False
            app.Click("applyRulesButton")
            Assert.Equal("A dose counts as missed 5 seconds after its due time. The chain then texts one relative every 2 seconds, cycling through the list up to 4 full pass(es) before flagging the dose UNRESOLVED. Confirmation broadcasts: OFF.", app.Text("ruleSummaryLabel"))
            Dim rules = app.Saved().Element("settings")
            ' Booleans are saved as lowercase true and false.
            Assert.Equal({"5", "2", "4", "true", "false"}, {"grace", "step", "passes", "demoPace", "broadcast"}.Select(Function(n) rules.Attribute(n).Value))
        End Using
    End Sub

    <Fact>
    Public Sub AMissedDoseIsTextedDownTheChainThenFlaggedUnresolved()
        ' One dose, three relatives, one pass: each relative gets one escalation in chain order,
        ' then each gets an unresolved notice.
        Using app As New MedRelayDriver(MedRelayDriver.State(1, 3, grace:=0, demoPace:=True, passes:=1))
            Assert.True(app.WaitFor(Function() app.Column("checkInGrid", 3)(0) = "Unresolved"))
            Dim texts = app.Saved().Element("outbox").Elements().Select(Function(m) m.Attribute("kind").Value & " to " & m.Attribute("to").Value)
            Assert.Equal({"Escalation to Relative 1", "Escalation to Relative 2", "Escalation to Relative 3", "Unresolved notice to Relative 1", "Unresolved notice to Relative 2", "Unresolved notice to Relative 3"}, texts)
        End Using

        ' With no relatives, the journal notes it exactly once, and the dose stays Pending with an
        ' empty outbox.
        Using app As New MedRelayDriver(MedRelayDriver.State(1, 0, grace:=0, demoPace:=True))
            app.Pump(600)
            Assert.Single(Journal(app), Function(line) line.Contains("no relatives are on the chain"))
            Assert.Equal({"Pending"}, app.Column("checkInGrid", 3))
            Assert.Empty(app.Column("outboxGrid", 1))
        End Using
    End Sub

    <Fact>
    Public Sub MarkTakenConfirmsOnceAndTextsEveryRelativeOutsideQuietHours()
        Using app As New MedRelayDriver(MedRelayDriver.State(2, 2))
            app.SelectRow("checkInGrid", 0)
            app.Click("markTakenButton")
            ' A second click on the same row is refused with a single dialog.
            app.Click("markTakenButton")
            Assert.Equal({"MedRelay: That dose is already confirmed."}, app.Dialogs)
            app.Pump(600)
            Assert.Equal({"Taken", "Pending"}, app.Column("checkInGrid", 3))
            Assert.Equal("In-app check-in", app.Column("checkInGrid", 5)(0))
            ' Every relative got a confirmation; the outbox grid lists the later text first, so
            ' Relative 2 comes before Relative 1.
            Assert.Equal({"Relative 2", "Relative 1"}, app.Column("outboxGrid", 1))
            Assert.Equal({"Confirmation", "Confirmation"}, app.Column("outboxGrid", 3))

            ' Quiet hours from the current hour to the next (mod 24) cover now, so the second
            ' confirmation below is not texted.
            app.Find(Of CheckBox)("quietHoursBox").Checked = True
            app.Find(Of NumericUpDown)("quietEndPick").Value = (Date.Now.Hour + 1) Mod 24
            app.Find(Of NumericUpDown)("quietStartPick").Value = Date.Now.Hour
            app.SelectRow("checkInGrid", 1)
            app.Click("markTakenButton")
            app.Pump(600)
            Assert.Equal({"Taken", "Taken"}, app.Column("checkInGrid", 3))
            ' Still two texts: the second dose is Taken, but no confirmation went out during quiet
            ' hours.
            Assert.Equal(2, app.Column("outboxGrid", 1).Length)
        End Using
    End Sub

    <Fact>
    Public Sub SimulatedReplyConfirmsByTheRelativeBeingAskedButNotASkippedDose()
        ' Ten passes keep the first dose escalating while the reply is simulated.
        Using app As New MedRelayDriver(MedRelayDriver.State(2, 2, grace:=0, demoPace:=True, passes:=10))
            app.SelectRow("checkInGrid", 1)
            ' A reply on a skipped dose is refused as already settled.
            app.Click("skipDoseButton")
            app.Click("simulateReplyButton")
            Assert.Equal({"MedRelay: That dose is already settled."}, app.Dialogs)
            ' Waiting until the chain reaches the second of two relatives makes the reply credit
            ' Relative 2.
            Assert.True(app.WaitFor(Function() app.Column("checkInGrid", 4)(0).EndsWith("Relative 2 (2/2)")))
            app.SelectRow("checkInGrid", 0)
            app.Click("simulateReplyButton")
            app.Pump(600)
            Assert.Equal({"Taken", "Skipped"}, app.Column("checkInGrid", 3))
            ' Confirmed by names the relative being asked at that moment, marked as an SMS reply.
            Assert.Equal("Relative 2 (SMS reply)", app.Column("checkInGrid", 5)(0))
        End Using
    End Sub

    <Fact>
    Public Sub SkipMarksADoseSkippedButNotATakenOne()
        Using app As New MedRelayDriver(MedRelayDriver.State(2, 1))
            app.SelectRow("checkInGrid", 0)
            ' A pending dose can be skipped, but a taken one refuses it with a dialog.
            app.Click("skipDoseButton")
            app.SelectRow("checkInGrid", 1)
            app.Click("markTakenButton")
            app.Click("skipDoseButton")
            Assert.Equal({"MedRelay: That dose is already confirmed and cannot be skipped."}, app.Dialogs)
            app.Pump(600)
            Assert.Equal({"Skipped", "Taken"}, app.Column("checkInGrid", 3))
            ' A skipped row shows Skipped by family as its confirmer.
            Assert.Equal("Skipped by family", app.Column("checkInGrid", 5)(0))
        End Using
    End Sub

    <Fact>
    Public Sub RebuildTodayResetsEveryRowToPendingOnlyAfterYes()
        Using app As New MedRelayDriver(MedRelayDriver.State(2, 1))
            app.SelectRow("checkInGrid", 0)
            app.Click("markTakenButton")
            app.SelectRow("checkInGrid", 1)
            app.Click("skipDoseButton")
            ' No leaves both rows settled; only Yes resets them, and each click opened exactly one
            ' confirmation dialog.
            app.Answers.Enqueue(DialogResult.No)
            app.Click("rebuildPlanButton")
            app.Pump(600)
            Assert.Equal({"Taken", "Skipped"}, app.Column("checkInGrid", 3))
            app.Answers.Enqueue(DialogResult.Yes)
            app.Click("rebuildPlanButton")
            Assert.Equal({"Pending", "Pending"}, app.Column("checkInGrid", 3))
            Assert.Equal(2, app.Dialogs.Count)
        End Using
    End Sub

    <Fact>
    Public Sub OutboxPreviewsClearsAndExportsTextsOldestFirst()
        ' The path ends in .txt because the driver finds the save dialog's file-name box by that
        ' suffix.
        Dim export = MedRelayDriver.TempPath(".txt")
        Using app As New MedRelayDriver(MedRelayDriver.State(1, 2))
            app.SelectRow("checkInGrid", 0)
            app.Click("markTakenButton")
            app.Pump(600)
            ' In the grid the later text is on top, so row 1 is the text to Relative 1.
            app.SelectRow("outboxGrid", 1)
            Assert.StartsWith("To: Relative 1 <+1 555 010 0001>", app.Text("outboxPreviewBox"))
            Assert.EndsWith("by In-app check-in. No action needed.", app.Text("outboxPreviewBox"))

            ' The queued path answers the save dialog that the export opens.
            app.Answers.Enqueue(export)
            app.Click("exportOutboxButton")
            Dim lines = File.ReadAllLines(export)
            Assert.Equal(2, lines.Length)
            ' The file runs oldest first, so Relative 1's text leads, the reverse of the grid.
            Assert.Contains("] Relative 1 <+1 555 010 0001> (Confirmation): MedRelay: Ada Test - Med 1", lines(0))
            Assert.Contains("] Relative 2 <+1 555 010 0002> (Confirmation)", lines(1))

            ' Clearing empties both the grid and the preview box.
            app.Click("clearOutboxButton")
            Assert.Empty(app.Column("outboxGrid", 1))
            Assert.Equal("", app.Text("outboxPreviewBox"))
        End Using
        File.Delete(export)
    End Sub

    <Fact>
    Public Sub FileMenuExportsTheJournalSavesReloadsAndSavesOnExit()
        Dim export = MedRelayDriver.TempPath(".txt")
        Using app As New MedRelayDriver(MedRelayDriver.State(1, 1))
            app.Answers.Enqueue(export)
            app.Menu("exportJournalMenuItem")
            Dim lines = File.ReadAllLines(export)
            ' The file holds every journal line but the last, since the journal has gained one
            ' more line by the time the file is read.
            Assert.Equal(Journal(app).Take(Journal(app).Length - 1), lines)
            Assert.NotEmpty(lines)

            ' Auto-save off: only the menu's save writes the file, and reload drops the unsaved
            ' name.
            app.Find(Of CheckBox)("autoSaveBox").Checked = False
            app.Type("recipientNameBox", "Saved Name")
            app.Click("saveRecipientButton")
            app.Menu("saveStateMenuItem")
            Assert.Equal("Saved Name", FullName(app.Saved()))
            app.Type("recipientNameBox", "Unsaved Name")
            app.Click("saveRecipientButton")
            app.Menu("reloadStateMenuItem")
            Assert.Equal("Saved Name", app.Text("recipientNameBox"))

            app.Type("recipientNameBox", "Closing Name")
            app.Click("saveRecipientButton")
            ' Exit closes and disposes the form and still saves, even with auto-save off.
            app.Menu("exitMenuItem")
            Assert.True(app.Form.IsDisposed)
            Assert.Equal("Closing Name", FullName(app.Saved()))
        End Using
        File.Delete(export)
    End Sub

    <Fact>
    Public Sub ClearAllDataEmptiesEverythingAndLoadSampleFamilyBringsItBack()
        Using app As New MedRelayDriver(MedRelayDriver.State(2, 2))
            ' The menu item and the wipe button are each checked in turn, confirmed with Yes, then
            ' restored from the sample family.
            For Each eraseAll As Action In {Sub() app.Menu("clearFamilyMenuItem"), Sub() app.Click("wipeDataButton")}
                app.Answers.Enqueue(DialogResult.Yes)
                eraseAll()
                For Each grid In {"scheduleGrid", "relativeGrid", "checkInGrid", "outboxGrid"}
                    Assert.Empty(app.Column(grid, 1))
                Next
                Dim state = app.Saved()
                Assert.Equal("", FullName(state))
                Assert.Empty(state.Element("schedule").Elements().Concat(state.Element("family").Elements()).Concat(state.Element("checkIns").Elements()).Concat(state.Element("outbox").Elements()))
                ' After wiping, the journal holds a single line.
                Assert.Single(state.Element("journal").Elements())

                app.Answers.Enqueue(DialogResult.Yes)
                ' Loading the sample also asks for Yes, and the sample is saved at once.
                app.Menu("loadSampleMenuItem")
                Assert.Equal("Eleanor Whitfield", app.Text("recipientNameBox"))
                Assert.Equal(5, app.Column("scheduleGrid", 0).Length)
                Assert.Equal({"Maya Whitfield", "Daniel Whitfield", "Priya Shah"}, app.Column("relativeGrid", 1))
                Assert.Equal("Eleanor Whitfield", FullName(app.Saved()))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub QuietHoursAreKeptAndWithAutoSaveOffNothingIsWrittenUntilSaveNow()
        Using app As New MedRelayDriver(MedRelayDriver.State(0, 0))
            ' Quiet hours are saved as soon as the controls change, while auto-save is still on.
            app.Find(Of CheckBox)("quietHoursBox").Checked = True
            app.Find(Of NumericUpDown)("quietStartPick").Value = 21
            app.Find(Of NumericUpDown)("quietEndPick").Value = 6
            Dim rules = app.Saved().Element("settings")
            Assert.Equal({"true", "21", "6"}, {"quietOn", "quietStart", "quietEnd"}.Select(Function(n) rules.Attribute(n).Value))

            app.Find(Of CheckBox)("autoSaveBox").Checked = False
            app.Type("recipientNameBox", "Later")
            app.Click("saveRecipientButton")
            ' With auto-save off, pumping gives any timer a chance to write, yet the file still
            ' holds the old name.
            app.Pump(600)
            Assert.Equal("Ada Test", FullName(app.Saved()))
            app.Click("saveNowButton")
            Assert.Equal("Later", FullName(app.Saved()))
            Assert.Equal("false", app.Saved().Element("settings").Attribute("autoSave").Value)
        End Using
    End Sub

    <Fact>
    Public Sub AStateFileFromYesterdayStartsTodayWithFreshPendingCheckIns()
        ' A state dated yesterday with a Taken check-in: on load the check-in comes back Pending
        ' with no confirmer, and the plan date moves to today.
        Dim yesterday = MedRelayDriver.State(1, 1, planDate:=Date.Today.AddDays(-1).ToString("yyyy-MM-dd"))
        yesterday.Add(New XElement("checkIns", New XElement("checkIn", New XAttribute("id", 7), New XAttribute("medId", 1), New XAttribute("drug", "Med 1"), New XAttribute("status", "Taken"), New XAttribute("confirmedBy", "In-app check-in"))))
        Using app As New MedRelayDriver(yesterday)
            Assert.Equal({"Pending"}, app.Column("checkInGrid", 3))
            Assert.Equal({"-"}, app.Column("checkInGrid", 5))
            Assert.Single(Journal(app), Function(line) line.Contains("New day started"))
            Assert.Equal(Date.Today.ToString("yyyy-MM-dd"), app.Saved().Element("planDate").Value)
        End Using
    End Sub

    <Fact>
    Public Sub HelpItemsAndShowPlanDetailsEachOpenTheirOwnMessage()
        Using app As New MedRelayDriver(MedRelayDriver.State(0, 0))
            app.Menu("aboutMenuItem")
            app.Menu("noticeMenuItem")
            app.Click("managePlanButton")
            Assert.Equal(3, app.Dialogs.Count)
            Assert.StartsWith("About MedRelay: MedRelay 1.0", app.Dialogs(0))
            Assert.StartsWith("Logistics-Only Notice: LOGISTICS ONLY", app.Dialogs(1))
            Assert.StartsWith("MedRelay Plan: MedRelay Family - $12/month", app.Dialogs(2))
        End Using
    End Sub

End Class
