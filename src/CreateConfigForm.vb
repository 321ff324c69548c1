' Edits the service groups held in eldeTix.settings, where each ServiceGroup element has name and
' mustHaveAll attributes and holds Service elements with displayName and name attributes. The left
' list shows installed services by display name, the combo box lists groups, and the list view
' shows the Service elements of the group picked in the combo box. Picking a group runs
' ShowServicesInGroup, which sets the shared currentGroup field, and adding, removing, renaming
' and reordering services all act on that element. Most edits call eldeTix.SaveSettings at once,
' and closing the form saves again and calls eldeTix.buildMenu.
Imports System.ServiceProcess
Imports System.Xml

Public Class CreateConfigForm

    ''' <summary>
    ''' The ServiceGroup element shown in the list view; Nothing until a group is added or shown,
    ''' and every service edit reads or changes its children.
    ''' </summary>
    Private currentGroup As XmlElement = Nothing

    Private Sub CreateConfigForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetGuiStrings()
        ShowAllServices()
        ShowGroups()
        ' Setting the index raises SelectedIndexChanged, which fills the list view and sets
        ' currentGroup; with no groups nothing is selected and the label keeps the NoneSelected
        ' text from SetGuiStrings.
        If cboGroups.Items.Count > 0 Then
            cboGroups.SelectedIndex = 0
        End If
    End Sub

    Private Sub SetGuiStrings()
        Me.lblAllServices.Text = My.Resources.GuiStrings.AvailableServices
        Me.lblServicesInGroup.Text = String.Format( _
          My.Resources.GuiStrings.ServicesInGroup, _
          My.Resources.GuiStrings.NoneSelected)
        Me.lblGroups.Text = My.Resources.GuiStrings.Groups
        Me.btnClose.Text = My.Resources.GuiStrings.Close
        Me.chDisplayName.Text = My.Resources.GuiStrings.DisplayName
        Me.chName.Text = My.Resources.GuiStrings.ServiceName
        Me.chkMustHaveAll.Text = My.Resources.GuiStrings.MustHaveAll
        Me.Text = My.Resources.GuiStrings.CreateConfigurationCaption
    End Sub

    Private Sub ShowAllServices()
        Me.lstAllServices.Items.Clear()
        Dim services As ServiceController() = ServiceController.GetServices
        For Each service As ServiceController In services
            ' Only display names are listed, so MoveRight receives a display name and never the
            ' service's own name.
            lstAllServices.Items.Add(service.DisplayName)
        Next
    End Sub

    Private Sub btnRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRight.Click
        If lstAllServices.SelectedItem Is Nothing Then
            Exit Sub
        End If
        MoveRight(lstAllServices.SelectedItem.ToString())
    End Sub

    Private Sub MoveRight(ByVal service As String)
        Dim display As ListViewItem
        Dim item As XmlElement
        Dim attr As XmlAttribute
        ' Both columns and both attributes get the same string, so a new row has name equal to
        ' displayName until its label is edited.
        display = New ListViewItem(service)
        display.SubItems.Add(service)
        lvwServicesInGroup.Items.Add(display)
        item = eldeTix.settings.CreateElement("Service")
        attr = eldeTix.settings.CreateAttribute("displayName")
        attr.Value = service
        item.Attributes.Append(attr)
        attr = eldeTix.settings.CreateAttribute("name")
        attr.Value = service
        item.Attributes.Append(attr)
        ' currentGroup must not be Nothing here; the controls that call this are disabled when the
        ' combo box selection goes to -1. Adding a service already in the group creates a second
        ' element with the same name.
        currentGroup.AppendChild(item)
        eldeTix.SaveSettings()
    End Sub

    Private Sub lstAllServices_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAllServices.DoubleClick
        If lstAllServices.SelectedItem Is Nothing Then
            Exit Sub
        End If
        MoveRight(lstAllServices.SelectedItem.ToString())
    End Sub

    Private Sub cboGroups_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGroups.SelectedIndexChanged
        ' With no group selected, the lists and move buttons are disabled; btnUp and btnDown stay
        ' enabled but do nothing, because the cleared list view makes GetSelectedService return
        ' Nothing.
        If cboGroups.SelectedIndex = - 1 Then
            btnRight.Enabled = false
            btnLeft.Enabled = false
            lstAllServices.enabled = false
            lvwServicesInGroup.Enabled = False
            lblServicesInGroup.Text = ""
            lvwServicesInGroup.Items.Clear()
        Else
            btnRight.Enabled = true
            btnLeft.Enabled = true
            lstAllServices.Enabled = true
            lvwServicesInGroup.Enabled = True
        lblServicesInGroup.Text = String.Format(My.Resources.GuiStrings.ServicesInGroup, cboGroups.SelectedItem.ToString)
            ShowServicesInGroup()
        End if
    End Sub

    Private Sub chkMustHaveAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMustHaveAll.CheckedChanged
        If currentGroup IsNot Nothing Then
            ' XmlConvert writes "true" or "false", which ShowServicesInGroup reads back with
            ' CType. Nothing is saved here, so the value reaches disk with the next SaveSettings
            ' call, at latest in FormClosing.
            currentGroup.Attributes("mustHaveAll").Value = XmlConvert.ToString(chkMustHaveAll.Checked)
        End If
    End Sub

    Private Sub btnAddGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddGroup.Click
        Dim name As String
        name = cboGroups.Text
        ' A name already in the combo box adds nothing and only selects that group; Contains
        ' compares the exact string.
        If Not cboGroups.Items.Contains(cboGroups.Text) Then
            cboGroups.Items.Add(name)
            dim child As XmlElement
            child = eldeTix.settings.CreateElement("ServiceGroup")
            Dim attr As XmlAttribute
            attr = eldeTix.settings.CreateAttribute("name")
            attr.Value = name
            child.Attributes.Append(attr)
            attr = eldeTix.settings.CreateAttribute("mustHaveAll")
            attr.Value = XmlConvert.ToString(False)
            child.Attributes.Append(attr)
            eldeTix.settings.DocumentElement.AppendChild(child)
            eldeTix.SaveSettings()
            currentGroup = child
        End If
        ' FindString picks the first item that starts with name, ignoring case; a changed index
        ' raises SelectedIndexChanged, which reloads the list view and sets currentGroup again
        ' from cboGroups.Text.
        cboGroups.SelectedIndex = cboGroups.FindString(name)
    End Sub

    private Sub ShowGroups()
        ' Items are added in document order, one per ServiceGroup child of the root element.
        For Each group As XmlNode In eldeTix.settings.DocumentElement.SelectNodes("./ServiceGroup")
            cboGroups.Items.Add(group.Attributes("name").Value)
        Next
    End Sub

    ''' <summary>
    ''' Finds the first ServiceGroup whose name equals the combo box text exactly and lists its
    ''' services in document order.
    ''' </summary>
    Private Sub ShowServicesInGroup()
        ' Remember, the topmost (descriptive) ListViewItem is SubItems(0)
        lvwServicesInGroup.Items.Clear()
        
        ' Names are compared as attribute values, so a quote in a name needs no escaping.
        Dim group As XmlElement = eldeTix.settings.DocumentElement.SelectNodes("ServiceGroup").Cast(Of XmlElement)().FirstOrDefault(Function(g) g.GetAttribute("name") = cboGroups.Text)
        ' currentGroup is set first: setting Checked raises CheckedChanged, which writes the flag
        ' into currentGroup.
        currentGroup = group
        chkMustHaveAll.Checked = CType(group.Attributes("mustHaveAll").Value, Boolean)
        For Each service As xmlNode In group.SelectNodes("./Service")
            ' Column 0 is the editable display name and column 1 the name that later lookups match
            ' on.
            Dim display As New ListViewItem(service.Attributes("displayName").Value)
            display.SubItems.Add(service.Attributes("name").Value)
            lvwServicesInGroup.Items.Add(display)
        Next
    End Sub

    Private Sub CreateConfigForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Saving first writes any mustHaveAll change, the one edit in this form not saved when it
        ' is made, before buildMenu is called.
        eldeTix.SaveSettings()
        eldeTix.buildMenu()
    End Sub

    private Sub lvwServicesInGroup_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvwServicesInGroup.AfterLabelEdit
        ' Save the new Display Name. An empty one takes the name value; a cancelled edit (Label is
        ' Nothing) keeps the display name as it was.
        If e.Label Is Nothing Then Exit Sub
        ' e.Item is the row index of the edited item.
        Dim item As ListViewItem = lvwServicesInGroup.Items.Item(e.Item)
        ' SubItems(1) holds the name, which does not change while the display name in SubItems(0)
        ' is edited. Only the shown group is searched, since a service may be in several groups.
        Dim node As XmlNode = currentGroup.SelectNodes("Service").Cast(Of XmlElement)().FirstOrDefault(Function(s) s.GetAttribute("name") = item.SubItems(1).Text)
        if String.IsNullOrEmpty(e.Label) Then
            node.Attributes("displayName").Value = item.SubItems(1).Text
        Else
            node.Attributes("displayName").Value = e.Label
        End If
        eldeTix.SaveSettings()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.close()
    End Sub

    private Sub btnLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLeft.Click
        If lvwServicesInGroup.SelectedItems.Count <= 0 Then
            ' Nothing to remove
            Exit Sub
        End If
        Dim display As listviewitem = lvwServicesInGroup.SelectedItems.Item(0)
        Dim service As XmlNode = GetSelectedService()
        ' Removes the element GetSelectedService matched; with two elements of the same name this
        ' is the first one, whichever row is selected.
        currentGroup.RemoveChild(service)
        display.Remove()           ' Remove from the listview
        eldeTix.SaveSettings()
    End Sub

    ''' <summary>
    ''' Returns Nothing when no row is selected, otherwise the first Service child of currentGroup
    ''' whose name matches the selected row's second column, so rows and elements are matched by
    ''' name, not by position.
    ''' </summary>
    private Function GetSelectedService() As XmlNode
        If lvwServicesInGroup.SelectedItems.Count <= 0 Then
            Return Nothing
        End If
        Dim item As ListViewItem = lvwServicesInGroup.SelectedItems.Item(0)
        ' Only the shown group is searched, since a service may be in several groups.
        Return currentGroup.SelectNodes("Service").Cast(Of XmlElement)().FirstOrDefault(Function(s) s.GetAttribute("name") = item.SubItems(1).Text)
    End Function

    Private Sub btnRemoveGroup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveGroup.Click
        Dim index As Integer
        index = cboGroups.SelectedIndex

        If index = -1 Then
            MessageBox.Show(My.Resources.GuiStrings.NoGroupSelected, "eldeTix", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The group is captured first because selecting index 0 below reruns ShowServicesInGroup,
        ' which points currentGroup at another group.
        Dim group As XmlElement = currentGroup
        cboGroups.Items.RemoveAt(index)
        If cboGroups.Items.Count > 0 Then
            cboGroups.SelectedIndex = 0   ' This also displays its info
        Else
            cboGroups.Text = ""
        End If

        eldeTix.settings.DocumentElement.RemoveChild(group)
        eldeTix.SaveSettings()
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        ' Move selected service "up" within the ListView and Config
        Dim service As XmlNode = GetSelectedService()
        If service Is Nothing Then
            Exit Sub
        End If
        ' Example: children A, B, C with B selected give before = A; B is taken out and put back
        ' before A, giving B, A, C, and its row moves from index 1 to index 0.
        Dim before As XmlNode = service.PreviousSibling
        If before Is Nothing Then        ' Already at top of list
            Exit Sub
        End If

        currentGroup.RemoveChild(service)
        currentGroup.InsertBefore(service, before)
        eldeTix.SaveSettings()

        Dim item As ListViewItem = lvwServicesInGroup.SelectedItems.Item(0)
        Dim index As Integer = lvwServicesInGroup.SelectedIndices.Item(0)
        lvwServicesInGroup.items.RemoveAt(index)
        lvwServicesInGroup.Items.Insert(index -1, item)
        ' Reselecting keeps the moved service selected, so repeated clicks keep moving the same
        ' service.
        item.Selected = True

    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        ' Move selected service "down" within the ListView and Config
        Dim service As XmlNode = GetSelectedService()
        If service Is Nothing Then
            Exit Sub
        End If
        ' Example: A, B, C with B selected give after = C; B goes back in after C, giving A, C, B,
        ' and its row removed at index 1 is inserted at index 2, the end of the then two-row list.
        Dim after As XmlNode = service.NextSibling
        If after Is Nothing Then        ' Already at bottom of list
            Exit Sub
        End If

        currentGroup.RemoveChild(service)
        currentGroup.InsertAfter(service, after)
        eldeTix.SaveSettings()

        Dim item As ListViewItem = lvwServicesInGroup.SelectedItems.Item(0)
        Dim index As Integer = lvwServicesInGroup.SelectedIndices.Item(0)
        lvwServicesInGroup.items.RemoveAt(index)
        lvwServicesInGroup.Items.Insert(index + 1, item)
        item.Selected = True
    End Sub

End Class
