' Holds one scheduled launch and counts tick calls until Delay is reached, then starts it once: an
' "App" type as a process at the normal-user level, and any other type as the Windows service with
' that display name. The caller drops the item once tick returns True.
Imports pelneroAppUpdater
Public Class ScheduleItem
    Public AppType As String
    Public App As String
    Public Arg As String
    Public Delay As Int32
    Public tickCount As Int32
    Public Started As Boolean

    Public Sub New()
    End Sub
    Public Sub New(ByVal appType As String,
                   ByVal app As String,
                   ByVal arg As String,
                   ByVal delay As Int32)
        Me.AppType = appType
        Me.App = app
        Me.Arg = arg
        Me.Delay = delay
    End Sub

    Function tick() As Boolean
        Log.Msg("eldeTix.ScheduleItem.Tick TickCount: " & Me.tickCount & " App:" & Me.App)
        Me.tickCount += 1
        Try
            ' A negative Delay never starts. With Delay 3, the first two ticks return False and
            ' the third starts the item; Delay 0 starts on the first tick.
            If Not Me.Started AndAlso Me.Delay >= 0 Then
                If Me.tickCount >= Me.Delay Then
                    Start()
                End If
            End If
        Catch ex As Exception
            ' If Start throws, Started stays False, so the next tick tries again.
            Log.Msg(ex.ToString)
        End Try
        Return Me.Started
    End Function

    Sub Start()

        If Me.AppType = "App" Then
            WinSafer.CreateSaferProcess(Me.App, Me.Arg, SaferLevel.NormalUser)
        Else
            Dim s = GetService(Me.App)

            If s IsNot Nothing Then
                ' The service manager starts only a Stopped service; a Paused one is continued.
                If s.Status = ServiceProcess.ServiceControllerStatus.Paused Then
                    s.Continue()
                ElseIf s.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
                    s.Start()
                End If
            End If

        End If

        ' This is set even when no service matches the name, so a missing service is never
        ' retried.
        Me.Started = True
    End Sub

    Public Function GetService(ByVal displayName As String) As ServiceProcess.ServiceController

        For Each service In ServiceProcess.ServiceController.GetServices
            If service.DisplayName = displayName Then
                Return service
            End If
        Next
        Return Nothing
    End Function
End Class
