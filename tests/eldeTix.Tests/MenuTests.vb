''' <summary>
''' Checks the tray menu built from an ExpectedServices configuration over a service table written
''' by NewTable. Each test runs on the UI thread through OnUi and builds the menu with StartMenu, or
''' by calling getAllServices and buildMenu itself. It then inspects group items, their
''' ToolStripServiceItem children, the properties window, the list of all services and the About
''' box, handling the windows the menu opens inside Answering. TwoServices is one group, Web, with
''' mustHaveAll true, showing Alpha as Web server and Beta as Database.
''' </summary>
Public Class MenuTests
    Private Const TwoServices As String = "<ServiceGroup name=""Web"" mustHaveAll=""true""><Service name=""Alpha"" displayName=""Web server"" /><Service name=""Beta"" displayName=""Database"" /></ServiceGroup>"

    <Fact>
    Public Sub buildMenu_returns_False_without_service_items_and_lists_each_group()
        OnUi(Sub()
                 NewTable("A|Alpha|Running", "B|Beta|Stopped")
                 Config("")
                 eldeTix.allServices.Clear()
                 CallModule("getAllServices")
                 ' With Config("") there are no groups and the test expects False. After
                 ' TwoServices is loaded it expects True.
                 Assert.False(eldeTix.buildMenu())

                 Config(TwoServices)
                 Assert.True(eldeTix.buildMenu())
                 Dim group = Item(Tray().Items, "Web")
                 Assert.True(group.Available)
                 ' The items carry the configured display names, not the names in the table.
                 Assert.Equal({"Web server", "Database"}, group.DropDownItems.OfType(Of ToolStripServiceItem).Select(Function(i) i.Text))
             End Sub)
    End Sub

    <Fact>
    Public Sub A_missing_service_hides_its_group_only_where_mustHaveAll_is_true()
        OnUi(Sub()
                 NewTable("A|Alpha|Running")
                 ' The second group copies TwoServices with "Web" and "true", quotes included,
                 ' replaced. Lax therefore gets mustHaveAll false, while "Web server" doesn't
                 ' match "Web" with its closing quote and stays as it is.
                 Config(TwoServices & TwoServices.Replace("""Web""", """Lax""").Replace("""true""", """false"""))
                 Dim tray = StartMenu()
                 ' Beta is absent from the table, so Web, which needs all its services, is hidden,
                 ' while Lax keeps only the Alpha item.
                 Assert.False(Item(tray.Items, "Web").Available)
                 Dim lax = Item(tray.Items, "Lax")
                 Assert.True(lax.Available)
                 Assert.Equal("Web server", Assert.Single(lax.DropDownItems.OfType(Of ToolStripServiceItem)).Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub Opening_a_group_refreshes_each_service_and_sets_its_image()
        OnUi(Sub()
                 Dim table = NewTable("A|Alpha|Running", "B|Beta|Stopped")
                 Config(TwoServices)
                 Dim group = Item(StartMenu().Items, "Web")
                 ' Alpha's row turns Paused only after the menu is built, so the Paused status can
                 ' only come from a refresh when the group opens.
                 File.WriteAllText(table, File.ReadAllText(table).Replace("Running", "Paused"))
                 Open(group)
                 Dim items = group.DropDownItems.OfType(Of ToolStripServiceItem).ToArray()
                 Assert.Equal(ServiceControllerStatus.Paused, items(0).MyService.Status)
                 Assert.All(items, Sub(i) Assert.NotNull(i.Image))
             End Sub)
    End Sub

    <Fact>
    Public Sub The_head_of_a_service_submenu_shows_its_properties()
        OnUi(Sub()
                 Dim table = NewTable("A|Alpha|Running", "B|Beta|Stopped")
                 Config(TwoServices)
                 ' The service submenu is found by its display name. Its first item opens
                 ' ServiceProperties, whose Load calls Refresh, so the status changed on the next
                 ' line is what shows.
                 Dim service = Item(Item(StartMenu().Items, "Web").DropDownItems, "Web server")
                 File.WriteAllText(table, File.ReadAllText(table).Replace("Running", "Stopped"))
                 Dim shown As String = Nothing
                 Answering(Sub() service.DropDownItems(0).PerformClick(),
                           Sub(f)
                               Dim props = CType(f, ServiceProperties)
                               shown = props.lblServiceName.Text & " " & props.lblStatus.Text
                               props.btnOK.PerformClick()
                           End Sub)
                 Assert.Equal("A Stopped", shown)
             End Sub)
    End Sub

    <Fact>
    Public Sub A_double_click_on_the_tray_icon_lists_every_service()
        OnUi(Sub()
                 NewTable("A|Alpha|Running", "B|Beta|Stopped", "C|Gamma|Paused")
                 Dim rows As String() = Nothing
                 ' TrayDoubleClick gets a Nothing sender and empty event arguments. The window it
                 ' opens is ServiceForm1.
                 Answering(Sub() CallModule("TrayDoubleClick", Nothing, EventArgs.Empty),
                           Sub(f)
                               rows = CType(f, ServiceForm1).lvwServices.Items.Cast(Of ListViewItem) _
                                   .Select(Function(r) String.Join(" ", r.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(c) c.Text))).ToArray()
                               f.Close()
                           End Sub)
                 ' Each row reads display name, service name and status, the order in which
                 ' ServiceForm1 adds its subitems.
                 Assert.Equal({"Alpha A Running", "Beta B Stopped", "Gamma C Paused"}, rows)
             End Sub)
    End Sub

    <Fact>
    Public Sub About_shows_its_texts_and_swallows_a_browser_failure()
        OnUi(Sub()
                 NewTable("A|Alpha|Running")
                 Config("")
                 Dim text As String = Nothing
                 Answering(Sub() Item(StartMenu().Items, "About").PerformClick(),
                           Sub(f)
                               Dim about = CType(f, AboutForm)
                               ' Both buttons are clicked inside the answer, so an exception from
                               ' either would be caught by Answering and fail the test.
                               about.btnWebSite.PerformClick()
                               about.btnDonate.PerformClick()
                               text = about.Label1.Text & about.btnWebSite.Text
                               about.Button2.PerformClick()
                           End Sub)
                 Assert.Equal(Global.eldeTix.My.Resources.GuiStrings.AboutText & "Web Site", text)
             End Sub)
    End Sub
End Class
