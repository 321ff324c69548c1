' Runs a tray application that lists Windows services, grouped as set in an XML file beside the
' executable, and offers start, restart, pause and stop actions for each service and for each
' group. Main sets up the tray icon, fills allServices from the machine, builds the tray menu from
' settings, checks for updates, starts the scheduler and then runs a message loop with no main
' form. settings is filled by getSettings when the module initializes, so the document exists
' before buildMenu reads it. Menu items carry their targets in Tag or in a ToolStripServiceItem:
' group items hold the mustHaveAll text, group action items hold their group item, and scheduler
' actions hold a ScheduleItem.
Imports System.ServiceProcess
Module eldeTix
    ''' <summary>
    ''' Keyed by each service's DisplayName. buildMenu looks up the XML "name" attribute here, so
    ''' that attribute has to hold the display name for the service to be found.
    ''' </summary>
    Public allServices As New Dictionary(Of String, ServiceController)
    Private notify As New NotifyIcon
    Private popTray As New ContextMenuStrip
    Public settings As Xml.XmlDocument = getSettings()
    Public scheduler As ScheduleManager
    ''' <summary>
    ''' WithEvents lets the Handles clause on UpdaterLog attach to whatever updater is assigned
    ''' here.
    ''' </summary>
    Private WithEvents AppUpdater As pelneroAppUpdater.Updater

    Public Sub Main()
        pelneroAppUpdater.Log.setStaticPort(8080)

        ' The icon starts with the unknown-state image, and double-clicking it opens ServiceForm1
        ' modally.
        notify.ContextMenuStrip = popTray
        notify.Icon = My.Resources.serviceunknown
        notify.Visible = True
        AddHandler notify.DoubleClick, AddressOf TrayDoubleClick

        ' This has to run before buildMenu, which only adds services it finds in allServices.
        getAllServices()
        ' buildMenu returns False when no configured service exists on this machine, as on a first
        ' run with the empty settings file, so the configuration form opens modally before the
        ' message loop starts.
        If buildMenu() = False Then
            Dim config As New CreateConfigForm
            config.ShowDialog()
        End If

        AppUpdater = New pelneroAppUpdater.Updater(My.Settings.ManifestUrl, My.Settings.LastVersionCheck, Globalization.CultureInfo.CurrentCulture.Name)
        AddHandler AppUpdater.NewManifestUrl, AddressOf SaveNewManifestUrl
        AppUpdater.CheckUpdates(True)
        ' The check date is stored only after CheckUpdates returns, so the next start passes
        ' today's date to the updater.
        My.Settings.LastVersionCheck = Date.Today
        ' Stored even when unchanged: Mono saves a setting still at its default as empty, which
        ' would leave the next check without an address.
        My.Settings.ManifestUrl = AppUpdater.ManifestUrl
        My.Settings.Save()

        startScheduler()

        ' Runs without a form, so the loop ends only when ExitApplication calls Application.Exit.
        Application.Run()
    End Sub

    Private Sub startScheduler()
        scheduler = New ScheduleManager
        scheduler.Start()
    End Sub

    ''' <summary>
    ''' Stores the updater's current ManifestUrl rather than the url argument, and saves it at once.
    ''' </summary>
    Public Sub SaveNewManifestUrl(ByVal url As String)
        My.Settings.ManifestUrl = AppUpdater.ManifestUrl
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the whole tray menu. For each group it adds an "All" submenu of group
    ''' actions, a separator and one item per service found, then adds the scheduler submenu,
    ''' configuration, About and Exit. It returns True once any configured service is found on the
    ''' machine.
    ''' </summary>
    Public Function buildMenu() As Boolean
        Dim blnRetVal As Boolean = False
        Dim allToolStripMenuItem As ToolStripMenuItem
        Dim smItem As ToolStripServiceItem
        popTray.Items.Clear()
        ' Each ServiceGroup needs "name" and "mustHaveAll" attributes. If either is missing,
        ' Attributes returns Nothing and .Value throws.
        For Each group As Xml.XmlNode In settings.DocumentElement.SelectNodes("./ServiceGroup")
            Dim groupTsmi As ToolStripMenuItem
            groupTsmi = popTray.Items.Add(group.Attributes("name").Value)
            AddHandler groupTsmi.DropDownOpening, AddressOf ShowServices
            ' The raw attribute text is kept here and turned into a Boolean by CBool below, so it
            ' must read as a Boolean, such as "true" or "false".
            groupTsmi.Tag = group.Attributes("mustHaveAll").Value

            allToolStripMenuItem = New ToolStripMenuItem(My.Resources.GuiStrings.All)
            allToolStripMenuItem.Tag = groupTsmi
            groupTsmi.DropDownItems.Add(allToolStripMenuItem)

            groupTsmi.DropDownItems.Add(New ToolStripSeparator)

            ' Builds the group actions inside the "All" item. Those actions receive groupTsmi and
            ' act on the service items added to its dropdown below.
            AddGroupServiceManagement(allToolStripMenuItem, groupTsmi)
            For Each sxml As Xml.XmlNode In group.SelectNodes("./Service")
                ' The service is found by its "name" attribute. "displayName" only supplies the
                ' caption.
                If allServices.ContainsKey(sxml.Attributes("name").Value) Then
                    smItem = New ToolStripServiceItem(sxml.Attributes("displayName").Value, allServices(sxml.Attributes("name").Value))
                    groupTsmi.DropDownItems.Add(smItem)
                    AddServiceManagement(smItem)
                    blnRetVal = True
                ElseIf CBool(groupTsmi.Tag) Then
                    ' Where mustHaveAll is true, one missing service hides the whole group and skips
                    ' its remaining services. Items already added stay in the hidden group, and
                    ' blnRetVal may already be True from them. Otherwise it is only left out.
                    groupTsmi.Visible = False
                    Exit For
                End If
            Next
        Next
        popTray.Items.Add(New ToolStripSeparator)
        Dim schedTsmi As New ToolStripMenuItem(My.Resources.GuiStrings.SchedulerCaption)
        popTray.Items.Add(schedTsmi)
        AddHandler schedTsmi.DropDownOpening, AddressOf ShowPendingStartups
        Dim smiCreateScheduler As New ToolStripMenuItem(My.Resources.GuiStrings.CreateConfigurationCaption)
        schedTsmi.DropDownItems.Add(smiCreateScheduler)
        AddHandler smiCreateScheduler.Click, AddressOf CreateSchedulerForm
        ' This separator and the create item make a fixed head of two entries, which
        ' ShowPendingStartups keeps when it rebuilds the list.
        schedTsmi.DropDownItems.Add(New ToolStripSeparator)

        popTray.Items.Add(New ToolStripSeparator)

        Dim smiCreateConfig As New ToolStripMenuItem(My.Resources.GuiStrings.CreateConfigurationCaption)
        popTray.Items.Add(smiCreateConfig)
        AddHandler smiCreateConfig.Click, AddressOf CreateConfigForm
        Dim smiAbout As New ToolStripMenuItem(My.Resources.GuiStrings.MnuAbout)
        popTray.Items.Add(smiAbout)
        AddHandler smiAbout.Click, AddressOf AboutApplication
        Dim smiExit As New ToolStripMenuItem(My.Resources.GuiStrings.MnuExit)
        popTray.Items.Add(smiExit)
        AddHandler smiExit.Click, AddressOf ExitApplication
        Return blnRetVal
    End Function

    Private Sub CreateSchedulerForm()
        Dim sForm As New SchedulerForm(scheduler)
        sForm.ShowDialog()
    End Sub

    Private Sub CreateConfigForm()
        Dim cf As New CreateConfigForm
        cf.ShowDialog()
    End Sub

    Private Sub UpdaterLog(ByVal message As String) Handles AppUpdater.UpdaterLog
        pelneroAppUpdater.Log.Msg(message)
    End Sub

    Private Sub TrayDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        Dim sForm As New ServiceForm1
        sForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The clicked item's Tag is the group item. Its dropdown is walked top to bottom, and each
    ''' service item is passed to StartClicked as if it had been clicked. StartService reports its
    ''' own failures in a message box per service, so errorNames collects only exceptions that get
    ''' past it.
    ''' </summary>
    Private Sub GroupStartClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim groupToolStripMenuItem As ToolStripMenuItem = CType(clickedItem.Tag, ToolStripMenuItem)
        Dim errorNames As New System.Text.StringBuilder
        For Each Item In groupToolStripMenuItem.DropDownItems
            If TypeOf (Item) Is ToolStripServiceItem Then
                Try
                    StartClicked(Item, e)
                Catch ex As Exception
                    Dim us As ToolStripServiceItem = CType(Item, ToolStripServiceItem)
                    errorNames.AppendLine(us.MyService.DisplayName)
                End Try
            End If
        Next
        If errorNames.Length > 0 Then
            MessageBox.Show(errorNames.ToString & " failed to start.", "eldeTix", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub GroupStopClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim groupToolStripMenuItem As ToolStripMenuItem = CType(clickedItem.Tag, ToolStripMenuItem)
        Dim errorNames As New System.Text.StringBuilder
        ' The walk runs bottom to top, so services stop in the reverse of the order in which
        ' GroupStartClicked starts them. For a group listing A, B, C, start runs A, B, C and stop
        ' runs C, B, A.
        For toolStripLoop = groupToolStripMenuItem.DropDownItems.Count - 1 To 0 Step -1
            Dim Item As Object = groupToolStripMenuItem.DropDownItems.Item(toolStripLoop)
            If TypeOf (Item) Is ToolStripServiceItem Then
                Try
                    StopClicked(Item, e)
                Catch ex As Exception
                    Dim us As ToolStripServiceItem = CType(Item, ToolStripServiceItem)
                    errorNames.AppendLine(us.MyService.DisplayName)
                End Try
            End If
        Next
        If errorNames.Length > 0 Then
            MessageBox.Show(errorNames.ToString & " failed to stop.", "eldeTix", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub GroupPauseClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim clickedItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim groupToolStripMenuItem As ToolStripMenuItem = CType(clickedItem.Tag, ToolStripMenuItem)
        Dim errorNames As New System.Text.StringBuilder
        ' Pauses in the same reverse order as GroupStopClicked.
        For toolStripLoop = groupToolStripMenuItem.DropDownItems.Count - 1 To 0 Step -1
            Dim Item As Object = groupToolStripMenuItem.DropDownItems.Item(toolStripLoop)
            If TypeOf (Item) Is ToolStripServiceItem Then
                Try
                    PauseClicked(Item, e)
                Catch ex As Exception
                    Dim us As ToolStripServiceItem = CType(Item, ToolStripServiceItem)
                    errorNames.AppendLine(us.MyService.DisplayName)
                End Try
            End If
        Next
        If errorNames.Length > 0 Then
            MessageBox.Show(errorNames.ToString & " failed to pause.", "eldeTix", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' Both calls read the group from sender.Tag, so passing the same sender works. Every stop,
    ''' each waiting up to 15 seconds, finishes before any start begins.
    ''' </summary>
    Private Sub GroupRestartClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        GroupStopClicked(sender, e)
        GroupStartClicked(sender, e)
    End Sub

    ''' <summary>
    ''' Runs as a group dropdown opens. ServiceController caches Status, so Refresh is needed to
    ''' show the current state. Only direct service items are updated, and the type check skips the
    ''' "All" item and the separator.
    ''' </summary>
    Private Sub ShowServices(ByVal sender As Object, ByVal e As EventArgs)
        Dim groupTsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        For Each Item In groupTsmi.DropDownItems
            If TypeOf (Item) Is ToolStripServiceItem Then
                Dim tssi As ToolStripServiceItem = CType(Item, ToolStripServiceItem)
                tssi.MyService.Refresh()
                Select Case tssi.MyService.Status
                    Case ServiceControllerStatus.Running
                        tssi.Image = My.Resources.servicerunning.ToBitmap
                    Case ServiceControllerStatus.Stopped
                        tssi.Image = My.Resources.servicestopped.ToBitmap
                    Case ServiceControllerStatus.Paused
                        tssi.Image = My.Resources.servicepaused.ToBitmap
                    Case ServiceControllerStatus.StartPending
                        tssi.Image = My.Resources.pending.ToBitmap
                    Case ServiceControllerStatus.ContinuePending
                        tssi.Image = My.Resources.pending.ToBitmap
                    Case ServiceControllerStatus.StopPending
                        tssi.Image = My.Resources.pending.ToBitmap
                    Case ServiceControllerStatus.PausePending
                        tssi.Image = My.Resources.pending.ToBitmap
                End Select
            End If
        Next
    End Sub

    Private Sub HeadClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim service As ToolStripServiceItem = CType(sender, ToolStripServiceItem)
        Dim svcProps As New ServiceProperties(service.MyService)
        svcProps.ShowDialog()
    End Sub

    ''' <summary>
    ''' Called both from a menu click and from GroupStartClicked, which passes a service item as the
    ''' sender.
    ''' </summary>
    Private Sub StartClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim service As ToolStripServiceItem = CType(sender, ToolStripServiceItem)
        eldeTix.StartService(service.MyService)
    End Sub

    ''' <summary>
    ''' Start returns without waiting for Running, so an error shows only if the start request
    ''' itself throws.
    ''' </summary>
    Public Sub StartService(ByVal service As ServiceController)
        Try
            service.Start()
        Catch ex As Exception
            MessageBox.Show(service.DisplayName & " failed to start.", "eldeTix", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub PauseClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim service As ToolStripServiceItem = CType(sender, ToolStripServiceItem)
        eldeTix.PauseService(service.MyService)
    End Sub

    ''' <summary>
    ''' Pause throws for a service that is not running or cannot pause, and the error is shown here
    ''' rather than passed on.
    ''' </summary>
    Public Sub PauseService(ByVal service As ServiceController)
        Try
            service.Pause()
        Catch ex As Exception
            MessageBox.Show(service.DisplayName & " failed to pause.", "eldeTix", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub StopClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim service As ToolStripServiceItem = CType(sender, ToolStripServiceItem)
        eldeTix.StopService(service.MyService)
    End Sub

    Public Sub StopService(ByVal service As ServiceController)
        Try
            ' Services that are Stopped are left alone; any other state, Paused and pending ones
            ' included, gets Stop.
            If service.Status <> ServiceControllerStatus.Stopped Then
                service.Stop()
                ' If the service isn't Stopped within 15 seconds, WaitForStatus throws and the
                ' failure box is shown, even though the stop request was sent.
                service.WaitForStatus(ServiceControllerStatus.Stopped, New TimeSpan(0, 0, 15))
            End If
        Catch ex As Exception
            MessageBox.Show(service.DisplayName & " failed to stop.", "eldeTix", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub RestartClicked(ByVal sender As Object, ByVal e As EventArgs)
        Dim service As ToolStripServiceItem = CType(sender, ToolStripServiceItem)
        eldeTix.RestartService(service.MyService)
    End Sub

    ''' <summary>
    ''' StopService and StartService catch their own errors, so a failed or timed-out stop still
    ''' leads to the start attempt. The outer Try catches only what those two calls let through.
    ''' </summary>
    Public Sub RestartService(ByVal service As ServiceController)
        Try
            eldeTix.StopService(service)
            eldeTix.StartService(service)
        Catch ex As Exception
            MessageBox.Show(service.DisplayName & " failed to restart.", "eldeTix", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    Private Sub AboutApplication()
        Dim aboutForm As New AboutForm
        aboutForm.ShowDialog()
    End Sub

    Private Sub ExitApplication()
        ' The tray icon is taken down first: left up, it stays in the tray, and its finalizer removes
        ' it only after the message loop has ended, which can crash or hang the exit.
        notify.Visible = False
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Each service item gets a submenu: a head entry that opens the properties dialog, a
    ''' separator, then Start, Restart, Pause and Stop in that order. Every entry is a
    ''' ToolStripServiceItem holding the same ServiceController, which lets the click handlers read
    ''' the service straight from the sender.
    ''' </summary>
    Private Sub AddServiceManagement(ByVal parent As ToolStripServiceItem)
        Dim headTSMI As New ToolStripServiceItem(parent.Text, parent.MyService)
        headTSMI.Image = My.Resources.information
        parent.DropDownItems.Add(headTSMI)
        AddHandler headTSMI.Click, AddressOf HeadClicked

        parent.DropDownItems.Add(New ToolStripSeparator)

        Dim startTSMI As New ToolStripServiceItem(My.Resources.GuiStrings.Start, parent.MyService)
        Dim restTSMI As New ToolStripServiceItem(My.Resources.GuiStrings.Restart, parent.MyService)
        Dim stopTSMI As New ToolStripServiceItem(My.Resources.GuiStrings.Stopx, parent.MyService)
        Dim paustsmi As New ToolStripServiceItem(My.Resources.GuiStrings.Pause, parent.MyService)

        startTSMI.Image = My.Resources.control_play_blue
        restTSMI.Image = My.Resources.control_repeat_blue
        stopTSMI.Image = My.Resources.control_end_blue
        paustsmi.Image = My.Resources.control_pause_blue

        parent.DropDownItems.Add(startTSMI)
        parent.DropDownItems.Add(restTSMI)
        parent.DropDownItems.Add(paustsmi)
        parent.DropDownItems.Add(stopTSMI)

        AddHandler startTSMI.Click, AddressOf StartClicked
        AddHandler stopTSMI.Click, AddressOf StopClicked
        AddHandler paustsmi.Click, AddressOf PauseClicked
        AddHandler restTSMI.Click, AddressOf RestartClicked

    End Sub

    ''' <summary>
    ''' parent is the group's "All" item. The head entry shows the group name and has no handler.
    ''' Each action stores groupParent in Tag, which the Group*Clicked handlers cast back in order
    ''' to walk the group's service items.
    ''' </summary>
    Private Sub AddGroupServiceManagement(ByVal parent As ToolStripMenuItem, ByVal groupParent As ToolStripMenuItem)

        Dim headTSMI As New ToolStripMenuItem(groupParent.Text)
        parent.DropDownItems.Add(headTSMI)
        parent.DropDownItems.Add(New ToolStripSeparator)

        Dim startTSMI As New ToolStripMenuItem(My.Resources.GuiStrings.Start)
        Dim restTSMI As New ToolStripMenuItem(My.Resources.GuiStrings.Restart)
        Dim paustsmi As New ToolStripMenuItem(My.Resources.GuiStrings.Pause)
        Dim stopTSMI As New ToolStripMenuItem(My.Resources.GuiStrings.Stopx)

        startTSMI.Tag = groupParent
        restTSMI.Tag = groupParent
        stopTSMI.Tag = groupParent
        paustsmi.Tag = groupParent

        startTSMI.Image = My.Resources.control_play_blue
        restTSMI.Image = My.Resources.control_repeat_blue
        stopTSMI.Image = My.Resources.control_end_blue
        paustsmi.Image = My.Resources.control_pause_blue

        parent.DropDownItems.Add(startTSMI)
        parent.DropDownItems.Add(restTSMI)
        parent.DropDownItems.Add(paustsmi)
        parent.DropDownItems.Add(stopTSMI)

        AddHandler startTSMI.Click, AddressOf GroupStartClicked
        AddHandler stopTSMI.Click, AddressOf GroupStopClicked
        AddHandler paustsmi.Click, AddressOf GroupPauseClicked
        AddHandler restTSMI.Click, AddressOf GroupRestartClicked

    End Sub

    ''' <summary>
    ''' Adds a backslash only when StartupPath lacks one, then creates a minimal document if the
    ''' file is missing. Load throws on malformed XML. This runs during module initialization, so
    ''' such an error would surface as a TypeInitializationException when the module is first used.
    ''' </summary>
    Private Function getSettings() As Xml.XmlDocument
        Dim configFile As String = Application.StartupPath
        If configFile.EndsWith("\") Then
            configFile &= "ExpectedServices.xml"
        Else
            configFile &= "\ExpectedServices.xml"
        End If
        If My.Computer.FileSystem.FileExists(configFile) = False Then
            WriteEmptySettings(configFile)
        End If
        Dim xmlDoc As New Xml.XmlDocument
        xmlDoc.Load(configFile)
        Return xmlDoc
    End Function

    ''' <summary>
    ''' Builds the same path as getSettings and writes the in-memory settings document back over the
    ''' file.
    ''' </summary>
    Public Sub SaveSettings()
        Dim configFile As String = Application.StartupPath
        If configFile.EndsWith("\") Then
            configFile &= "ExpectedServices.xml"
        Else
            configFile &= "\ExpectedServices.xml"
        End If
        settings.Save(configFile)

    End Sub

    Private Sub getAllServices()
        For Each service As ServiceProcess.ServiceController In System.ServiceProcess.ServiceController.GetServices
            ' Dictionary.Add throws on a duplicate key, so two services with the same display name
            ' would stop this loop. Calling it a second time would also throw, since every key is
            ' already present.
            allServices.Add(service.DisplayName, service)
        Next
    End Sub

    ''' <summary>
    ''' An empty root holds no ServiceGroup, so buildMenu adds no groups and returns False, which
    ''' makes Main open the configuration form.
    ''' </summary>
    Private Sub WriteEmptySettings(ByVal fileName As String)
        Dim settingsXml As String = "<?xml version=""1.0"" encoding=""utf-8"" ?>" & _
            "<ExpectedServices>" & _
            "</ExpectedServices>"
        My.Computer.FileSystem.WriteAllText(fileName, settingsXml, False)
    End Sub

    ''' <summary>
    ''' Runs as the scheduler submenu opens. It keeps the first two entries (the create item and its
    ''' separator), removes the rest and lists the current pending items again. With five entries,
    ''' the loop removes indexes 4, 3 and 2.
    ''' </summary>
    Private Sub ShowPendingStartups(ByVal sender As Object, ByVal e As EventArgs)
        Dim groupTsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If groupTsmi.DropDownItems.Count > 2 Then
            For i = groupTsmi.DropDownItems.Count - 1 To 2 Step -1
                groupTsmi.DropDownItems.RemoveAt(i)
            Next
        End If
        For Each schI As ScheduleItem In scheduler.scheduleItemsToRun
            ' The caption shows the minutes left, Delay minus tickCount, directly followed by App.
            ' A Delay of 10 with a tickCount of 3 gives "(7 min)" and then the App text.
            Dim tsmi As ToolStripMenuItem = groupTsmi.DropDownItems.Add("(" & (schI.Delay - schI.tickCount) & " min)" & schI.App)

            Dim smstart As ToolStripMenuItem = tsmi.DropDownItems.Add(My.Resources.GuiStrings.Start, My.Resources.control_play_blue)
            smstart.Tag = schI
            AddHandler smstart.Click, AddressOf StartDelayedItem

            Dim m As ToolStripMenuItem = tsmi.DropDownItems.Add(My.Resources.GuiStrings.Stopx, My.Resources.cross)
            m.Tag = schI
            AddHandler m.Click, AddressOf RemoveDelayedItem
        Next
    End Sub

    ''' <summary>
    ''' Takes the item out of the scheduler's pending list. The menu shows the change the next time
    ''' ShowPendingStartups rebuilds it.
    ''' </summary>
    Private Sub RemoveDelayedItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        scheduler.scheduleItemsToRun.Remove(CType(tsmi.Tag, ScheduleItem))
    End Sub

    Private Sub StartDelayedItem(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim tsmi As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' Tag is typed Object, so Start is bound at run time to the ScheduleItem that
        ' ShowPendingStartups stored there.
        tsmi.Tag.Start()
    End Sub

End Module
