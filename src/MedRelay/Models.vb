Namespace MedRelay

''' <summary>
''' The care recipient: FirstLabel is the full name, SecondLabel the household notes.
''' </summary>
Public Class LabelPair
    Public Property FirstLabel As String = String.Empty
    Public Property SecondLabel As String = String.Empty
End Class

''' <summary>
''' A scheduled dose. Hour and Score (the minute) give its daily due time.
''' </summary>
Public Class Record
    Public Property RecordId As Integer
    Public Property Name As String = String.Empty
    Public Property Description As String = String.Empty
    Public Property Hour As Integer
    Public Property Score As Integer
    Public Property Nurse As String = String.Empty
    Public Property Doctor As String = String.Empty
    Public Property Notes As String = String.Empty
End Class

''' <summary>
''' A relative on the escalation chain: Title is the name, Category the phone, Tag the
''' relationship.
''' </summary>
Public Class TaggedItem
    Public Property ItemCode As Integer
    Public Property Title As String = String.Empty
    Public Property Category As String = String.Empty
    Public Property Tag As String = String.Empty
    Public Property Timeout As Integer
End Class

''' <summary>
''' One of today's check-ins. Priority is the index of the relative being asked, Level the pass,
''' Notes who confirmed and Updated when.
''' </summary>
Public Class Ticket
    Public Property TicketNumber As Integer
    Public Property RecordRef As Integer
    Public Property Owner As String = String.Empty
    Public Property Assignee As String = String.Empty
    Public Property DueAt As DateTime
    Public Property Status As String = String.Empty
    Public Property Priority As Integer
    Public Property Level As Integer
    Public Property LastNotifiedAt As DateTime
    Public Property IsClosed As Boolean
    Public Property Notes As String = String.Empty
    Public Property Updated As DateTime
End Class

''' <summary>
''' A text in the outbox: Author is the name, Source the phone, Reference the kind, Comment the
''' body.
''' </summary>
Public Class AuditEntry
    Public Property Timestamp As DateTime
    Public Property Author As String = String.Empty
    Public Property Source As String = String.Empty
    Public Property Reference As String = String.Empty
    Public Property Comment As String = String.Empty
End Class

''' <summary>
''' The escalation rules: grace, step and passes, demo pace, confirmation broadcast, quiet hours
''' and auto-save.
''' </summary>
Public Class ExportOptions
    Public Property FirstLimit As Integer = 10
    Public Property SecondLimit As Integer = 15
    Public Property ThirdLimit As Integer = 3
    Public Property UseSmoothing As Boolean = False
    Public Property IsEnabled As Boolean = True
    Public Property QuietHoursEnabled As Boolean = False
    Public Property QuietStartHour As Integer = 22
    Public Property QuietEndHour As Integer = 7
    Public Property AutoSave As Boolean = True
End Class

End Namespace
