Namespace My
    
    Partial Friend Class MyApplication

        ''' <summary>
        ''' MedRelay's window is the main form; the word "dunning" on the command line opens the
        ''' DunningDesk window instead.
        ''' </summary>
        Protected Overrides Sub OnCreateMainForm()
            If Me.CommandLineArgs.Contains("dunning") Then
                Me.MainForm = New Global.Billing.DunningDeskApplication.DunningDeskForm()
            Else
                Me.MainForm = Global.MedRelay.MainForm2
            End If
        End Sub

    End Class
End Namespace
