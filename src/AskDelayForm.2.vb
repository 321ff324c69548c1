Public Class AskDelayForm
    Dim s As ScheduleManager

    ''' <summary>
    ''' Held so the dialog can reach the schedule; it is shown only when items are waiting to run.
    ''' </summary>
    Public Sub New(ByVal s As ScheduleManager)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.s = s
    End Sub

End Class
