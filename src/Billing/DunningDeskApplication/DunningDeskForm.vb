Namespace Billing.DunningDeskApplication
Partial Public Class DunningDeskForm

    ''' <summary>
    ''' InitializeComponent must run first; every control field is Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The outcome of one validation: Succeeded stays True unless a check fails, Subject names
    ''' the field checked and Message says why it failed.
    ''' </summary>
    Public Class OperationResult
        Public Property Succeeded As Boolean = True
        Public Property Subject As String = String.Empty
        Public Property Message As String = String.Empty
    End Class

End Class
End Namespace
