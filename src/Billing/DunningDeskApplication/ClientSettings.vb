' Holds settings objects with defaults: day counts and message text for three reminder levels, and
' a payment policy with an on/off flag, a threshold and a fee.
Namespace Billing.DunningDeskApplication

    Public Class DunningTemplates
        Public Property GentleReminderDays As Integer = 3
        Public Property UrgentReminderDays As Integer = 14
        Public Property FinalNoticeDays As Integer = 30

        ''' <summary>
        ''' All three templates use the brace-wrapped tokens {DocumentId}, {MonetaryValue} and
        ''' {PaymentHyperlink}; only this gentle one also uses {ClientName}.
        ''' </summary>
        Public Property GentleTemplate As String = "Hello {ClientName}, this is a polite notice regarding invoice {DocumentId} for {MonetaryValue}. Please pay via {PaymentHyperlink}."
        Public Property UrgentTemplate As String = "URGENT: Invoice {DocumentId} for {MonetaryValue} is now significantly overdue. Immediate payment is required via {PaymentHyperlink}."
        Public Property FinalTemplate As String = "FINAL NOTICE: Invoice {DocumentId} for {MonetaryValue} is severely overdue. Legal action may commence. Pay immediately via {PaymentHyperlink}."
    End Class

    Public Class PaymentPolicy
        Public Property IsEnabled As Boolean = True
        ''' <summary>
        ''' The D suffix keeps 29.99 an exact Decimal rather than a binary Double.
        ''' </summary>
        Public Property EscalationThreshold As Decimal = 29.99D
        Public Property LateFee As Decimal = 5D
    End Class

End Namespace
