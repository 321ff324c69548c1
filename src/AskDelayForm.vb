''' <summary>
''' Counts down before the scheduler's queued items run, listing each item in its scheduleItemsToRun
''' with its box ticked. On close, every unchecked entry is removed from that shared list, so the
''' caller's run keeps only checked items; one button empties the list outright. Clicking the list
''' stops the countdown so the user can choose without the form closing.
''' </summary>
Public Class AskDelayForm

    Private formCaption As String
    ''' <summary>
    ''' Each tick shows the value and then decrements it, so the caption reads 5 down to 0 and the
    ''' form closes on the sixth tick, when the count reaches -1.
    ''' </summary>
    Private tickCount As Integer = 5
    Dim scheduler As ScheduleManager

    Public Sub New(ByVal sm As ScheduleManager)
        InitializeComponent()
        SetGuiStrings()
        scheduler = sm
    End Sub

    Private Sub SetGuiStrings()
        formCaption = "Closing in {0} seconds"
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Text = String.Format(formCaption, tickCount)
        tickCount -= 1
        If tickCount = -1 Then
            Me.Close()
        End If
    End Sub

    Private Sub AskDelayForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstApps.Items.Clear()
        For Each si As ScheduleItem In scheduler.scheduleItemsToRun
            lstApps.Items.Add(si, True)
        Next
        Button3.Select()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        scheduler.scheduleItemsToRun.Clear()
    End Sub

    Private Sub lstApps_Format(ByVal sender As Object, ByVal e As System.Windows.Forms.ListControlConvertEventArgs) Handles lstApps.Format
        ' Each entry is its own ScheduleItem, shown by its App, so that two entries with the same App
        ' keep check states of their own.
        e.Value = CType(e.ListItem, ScheduleItem).App
    End Sub

    Private Sub AskDelayForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Each application left unchecked is dropped from this run; the saved schedule keeps it.
        For i As Integer = 0 To lstApps.Items.Count - 1
            If Not lstApps.GetItemChecked(i) Then scheduler.scheduleItemsToRun.Remove(CType(lstApps.Items(i), ScheduleItem))
        Next
    End Sub

    Private Sub lstApps_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstApps.MouseDown
        ' Stopping the timer ends the countdown for good; the form then stays open until a button
        ' or the window closes it.
        Timer1.Stop()
        Me.Text = "Auto starting applications"
    End Sub
End Class
