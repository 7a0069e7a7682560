Namespace MedRelay
Partial Class MainForm

    ''' <summary>
    ''' InitializeComponent must run first; every control field is Nothing until then.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
