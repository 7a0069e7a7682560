Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Opens MedRelay's MainForm2 on a state folder of its own under the temp folder (never the
''' user's) and works it as a user does: controls found by their designer Name, clicks, the
''' clock left to tick, and any message box or save dialog answered as it opens.
''' </summary>
Public Class MedRelayDriver
    Implements IDisposable

    Public ReadOnly Folder As String
    Public ReadOnly Form As MedRelay.MainForm2
    ''' <summary>Each dialog that opened, as "caption: message".</summary>
    Public ReadOnly Dialogs As New List(Of String)
    ''' <summary>What to answer the next dialogs: a DialogResult, or a file path for a save dialog.</summary>
    Public ReadOnly Answers As New Queue(Of Object)
    ''' <summary>Set to leave the state folder behind for a restart on it.</summary>
    Public KeepFolder As Boolean
    Private ReadOnly _watch As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Sub New(Optional state As XElement = Nothing, Optional folder As String = Nothing)
        Me.Folder = If(folder, TempPath())
        Directory.CreateDirectory(Path.GetDirectoryName(StatePath))
        ' Mono puts ApplicationData, where MedRelay keeps its state file, under XDG_CONFIG_HOME.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Me.Folder)
        If state IsNot Nothing Then state.Save(StatePath)
        AddHandler _watch.Tick, AddressOf AnswerDialog
        _watch.Start()
        Form = New MedRelay.MainForm2()
        Form.Show()
        Pump(700)
    End Sub

    ''' <summary>A new path under the tests' own temp folder, whose parent folder exists.</summary>
    Public Shared Function TempPath(Optional extension As String = "") As String
        Dim parent = Path.Combine(Path.GetTempPath(), "medrelay-tests")
        Directory.CreateDirectory(parent)
        Return Path.Combine(parent, Guid.NewGuid().ToString("N") & extension)
    End Function

    Public ReadOnly Property StatePath As String
        Get
            Return Path.Combine(Folder, "MedRelay", "relay-state.xml")
        End Get
    End Property

    ''' <summary>
    ''' A state file for today: the recipient Ada Test, the given rules, doses "Med 1".. due this
    ''' minute and relatives "Relative 1".. in that order.
    ''' </summary>
    Public Shared Function State(doses As Integer, relatives As Integer, Optional grace As Integer = 240, Optional demoPace As Boolean = False, Optional passes As Integer = 3, Optional planDate As String = Nothing) As XElement
        Dim due = Date.Now
        Return New XElement("medRelayState",
            New XElement("planDate", If(planDate, Date.Today.ToString("yyyy-MM-dd"))),
            New XElement("recipient", New XElement("fullName", "Ada Test"), New XElement("notes", "Lives nearby")),
            New XElement("settings", New XAttribute("grace", grace), New XAttribute("step", 1), New XAttribute("passes", passes), New XAttribute("demoPace", demoPace)),
            New XElement("schedule", Enumerable.Range(1, doses).Select(Function(i) New XElement("dose",
                New XAttribute("id", i), New XAttribute("name", "Med " & i), New XAttribute("strength", "1 tablet"), New XAttribute("hour", due.Hour), New XAttribute("minute", due.Minute)))),
            New XElement("family", Enumerable.Range(1, relatives).Select(Function(i) New XElement("relative",
                New XAttribute("id", i), New XAttribute("name", "Relative " & i), New XAttribute("phone", "+1 555 010 000" & i), New XAttribute("relationship", "Son")))))
    End Function

    ''' <summary>Finds a control and, as a user must before using it, brings its tab to the front.</summary>
    Public Function Find(Of T As Control)(name As String) As T
        Dim found = CType(Form.Controls.Find(name, True).Single(), T)
        Dim page As Control = found.Parent
        While Not TypeOf page Is TabPage
            page = page.Parent
        End While
        CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        Return found
    End Function

    Public Function Text(name As String) As String
        Return Find(Of Control)(name).Text
    End Function

    Public Sub Type(name As String, value As String)
        Find(Of Control)(name).Text = value
    End Sub

    Public Sub Click(name As String)
        Find(Of Button)(name).PerformClick()
    End Sub

    Public Sub Menu(name As String)
        Dim menus = Form.Controls.OfType(Of MenuStrip)().Single().Items.OfType(Of ToolStripMenuItem)()
        menus.SelectMany(Function(m) m.DropDownItems.Cast(Of ToolStripItem)()).Single(Function(i) i.Name = name).PerformClick()
    End Sub

    ''' <summary>The text of one column in every row of a grid.</summary>
    Public Function Column(grid As String, index As Integer) As String()
        Return Find(Of DataGridView)(grid).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(index).Value)).ToArray()
    End Function

    Public Sub SelectRow(grid As String, index As Integer)
        Dim view = Find(Of DataGridView)(grid)
        view.CurrentCell = view.Rows(index).Cells(0)
    End Sub

    Public Function Saved() As XElement
        Return XElement.Load(StatePath)
    End Function

    ''' <summary>Lets the clock and the window run, as time passes for a user.</summary>
    Public Sub Pump(milliseconds As Integer)
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        While Date.Now < until
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Pumps until the condition holds, for at most the given time.</summary>
    Public Function WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 10000) As Boolean
        Dim until = Date.Now.AddMilliseconds(milliseconds)
        While Not condition() AndAlso Date.Now < until
            Pump(50)
        End While
        Return condition()
    End Function

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        Dim dialog = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Modal)
        If dialog Is Nothing Then Return
        Dim answer As Object = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
        Dim message = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dialogs.Add(dialog.Text & ": " & If(message Is Nothing, "", CStr(message.GetValue(dialog))))
        If TypeOf answer Is String Then
            ' A save dialog: type the path in its file name box and press Save.
            dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.Text.EndsWith(".txt")).Text = CStr(answer)
            dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
        Else
            dialog.DialogResult = CType(answer, DialogResult)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Form.IsDisposed Then Form.Close()
        Form.Dispose()
        _watch.Dispose()
        Pump(50)
        If Not KeepFolder Then Directory.Delete(Folder, True)
    End Sub
End Class
