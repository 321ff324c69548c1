' Loads scheduled launches from an XML file and keeps two lists: scheduleItems, which Save writes
' back, and scheduleItemsToRun, which the timer consumes. Start sets the path, loads the file and,
' if anything is pending, shows AskDelayForm. It then runs a one-minute timer that ticks each
' pending item and removes the started ones.
Imports System.IO
Imports System.Xml
Imports System.Xml.Linq
Imports pelneroAppUpdater

Public Class ScheduleManager
    Dim schedule As XDocument = Nothing
    WithEvents tmr As System.Timers.Timer
    Dim fileName As String
    Public scheduleItems As New List(Of ScheduleItem)
    Public scheduleItemsToRun As New List(Of ScheduleItem)

    Public Sub Start()
        SetFileName()
        LoadSchedule()
        If scheduleItemsToRun.Count > 0 Then
            Dim delayForm As New AskDelayForm(Me)
            delayForm.ShowDialog()
        End If

        tmr = New System.Timers.Timer()
        ' The timer fires every 60 seconds, so each item's Delay counts minutes after Start.
        tmr.Interval = 60000
        tmr.Enabled = True
    End Sub

    Private Sub SetFileName()
        Dim f = Directory.GetParent(My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData)
        fileName = f.FullName & "\eldeTix.delay.xml"
    End Sub
    Private Sub LoadSchedule()

        ' With no file, both lists stay empty and no form is shown.
        If Not My.Computer.FileSystem.FileExists(fileName) Then
            Exit Sub
        End If

        Log.Msg("eldeTix.ScheduleManager.Load schedule: " + fileName)
        schedule = XDocument.Load("file://" + fileName)

        Dim query = From item In schedule...<ScheduleItem>
                                 Select item

        For Each item In query
            ' Each element yields two separate objects, so removing a started item from the run
            ' list leaves the saved list intact. A Delay attribute that is not numeric fails the
            ' conversion to Int32.
            scheduleItems.Add(New ScheduleItem(item.@AppType,
                                               item.@App,
                                               item.@Arg,
                                               item.@Delay))
            scheduleItemsToRun.Add(New ScheduleItem(item.@AppType,
                                                    item.@App,
                                                    item.@Arg,
                                                    item.@Delay))
        Next
    End Sub
    Public Sub Save()
        Log.Msg("eldeTix.ScheduleManager.Save schedule: " + fileName)
        ' Writes only scheduleItems, so items that have already started are still saved.
        Dim xd = <?xml version="1.0"?>
                 <Schedule>
                     <%= From s In scheduleItems
                         Select <ScheduleItem AppType=<%= s.AppType %> App=<%= s.App %> Arg=<%= s.Arg %> Delay=<%= s.Delay %>></ScheduleItem> %>
                 </Schedule>

        xd.Save(fileName)

    End Sub
    Private Sub tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles tmr.Elapsed
        Log.Msg("eldeTix.ScheduleManager.Tick scheduleItemsToRun.Count: " & Me.scheduleItemsToRun.Count)
        ' Removals are collected first, because removing from a List inside its For Each throws.
        Dim toRemove As New List(Of ScheduleItem)
        For Each s In scheduleItemsToRun
            If s.tick Then
                toRemove.Add(s)
            End If
        Next
        For Each s In toRemove
            Log.Msg("eldeTix.ScheduleManager.Tick Deleting ScheduleItem: " & s.App)
            scheduleItemsToRun.Remove(s)
        Next
        ' Once every item has started, the timer is disabled and no further ticks run.
        If scheduleItemsToRun.Count = 0 Then
            Log.Msg("eldeTix.ScheduleManager.Tick Stopping timer. No more to start.")
            tmr.Enabled = False
        End If
    End Sub
End Class
