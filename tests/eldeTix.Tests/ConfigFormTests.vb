Imports System.Reflection
Imports System.Xml

Public Class ConfigFormTests
    ''' <summary>
    ''' Loads the file the dialog wrote beside the program, so the assertions check what reached
    ''' disk, not the settings in memory.
    ''' </summary>
    Private Shared Function Saved() As XmlDocument
        Dim doc As New XmlDocument
        doc.Load(ConfigFile)
        Return doc
    End Function

    ''' <summary>
    ''' Gives the group's services in document order as name=displayName, for example "Alpha=Web
    ''' server". A group that isn't there gives an empty array.
    ''' </summary>
    Private Shared Function ServicesIn(ByVal doc As XmlDocument, ByVal group As String) As String()
        Return doc.SelectNodes("//ServiceGroup[@name='" & group & "']/Service").Cast(Of XmlElement) _
            .Select(Function(s) s.GetAttribute("name") & "=" & s.GetAttribute("displayName")).ToArray()
    End Function

    ''' <summary>Opens the dialog from the foot of the tray menu and works it.</summary>
    Private Shared Sub WithDialog(ByVal work As Action(Of CreateConfigForm))
        ' Answering clicks the menu item and hands over the dialog once it is visible. The test's
        ' work runs first and the close button is pressed last. The callers then read what the
        ' dialog left in ConfigFile.
        Answering(Sub() Item(StartMenu().Items, "Create scheduler configuration").PerformClick(),
                  Sub(f)
                      work(CType(f, CreateConfigForm))
                      CType(f, CreateConfigForm).btnClose.PerformClick()
                  End Sub)
    End Sub

    ''' <summary>
    ''' Each name is an item text in the list of all services, which is the display name. Moving
    ''' them one at a time gives the group its services in the order passed.
    ''' </summary>
    Private Shared Sub AddServices(ByVal form As CreateConfigForm, ParamArray names As String())
        For Each name In names
            form.lstAllServices.SelectedItem = name
            form.btnRight.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub The_dialog_adds_a_group_with_services_saves_it_and_rebuilds_the_menu()
        OnUi(Sub()
                 NewTable("A|Alpha|Running", "B|Beta|Stopped")
                 Config("")
                 WithDialog(Sub(form)
                                form.cboGroups.Text = "Web"
                                form.btnAddGroup.PerformClick()
                                AddServices(form, "Beta", "Alpha")
                                ' This is ticked while Web is the current group. The test expects
                                ' true to be saved on Web only, and Lax, added afterwards, to be
                                ' saved as false.
                                form.chkMustHaveAll.Checked = True
                                form.cboGroups.Text = "Lax"
                                form.btnAddGroup.PerformClick()
                                form.cboGroups.SelectedItem = "Web"
                            End Sub)
                 Dim doc = Saved()
                 Assert.Equal("true", doc.SelectSingleNode("//ServiceGroup[@name='Web']/@mustHaveAll").Value)
                 Assert.Equal("false", doc.SelectSingleNode("//ServiceGroup[@name='Lax']/@mustHaveAll").Value)
                 ' Both attributes hold the display text picked from the list, so Beta is saved as
                 ' Beta=Beta rather than B=Beta.
                 Assert.Equal({"Beta=Beta", "Alpha=Alpha"}, ServicesIn(doc, "Web"))
                 ' The tray menu rebuilt after the dialog closes lists Web's service items in the
                 ' order they were added, Beta before Alpha.
                 Assert.Equal({"Beta", "Alpha"}, Item(Tray().Items, "Web").DropDownItems.OfType(Of ToolStripServiceItem).Select(Function(i) i.Text))
             End Sub)
    End Sub

    <Fact>
    Public Sub The_dialog_reorders_renames_and_removes_services_and_groups()
        OnUi(Sub()
                 NewTable("A|Alpha|Running", "B|Beta|Stopped", "C|Gamma|Stopped")
                 Config("")
                 ' OnAfterLabelEdit is protected. Invoking it raises AfterLabelEdit as a finished
                 ' in-place rename would, with no edit box involved.
                 Dim edit = GetType(ListView).GetMethod("OnAfterLabelEdit", BindingFlags.NonPublic Or BindingFlags.Instance)
                 WithDialog(Sub(form)
                                form.cboGroups.Text = "Old"
                                form.btnAddGroup.PerformClick()
                                AddServices(form, "Gamma", "Alpha")   ' also in Web, which acts on its own
                                form.cboGroups.Text = "Web"
                                form.btnAddGroup.PerformClick()
                                AddServices(form, "Alpha", "Beta", "Gamma")
                                Dim rows = form.lvwServicesInGroup.Items
                                rows(2).Selected = True
                                form.btnUp.PerformClick()        ' Alpha, Gamma, Beta
                                rows(0).Selected = True
                                form.btnDown.PerformClick()      ' Gamma, Alpha, Beta
                                Assert.Equal({"Gamma", "Alpha", "Beta"}, rows.Cast(Of ListViewItem).Select(Function(r) r.Text))
                                edit.Invoke(form.lvwServicesInGroup, {New LabelEditEventArgs(1, "Web server")})
                                ' A LabelEditEventArgs made without a label has Label set to
                                ' Nothing, which is how a cancelled edit reaches the handler.
                                ' Alpha keeps Web server.
                                edit.Invoke(form.lvwServicesInGroup, {New LabelEditEventArgs(1)})   ' cancelled
                                edit.Invoke(form.lvwServicesInGroup, {New LabelEditEventArgs(2, "Temp")})
                                ' The test expects an empty label to put back the service's own
                                ' name, so Beta, renamed Temp just before, is saved as Beta=Beta.
                                edit.Invoke(form.lvwServicesInGroup, {New LabelEditEventArgs(2, "")})
                                rows(0).Selected = True
                                form.btnLeft.PerformClick()      ' Gamma goes
                                form.cboGroups.SelectedItem = "Old"
                                form.btnRemoveGroup.PerformClick()
                            End Sub)
                 Dim doc = Saved()
                 ' Removing Old leaves Web untouched, even though both groups held Alpha and
                 ' Gamma.
                 Assert.Equal({"Web"}, doc.SelectNodes("//ServiceGroup/@name").Cast(Of XmlNode).Select(Function(n) n.Value))
                 Assert.Equal({"Alpha=Web server", "Beta=Beta"}, ServicesIn(doc, "Web"))
             End Sub)
    End Sub
End Class
