' Stand-in for the Windows service control manager. The services are a table in the plain text
' file named by the environment variable SERVICE_TABLE: one service a line, its service name,
' display name and status name, separated by tabs.
Imports System.IO

Namespace Global.System.ServiceProcess

    Public Enum ServiceControllerStatus
        Stopped = 1
        StartPending = 2
        StopPending = 3
        Running = 4
        ContinuePending = 5
        PausePending = 6
        Paused = 7
    End Enum

    Public Class TimeoutException
        Inherits SystemException
        Public Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub
    End Class

    Public Class ServiceController
        Private _serviceName As String
        Private _displayName As String
        Private _status As ServiceControllerStatus

        Private Sub New(ByVal fields As String())
            _serviceName = fields(0)
            _displayName = fields(1)
            _status = CType([Enum].Parse(GetType(ServiceControllerStatus), fields(2)), ServiceControllerStatus)
        End Sub

        Public ReadOnly Property ServiceName As String
            Get
                Return _serviceName
            End Get
        End Property

        Public ReadOnly Property DisplayName As String
            Get
                Return _displayName
            End Get
        End Property

        ''' <summary>What the table said at the last read.</summary>
        Public ReadOnly Property Status As ServiceControllerStatus
            Get
                Return _status
            End Get
        End Property

        Private Shared Function ReadTable() As List(Of String())
            Dim rows As New List(Of String())
            For Each line As String In File.ReadAllLines(Environment.GetEnvironmentVariable("SERVICE_TABLE"))
                If line.Trim() <> "" Then rows.Add(line.Split(ControlChars.Tab))
            Next
            Return rows
        End Function

        Public Shared Function GetServices() As ServiceController()
            Return ReadTable().Select(Function(fields) New ServiceController(fields)).ToArray()
        End Function

        Public Sub Refresh()
            Dim row = ReadTable().FirstOrDefault(Function(fields) fields(0) = _serviceName)
            If row Is Nothing Then Throw New InvalidOperationException(_serviceName & " does not exist.")
            _status = New ServiceController(row)._status
        End Sub

        Public Sub Start()
            Refresh()
            If _status <> ServiceControllerStatus.Stopped Then
                Throw New InvalidOperationException("Cannot start " & _serviceName & ": it is " & _status.ToString() & ".")
            End If
            ' This stub writes Running at once. The real Start only sends the start request to the
            ' service control manager and returns, so Status there normally reads StartPending
            ' until the service is up.
            WriteStatus(ServiceControllerStatus.Running)
        End Sub

        Public Sub [Stop]()
            Refresh()
            If _status = ServiceControllerStatus.Stopped Then
                Throw New InvalidOperationException("Cannot stop " & _serviceName & ": it is Stopped.")
            End If
            WriteStatus(ServiceControllerStatus.Stopped)
        End Sub

        Public Sub Pause()
            Refresh()
            If _status <> ServiceControllerStatus.Running Then
                Throw New InvalidOperationException("Cannot pause " & _serviceName & ": it is " & _status.ToString() & ".")
            End If
            ' This stub has no CanPauseAndContinue check and no PausePending state. The real Pause
            ' throws for a service that can't pause, and it returns once the request is sent, not
            ' when the service has paused.
            WriteStatus(ServiceControllerStatus.Paused)
        End Sub

        Public Sub [Continue]()
            Refresh()
            If _status <> ServiceControllerStatus.Paused Then
                Throw New InvalidOperationException("Cannot continue " & _serviceName & ": it is " & _status.ToString() & ".")
            End If
            WriteStatus(ServiceControllerStatus.Running)
        End Sub

        Public Sub WaitForStatus(ByVal desiredStatus As ServiceControllerStatus, ByVal timeout As TimeSpan)
            Dim deadline As Date = Date.UtcNow + timeout
            Refresh()
            Do While _status <> desiredStatus
                If Date.UtcNow >= deadline Then
                    Throw New TimeoutException(_serviceName & " did not reach " & desiredStatus.ToString() & " in time.")
                End If
                Threading.Thread.Sleep(250)
                Refresh()
            Loop
        End Sub

        Private Sub WriteStatus(ByVal newStatus As ServiceControllerStatus)
            Dim path As String = Environment.GetEnvironmentVariable("SERVICE_TABLE")
            Dim lines As String() = File.ReadAllLines(path)
            For i As Integer = 0 To lines.Length - 1
                Dim fields As String() = lines(i).Split(ControlChars.Tab)
                If fields(0) = _serviceName Then
                    fields(2) = newStatus.ToString()
                    lines(i) = String.Join(ControlChars.Tab, fields)
                End If
            Next
            File.WriteAllLines(path, lines)
            _status = newStatus
        End Sub
    End Class

End Namespace
