Imports System.ServiceProcess

Public Class ServiceForm1

    Private Sub ServiceForm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        chDisplayName.Text = My.Resources.GuiStrings.DisplayName
        chName.Text = My.Resources.GuiStrings.ServiceName
        chStatus.Text = My.Resources.GuiStrings.ServiceStatus
        ' Every service on the machine, for viewing only.
        lvwServices.Items.Clear()
        ' Rows follow the order GetServices returns them in, and each row holds display name,
        ' service name and status, matching the three column headers set above.
        For Each service As ServiceController In ServiceController.GetServices
            Dim lvi As New ListViewItem(service.DisplayName)
            lvi.SubItems.Add(service.ServiceName)
            ' ToString on the status enum gives the member's name, such as Running, not its
            ' number.
            lvi.SubItems.Add(service.Status.ToString)
            lvwServices.Items.Add(lvi)
        Next
    End Sub
End Class
