' Stand-in for the maker's pelneroAppUpdater library: on Windows WinSafer wraps the SAFER
' functions of advapi32, which can't be had here, so the program is started as the same user.
Public Enum SaferLevel
    NormalUser
End Enum

Public Class WinSafer
    Public Shared Sub CreateSaferProcess(ByVal app As String, ByVal arg As String, ByVal level As SaferLevel)
        Process.Start(app, arg)
    End Sub
End Class
