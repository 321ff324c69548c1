Imports System.ServiceProcess

''' <summary>
''' A menu item that carries its service, so that the handlers can reach it through the sender.
''' </summary>
Public Class ToolStripServiceItem
    Inherits ToolStripMenuItem

    Public MyService As ServiceController

    Public Sub New(ByVal text As String, ByVal service As ServiceController)
        MyBase.New(text)
        MyService = service
    End Sub
End Class
