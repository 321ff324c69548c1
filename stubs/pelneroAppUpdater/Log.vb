' Stand-in for the maker's pelneroAppUpdater library: its log, written to standard error and,
' once a port is set, sent as UDP datagrams to 127.0.0.1.
Imports System.Net.Sockets
Imports System.Text

Public Class Log
    Private Shared port As Integer = 0

    Public Shared Sub setStaticPort(ByVal port As Integer)
        Log.port = port
    End Sub

    Public Shared Sub Msg(ByVal text As String)
        Dim line As String = Date.Now.ToString("HH:mm:ss.fff") & " " & text
        Console.Error.WriteLine(line)
        If port <= 0 Then Exit Sub
        Try
            Using udp As New UdpClient()
                Dim data As Byte() = Encoding.UTF8.GetBytes(line)
                udp.Send(data, data.Length, "127.0.0.1", port)
            End Using
        Catch ex As SocketException
        End Try
    End Sub
End Class
