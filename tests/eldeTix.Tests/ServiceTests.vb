''' <summary>
''' Drives the tray's service menus against a status table file that NewTable creates and the tests
''' rewrite, where each row holds a short name, a service name and a status. Config installs one
''' group G listing Alpha as First and Beta as Second, and each submenu is found by that display
''' name. Closing runs a click and returns the message boxes it left, so an empty result means no
''' failure was reported, and StatusIn reads a row's status back after each click.
''' </summary>
Public Class ServiceTests
    Private Const Group As String = "<ServiceGroup name=""G"" mustHaveAll=""true""><Service name=""Alpha"" displayName=""First"" /><Service name=""Beta"" displayName=""Second"" /></ServiceGroup>"

    <Fact>
    Public Sub A_service_submenu_starts_pauses_restarts_and_stops_it_and_tells_of_a_failure()
        OnUi(Sub()
                 Dim table = NewTable("A|Alpha|Stopped", "B|Beta|Stopped")
                 Config(Group)
                 Dim service = Item(Item(StartMenu().Items, "G").DropDownItems, "First")
                 ' Each entry is a menu action and the status row A must show after it; the steps
                 ' run in order on the same service, so each one starts from the status the
                 ' previous one left.
                 For Each action In {"Start|Running", "Pause|Paused", "Restart|Running", "Stop|Stopped"}
                     Dim parts = action.Split("|"c)
                     Assert.Empty(Closing(Sub() Item(service.DropDownItems, parts(0)).PerformClick()))
                     Assert.Equal(parts(1), StatusIn(table, "A"))
                 Next
                 ' The loop ends with Alpha Stopped, so this Start makes it Running, and starting
                 ' it again is what yields the single failure box.
                 Item(service.DropDownItems, "Start").PerformClick()
                 Dim boxes = Closing(Sub() Item(service.DropDownItems, "Start").PerformClick())
                 Assert.Equal("Alpha failed to start.", MessageText(Assert.Single(boxes)))
             End Sub)
    End Sub

    <Fact>
    Public Sub StopService_leaves_stopped_services_alone_and_stops_paused_and_pending_ones()
        OnUi(Sub()
                 ' Config is not called here: StopService is driven directly on each controller,
                 ' and the check below expects rows A, B and C to end Stopped, whether they began
                 ' Stopped, Paused or StartPending.
                 Dim table = NewTable("A|Alpha|Stopped", "B|Beta|Paused", "C|Gamma|StartPending")
                 Dim boxes = Closing(Sub()
                                         For Each s In ServiceController.GetServices()
                                             eldeTix.StopService(s)
                                         Next
                                     End Sub)
                 Assert.Empty(boxes)
                 Assert.Equal({"Stopped", "Stopped", "Stopped"}, {"A", "B", "C"}.Select(Function(n) StatusIn(table, n)))
             End Sub)
    End Sub

    <Fact>
    Public Sub The_All_submenu_pauses_starts_stops_and_restarts_the_whole_group()
        OnUi(Sub()
                 Dim table = NewTable("A|Alpha|Running", "B|Beta|Running")
                 Config(Group)
                 Dim all = Item(Item(StartMenu().Items, "G").DropDownItems, "All")
                 For Each action In {"Pause|Paused", "Stop|Stopped", "Start|Running", "Restart|Running"}
                     Dim parts = action.Split("|"c)
                     Assert.Empty(Closing(Sub() Item(all.DropDownItems, parts(0)).PerformClick()))
                     ' Both rows must share the status named after each group action.
                     Assert.Equal({parts(1), parts(1)}, {StatusIn(table, "A"), StatusIn(table, "B")})
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub The_group_starts_in_configuration_order_and_stops_and_pauses_in_reverse()
        OnUi(Sub()
                 Dim table = NewTable("A|Alpha|Running", "B|Beta|Running")
                 Config(Group)
                 Dim all = Item(Item(StartMenu().Items, "G").DropDownItems, "All")
                 ' Beta leaves the machine: its failure shows how far the group has got.
                 For Each action In {"Stop|Running|Beta failed to stop. Running", "Pause|Running|Beta failed to pause. Running",
                                     "Start|Stopped|Beta failed to start. Running"}
                     Dim parts = action.Split("|"c)
                     ' Only A is left in the table, so Beta always fails, and A's status at that
                     ' moment shows the order. For Stop and Pause, A is still Running, so Beta
                     ' came first; for Start, A has already gone from Stopped to Running, so Alpha
                     ' came first.
                     File.WriteAllLines(table, {"A" & vbTab & "Alpha" & vbTab & parts(1)})
                     Dim seen As String = Nothing
                     Answering(Sub() Item(all.DropDownItems, parts(0)).PerformClick(),
                               Sub(f)
                                   ' The status is read while the box is open, so it reflects only
                                   ' the steps taken before Beta's failure.
                                   seen = MessageText(f) & " " & StatusIn(table, "A")
                                   f.Close()
                               End Sub)
                     Assert.Equal(parts(2), seen)
                 Next
             End Sub)
    End Sub
End Class
