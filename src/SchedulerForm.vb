''' <summary>
''' Shows, adds, deletes and launches the schedule items of the ScheduleManager handed to the
''' constructor. On load it sets label texts from resources, fills the service combo with installed
''' services and lists the existing items, each row's Tag holding its ScheduleItem. Add and delete
''' change both the list view and scheduler.scheduleItems and then call Save. Double-clicking a row
''' calls Start on that row's item.
''' </summary>
Public Class SchedulerForm
    Private scheduler As ScheduleManager

    Public Sub New(ByVal sm As ScheduleManager)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        scheduler = sm
    End Sub
    Private Sub SchedulerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetGuiStrings()
        LoadServices()
        ShowScheduleItems()
    End Sub
    Private Sub LoadServices()
        cboService.Items.Clear()
        Dim s As System.ServiceProcess.ServiceController
        ' The combo lists display names, so a service entry stores a display name as its App.
        For Each s In System.ServiceProcess.ServiceController.GetServices()
            cboService.Items.Add(s.DisplayName)
        Next
    End Sub

    Private Sub btnArguments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Columns run App, Arg, AppType, Delay. The Tag lets delete and double-click get the item
    ''' back.
    ''' </summary>
    Private Sub ShowScheduleItems()
        For Each si As ScheduleItem In scheduler.scheduleItems
            Dim lvi As New ListViewItem
            lvi.Text = si.App
            lvi.SubItems.Add(si.Arg)
            lvi.SubItems.Add(si.AppType)
            lvi.SubItems.Add(si.Delay.ToString)
            lvi.Tag = si
            lstApps.Items.Add(lvi)
        Next
    End Sub
    Private Sub SetGuiStrings()
        lblArguments.Text = My.Resources.GuiStrings.Arguments
        lblExecutble.Text = My.Resources.GuiStrings.Path
        boxExecutable.Text = My.Resources.GuiStrings.Executable
        boxService.Text = My.Resources.GuiStrings.Service
        lblName.Text = My.Resources.GuiStrings.ServiceName
        lblMinutes.Text = My.Resources.GuiStrings.Minutes
        lblDelay.Text = My.Resources.GuiStrings.Delay
        btnDelete.Text = My.Resources.GuiStrings.Delete
        btnAdd.Text = My.Resources.GuiStrings.Add
    End Sub

    ''' <summary>
    ''' Both option handlers run the same two lines, so each box's enabled state follows its own
    ''' option whichever event fires.
    ''' </summary>
    Private Sub opExecutable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opExecutable.CheckedChanged
        boxExecutable.Enabled = opExecutable.Checked
        boxService.Enabled = opService.Checked
    End Sub

    Private Sub opService_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opService.CheckedChanged
        boxExecutable.Enabled = opExecutable.Checked
        boxService.Enabled = opService.Checked
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim si As New ScheduleItem
        ' Executables keep the typed arguments and get type "App". Services get an empty argument
        ' and type "Svc", taking the combo's text, which may be typed rather than picked.
        If opExecutable.Checked = True Then
            si.App = txtExecutable.Text
            si.Arg = txtArguments.Text
            si.AppType = "App"
        Else
            si.App = cboService.Text
            si.Arg = ""
            si.AppType = "Svc"
        End If
        ' The delay control holds a Decimal. Convert.ToInt32 rounds half to even, so 2.5 becomes
        ' 2.
        si.Delay = Convert.ToInt32(numDelay.Value)
        Dim lvi As New ListViewItem
        lvi.Text = si.App
        lvi.SubItems.Add(si.Arg)
        lvi.SubItems.Add(si.AppType)
        lvi.SubItems.Add(si.Delay.ToString)
        lvi.Tag = si
        lstApps.Items.Add(lvi)
        ' Saving after each add keeps the stored list in step with the view.
        scheduler.scheduleItems.Add(si)
        scheduler.Save()
    End Sub

    Private Sub lstApps_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstApps.DoubleClick
        If lstApps.SelectedItems.Count > 0 Then
            ' Only the first selected row is used.
            Dim si As ScheduleItem = lstApps.SelectedItems(0).Tag
            si.Start()
        End If
    End Sub

    Private Sub btnExecutable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecutable.Click
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            txtExecutable.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lstApps.SelectedItems.Count > 0 Then
            Dim si As ScheduleItem = lstApps.SelectedItems(0).Tag
            scheduler.scheduleItems.Remove(si)
            ' The row is removed by its index, while the list entry was removed by the object
            ' reference taken from the Tag.
            lstApps.Items.RemoveAt(lstApps.SelectedIndices(0))
            scheduler.Save()
        End If
    End Sub

End Class
