''' <summary>
''' MedRelay's jobs, each through MainForm2 as the program opens it, on a state file of its own.
''' Grid columns: schedule 0 name, 2 time; relatives 1 name, 3 phone; check-ins 1 dose, 3 status,
''' 4 chain, 5 confirmed by; outbox 1 to, 3 kind.
''' </summary>
Public Class MedRelayTests

    Private Shared Sub AssertSameState(expected As XElement, actual As XElement)
        For Each section In {"planDate", "recipient", "settings", "schedule", "family", "checkIns", "outbox"}
            Assert.Equal(expected.Element(section).ToString(), actual.Element(section).ToString())
        Next
        Dim lines = expected.Element("journal").Elements().Count()
        Assert.True(lines > 0)
        Assert.Equal(expected.Element("journal").ToString(), New XElement("journal", actual.Element("journal").Elements().Take(lines)).ToString())
    End Sub

    <Fact>
    Public Sub SaveNowReloadAndRestartBringBackTheWholeState()
        Dim before As XElement
        Dim folder As String
        Using app As New MedRelayDriver(MedRelayDriver.State(3, 3, grace:=0, demoPace:=True, passes:=10))
            app.KeepFolder = True
            folder = app.Folder
            app.Type("recipientNameBox", "Ada Lovelace")
            app.Type("recipientNotesBox", "Key under the mat")
            app.Click("saveRecipientButton")
            app.Find(Of CheckBox)("quietHoursBox").Checked = True
            app.Find(Of NumericUpDown)("quietStartPick").Value = (Date.Now.Hour + 2) Mod 24
            app.Find(Of NumericUpDown)("quietEndPick").Value = (Date.Now.Hour + 3) Mod 24
            app.SelectRow("relativeGrid", 2)
            app.Click("moveUpButton")
            app.Click("moveUpButton")
            app.SelectRow("checkInGrid", 0)
            app.Click("markTakenButton")
            app.SelectRow("checkInGrid", 1)
            app.Click("skipDoseButton")
            Assert.True(app.WaitFor(Function() app.Column("checkInGrid", 4)(2) = "Pass 1 -> Relative 1 (2/3)"))
            ' A long step holds the escalation where it is while the state is saved and restored.
            app.Find(Of NumericUpDown)("stepMinutePick").Value = 300
            app.Click("applyRulesButton")
            app.Find(Of CheckBox)("autoSaveBox").Checked = False
            app.Click("saveNowButton")
            before = app.Saved()
            Assert.Equal(3, before.Element("outbox").Elements().Count(Function(m) m.Attribute("kind").Value = "Confirmation"))

            app.Click("reloadButton")
            Assert.Equal({"Taken", "Skipped", "Escalating"}, app.Column("checkInGrid", 3))
            Assert.Equal({"Relative 3", "Relative 1", "Relative 2"}, app.Column("relativeGrid", 1))
            app.Click("saveNowButton")
            AssertSameState(before, app.Saved())
        End Using

        Using app As New MedRelayDriver(folder:=folder)
            Assert.Equal("Ada Lovelace", app.Text("recipientNameBox"))
            Assert.False(app.Find(Of CheckBox)("autoSaveBox").Checked)
            app.Click("saveNowButton")
            AssertSameState(before, app.Saved())

            ' The reloaded relatives keep their ids, so they can still be edited.
            app.SelectRow("relativeGrid", 0)
            app.Click("moveDownButton")
            Assert.Equal({"Relative 1", "Relative 3", "Relative 2"}, app.Column("relativeGrid", 1))
            app.SelectRow("relativeGrid", 0)
            app.Type("relativeNameBox", "Relative One")
            app.Click("updateRelativeButton")
            app.SelectRow("relativeGrid", 2)
            app.Click("removeRelativeButton")
            Assert.Equal({"Relative One", "Relative 3"}, app.Column("relativeGrid", 1))
            Assert.Empty(app.Dialogs)
        End Using
    End Sub

    <Fact>
    Public Sub RemovingADoseKeepsItsSettledCheckInAndDropsAnOpenOne()
        Using app As New MedRelayDriver(MedRelayDriver.State(2, 1))
            app.SelectRow("checkInGrid", 0)
            app.Click("markTakenButton")
            app.SelectRow("scheduleGrid", 0)
            app.Click("removeDoseButton")
            app.SelectRow("scheduleGrid", 0)
            app.Click("removeDoseButton")
            Assert.Empty(app.Column("scheduleGrid", 0))
            app.Click("reloadButton")
            Assert.Equal({"Med 1"}, app.Column("checkInGrid", 1))
            Assert.Equal({"Taken"}, app.Column("checkInGrid", 3))
        End Using
    End Sub

End Class
