Imports System.ServiceProcess

Public Class ServiceProperties
    Private service As ServiceController

    Public Sub New(ByVal service As ServiceController)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.service = service
    End Sub

    Private Sub ServiceProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblDisplayNameCaption.Text = My.Resources.GuiStrings.DisplayName
        lblServiceNameCaption.Text = My.Resources.GuiStrings.ServiceName
        lblStatusCaption.Text = My.Resources.GuiStrings.ServiceStatus
        ' The controller caches Status, so it is read again to show the current one.
        service.Refresh()
        lblDisplayName.Text = service.DisplayName
        lblServiceName.Text = service.ServiceName
        lblStatus.Text = service.Status.ToString
        Me.Text = service.DisplayName
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
