Imports System.Reflection

Public Class SchedulerTests
    ''' <summary>
    ''' This private instance field holds the schedule file path, and ScheduleFile reads it.
    ''' </summary>
    Private Shared ReadOnly fileName As FieldInfo = GetType(ScheduleManager).GetField("fileName", BindingFlags.NonPublic Or BindingFlags.Instance)

    Private Shared Function ScheduleFile(ByVal sm As ScheduleManager) As String
        Return CStr(fileName.GetValue(sm))
    End Function

    ''' <summary>Starts a scheduler, as Main does, over no schedule file.</summary>
    Private Shared Function EmptySchedule() As ScheduleManager
        Dim sm As New ScheduleManager
        Closing(AddressOf sm.Start)
        File.Delete(ScheduleFile(sm))
        sm.scheduleItems.Clear()
        sm.scheduleItemsToRun.Clear()
        Return sm
    End Function

    ''' <summary>Writes a schedule and starts a scheduler over it, answering its AskDelayForm.</summary>
    Private Shared Function Scheduled(ByVal items As String, ByVal answer As Action(Of AskDelayForm)) As ScheduleManager
        ' EmptySchedule serves here only to find and clear the schedule path. The wrapped items
        ' are written there before a second manager starts over them.
        File.WriteAllText(ScheduleFile(EmptySchedule()), "<?xml version=""1.0""?><Schedule>" & items & "</Schedule>")
        Dim sm As New ScheduleManager
        Dim asked = Answering(AddressOf sm.Start, Sub(f) answer(CType(f, AskDelayForm)))
        ' Starting over a non-empty schedule must open exactly one window, an AskDelayForm.
        Assert.IsType(Of AskDelayForm)(Assert.Single(asked))
        ' The file is deleted so the next test doesn't start over it. The returned manager keeps
        ' in memory what it read.
        File.Delete(ScheduleFile(sm))
        Return sm
    End Function

    Private Shared Sub Tick(ByVal sm As ScheduleManager)
        ' tick is private and takes a handler's sender and event arguments. Calling it directly
        ' lets the test step one tick at a time instead of waiting on the timer.
        GetType(ScheduleManager).GetMethod("tick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(sm, {Nothing, Nothing})
    End Sub

    Private Shared Function Touch(ByVal marker As String) As String
        ' Delay 2 makes the touch item start on the second tick. For example, Touch("x") gives an
        ' App item that runs /usr/bin/touch with the argument x.
        Return "<ScheduleItem AppType=""App"" App=""/usr/bin/touch"" Arg=""" & marker & """ Delay=""2"" />"
    End Function

    Private Shared Sub AssertAppears(ByVal marker As String)
        Dim waited = Diagnostics.Stopwatch.StartNew()
        ' Process.Start doesn't wait for the program to finish, so the marker is polled every 50
        ' ms for up to ten seconds.
        Do Until File.Exists(marker) OrElse waited.ElapsedMilliseconds > 10000
            Threading.Thread.Sleep(50)
        Loop
        Assert.True(File.Exists(marker), marker & " was not made")
    End Sub

    <Fact>
    Public Sub The_scheduler_asks_then_starts_each_item_when_its_delay_has_passed()
        OnUi(Sub()
                 Dim table = NewTable("A|Alpha|Stopped")
                 Dim marker = Path.Combine(Path.GetDirectoryName(table), "ran")
                 Dim listed As Integer
                 Dim sm = Scheduled("<ScheduleItem AppType=""Svc"" App=""Alpha"" Arg="""" Delay=""1"" />" & Touch(marker),
                                    Sub(f)
                                        listed = f.lstApps.Items.Count
                                        f.Button3.PerformClick()
                                    End Sub)
                 Assert.Equal(2, listed)
                 ' The first tick starts the Delay 1 service item and A turns Running, but the
                 ' Delay 2 touch item still waits.
                 Tick(sm)
                 Assert.Equal("Running", StatusIn(table, "A"))
                 Assert.False(File.Exists(marker))
                 Tick(sm)
                 AssertAppears(marker)
                 ' Once both items have started the run list is empty, so started items leave it.
                 Assert.Empty(sm.scheduleItemsToRun)
             End Sub)
    End Sub

    <Fact>
    Public Sub The_scheduler_keeps_two_copies_saves_its_items_and_Start_none_cancels_the_run()
        OnUi(Sub()
                 NewTable("A|Alpha|Stopped")
                 Dim sm = Scheduled("<ScheduleItem AppType=""Svc"" App=""Alpha"" Arg="""" Delay=""5"" />",
                                    Sub(f)
                                        ' Button1 then Button3 leaves nothing to run, which is the
                                        ' "Start none" of the test's name. The schedule itself
                                        ' still holds Alpha.
                                        f.Button1.PerformClick()
                                        f.Button3.PerformClick()
                                    End Sub)
                 Assert.Empty(sm.scheduleItemsToRun)
                 Assert.Equal("Alpha", Assert.Single(sm.scheduleItems).App)
                 ' Scheduled deleted the file, so Save writes it afresh from scheduleItems, and a
                 ' new manager then reads it back.
                 sm.Save()
                 Dim again As New ScheduleManager
                 Closing(AddressOf again.Start)
                 File.Delete(ScheduleFile(again))
                 Assert.Equal(5, Assert.Single(again.scheduleItemsToRun).Delay)
                 ' The run list and the schedule hold separate objects for the same entry, so a
                 ' change to one doesn't show in the other.
                 Assert.NotSame(again.scheduleItems(0), again.scheduleItemsToRun(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub An_item_unchecked_in_the_start_dialog_is_dropped_from_the_run_only()
        OnUi(Sub()
                 Dim shown As String = Nothing
                 Dim sm = Scheduled(Touch("first") & Touch("second"),
                                    Sub(f)
                                        shown = f.lstApps.GetItemText(f.lstApps.Items(1))
                                        ' Two clicks on the first box, as a user unchecks it.
                                        Dim press As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
                                        ' OnMouseDown and OnMouseUp are protected, so reflection
                                        ' raises them directly at point 5,5.
                                        For Each name In {"OnMouseDown", "OnMouseUp", "OnMouseDown", "OnMouseUp"}
                                            GetType(Control).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.lstApps, {press})
                                        Next
                                        f.Button3.PerformClick()
                                    End Sub)
                 Assert.Equal("/usr/bin/touch", shown)
                 ' Only the second touch item is left to run, while both items stay in the
                 ' schedule.
                 Assert.Equal("second", Assert.Single(sm.scheduleItemsToRun).Arg)
                 Assert.Equal(2, sm.scheduleItems.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub A_tick_drops_started_items_and_stops_the_timer_when_none_is_left()
        OnUi(Sub()
                 NewTable("A|Alpha|Stopped")
                 Dim sm = Scheduled("<ScheduleItem AppType=""Svc"" App=""Alpha"" Arg="""" Delay=""1"" />" &
                                    "<ScheduleItem AppType=""Svc"" App=""Alpha"" Arg="""" Delay=""-1"" />",
                                    Sub(f) f.Button3.PerformClick())
                 Tick(sm)
                 ' The Delay 1 item started and left the run list. The Delay -1 item never starts,
                 ' so it remains across ticks.
                 Assert.Equal(-1, Assert.Single(sm.scheduleItemsToRun).Delay)
                 sm.scheduleItemsToRun.Clear()
                 Tick(sm)
                 Dim tmr = CType(GetType(ScheduleManager).GetField("_tmr", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(sm), Timers.Timer)
                 ' With the run list empty, the tick has turned this System.Timers.Timer off.
                 Assert.False(tmr.Enabled)
             End Sub)
    End Sub

    <Fact>
    Public Sub An_item_starts_on_the_tick_its_delay_names_and_only_once()
        Dim table = NewTable("A|Alpha|Stopped")
        Dim item As New ScheduleItem("Svc", "Alpha", "", 3)
        ' With Delay 3, tick returns False, False, then True on the third call, when Alpha starts.
        Assert.Equal({False, False, True}, {item.tick(), item.tick(), item.tick()})
        Assert.Equal("Running", StatusIn(table, "A"))
        File.WriteAllText(table, File.ReadAllText(table).Replace("Running", "Stopped"))
        ' After starting, tick keeps returning True without starting the service again, so A, set
        ' back to Stopped, stays Stopped.
        Assert.True(item.tick())
        Assert.Equal("Stopped", StatusIn(table, "A"))
    End Sub

    <Fact>
    Public Sub An_item_with_a_negative_delay_never_starts_and_a_failed_start_is_retried()
        NewTable("A|Alpha|Stopped")
        Dim never As New ScheduleItem("Svc", "Alpha", "", -1)
        Dim missing As New ScheduleItem("App", "/no/such/program", "", 0)
        For i = 1 To 3
            Assert.False(never.tick())
            ' Delay 0 would start the item at once, but the program doesn't exist, so each tick
            ' fails and returns False. tickCount still reaches 3, so the start is tried again on
            ' every tick.
            Assert.False(missing.tick())
        Next
        Assert.Equal(3, missing.tickCount)
    End Sub

    <Fact>
    Public Sub A_service_item_starts_a_stopped_or_paused_service_and_leaves_a_running_one()
        ' The ServiceController used here lets Start succeed only on a Stopped service and
        ' Continue only on a Paused one. Paused Beta therefore can't reach Running through Start
        ' alone, and Start on Running Gamma would throw.
        Dim table = NewTable("A|Alpha|Stopped", "B|Beta|Paused", "C|Gamma|Running")
        For Each name In {"Alpha", "Beta", "Gamma"}
            Dim item As New ScheduleItem("Svc", name, "", 0)
            item.Start()
            Assert.True(item.Started)
        Next
        Assert.Equal({"Running", "Running", "Running"}, {"A", "B", "C"}.Select(Function(n) StatusIn(table, n)))
    End Sub

    <Fact>
    Public Sub The_scheduler_form_adds_runs_and_deletes_items_in_the_schedule_file()
        OnUi(Sub()
                 Dim table = NewTable("A|Alpha|Stopped")
                 Dim marker = Path.Combine(Path.GetDirectoryName(table), "ran")
                 eldeTix.scheduler = EmptySchedule()
                 Dim schedule = ScheduleFile(eldeTix.scheduler)
                 Dim create = Item(StartMenu().Items, "Scheduler Configuration").DropDownItems(0)
                 Dim doubleClick = GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance)
                 Dim saved As String = Nothing
                 Answering(Sub() create.PerformClick(),
                           Sub(f)
                               Dim form = CType(f, SchedulerForm)
                               form.txtExecutable.Text = "/usr/bin/touch"
                               form.txtArguments.Text = marker
                               form.numDelay.Value = 3
                               form.btnAdd.PerformClick()
                               form.opService.Checked = True
                               form.cboService.Text = "Alpha"
                               ' numDelay still reads 3, so the service item is saved with Delay 3
                               ' as well.
                               form.btnAdd.PerformClick()
                               ' The file is read right after the two adds, so it already holds
                               ' both items before the form closes.
                               saved = File.ReadAllText(schedule)
                               For Each row As ListViewItem In form.lstApps.Items
                                   row.Selected = True
                                   ' Each row is selected and double-clicked in turn, which runs
                                   ' its item at once: touch creates the marker and A turns
                                   ' Running.
                                   doubleClick.Invoke(form.lstApps, {EventArgs.Empty})
                               Next
                               form.lstApps.FindItemWithText("Alpha").Selected = True
                               form.btnDelete.PerformClick()
                               form.Close()
                           End Sub)
                 Assert.Contains("AppType=""App"" App=""/usr/bin/touch"" Arg=""" & marker & """ Delay=""3""", saved)
                 Assert.Contains("AppType=""Svc"" App=""Alpha"" Arg="""" Delay=""3""", saved)
                 Assert.Equal("Running", StatusIn(table, "A"))
                 AssertAppears(marker)
                 Dim left = File.ReadAllText(schedule)
                 File.Delete(schedule)
                 ' Deleting the Alpha row rewrites the file without it, leaving the touch item.
                 Assert.DoesNotContain("Alpha", left)
                 Assert.Contains("/usr/bin/touch", left)
             End Sub)
    End Sub

    <Fact>
    Public Sub Pending_starts_show_the_minutes_left_and_can_be_started_or_dropped()
        OnUi(Sub()
                 Dim table = NewTable("A|Alpha|Stopped", "B|Beta|Stopped")
                 Config("")
                 eldeTix.scheduler = New ScheduleManager
                 ' A tickCount of 3 on Delay 10 shows as (7 min), that is 10 minus 3. Beta has no
                 ' ticks and shows (4 min).
                 Dim first As New ScheduleItem("Svc", "Alpha", "", 10) With {.tickCount = 3}
                 eldeTix.scheduler.scheduleItemsToRun.AddRange({first, New ScheduleItem("Svc", "Beta", "", 4)})
                 Dim pending = Item(StartMenu().Items, "Scheduler Configuration")
                 Open(pending)
                 ' The first two drop-down items are fixed entries and are skipped. One entry per
                 ' pending item follows, in run-list order.
                 Assert.Equal({"(7 min)Alpha", "(4 min)Beta"}, pending.DropDownItems.Cast(Of ToolStripItem).Skip(2).Select(Function(i) i.Text))
                 Item(CType(pending.DropDownItems(2), ToolStripMenuItem).DropDownItems, "Start").PerformClick()
                 Item(CType(pending.DropDownItems(3), ToolStripMenuItem).DropDownItems, "Stop").PerformClick()
                 Assert.Equal("Running", StatusIn(table, "A"))
                 ' Start on Alpha starts the service but keeps its entry in the run list. Stop on
                 ' Beta removes Beta's entry, so only first is left.
                 Assert.Equal({first}, eldeTix.scheduler.scheduleItemsToRun)
                 Open(pending)
                 ' Reopening rebuilds the submenu from the two fixed entries plus Alpha's entry.
                 Assert.Equal(3, pending.DropDownItems.Count)
             End Sub)
    End Sub
End Class
