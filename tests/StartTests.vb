''' <summary>The program started as a user starts it: mono App.exe, with and without "dunning".</summary>
Public Class StartTests

    ''' <summary>
    ''' Starts the application under mono with XDG_CONFIG_HOME set to the given folder, so its state
    ''' file is expected under folder/MedRelay rather than the user's real configuration.
    ''' </summary>
    Private Shared Function Start(folder As String, arguments As String) As Process
        ' The assembly path is wrapped in quotes so a path with spaces stays one argument, and
        ' UseShellExecute must be False for EnvironmentVariables to apply.
        Dim info As New ProcessStartInfo("mono", """" & GetType(MedRelay.MainForm2).Assembly.Location & """ " & arguments) With {.UseShellExecute = False}
        info.EnvironmentVariables("XDG_CONFIG_HOME") = folder
        Return Process.Start(info)
    End Function

    <Fact>
    Public Sub FirstRunOpensMedRelayWithTheSampleFamilyAndWritesItsStateFile()
        Dim folder = MedRelayDriver.TempPath()
        Dim stateFile = Path.Combine(folder, "MedRelay", "relay-state.xml")
        Using program = Start(folder, "")
            Dim state As XElement = Nothing
            ' Polls every 200 ms for up to 30 seconds and stops early if the program exits.
            Dim until = Date.Now.AddSeconds(30)
            While state Is Nothing AndAlso Date.Now < until AndAlso Not program.HasExited
                Thread.Sleep(200)
                Try
                    ' Loading fails while the file is absent or half written, and those two
                    ' exception types are swallowed so the loop retries.
                    state = XElement.Load(stateFile)
                Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is Xml.XmlException
                End Try
            End While
            If Not program.HasExited Then program.Kill()
            Assert.NotNull(state)
            Assert.Equal("Eleanor Whitfield", state.Element("recipient").Element("fullName").Value)
            Assert.Equal(5, state.Element("schedule").Elements("dose").Count())
            ' Assert.Equal compares the arrays element by element, so the relatives' order
            ' matters.
            Assert.Equal({"Maya Whitfield", "Daniel Whitfield", "Priya Shah"}, state.Element("family").Elements("relative").Select(Function(r) r.Attribute("name").Value).ToArray())
            Assert.Equal(5, state.Element("checkIns").Elements("checkIn").Count())
        End Using
        Directory.Delete(folder, True)
    End Sub

    <Fact>
    Public Sub DunningOnTheCommandLineOpensTheDunningDeskWindowInstead()
        Dim folder = MedRelayDriver.TempPath()
        Using program = Start(folder, "dunning")
            ' MedRelay writes its state file as soon as its window loads; DunningDesk keeps running
            ' without one.
            Thread.Sleep(5000)
            Assert.False(program.HasExited)
            program.Kill()
        End Using
        ' No state file means the MedRelay window never loaded.
        Assert.False(File.Exists(Path.Combine(folder, "MedRelay", "relay-state.xml")))
    End Sub

End Class
