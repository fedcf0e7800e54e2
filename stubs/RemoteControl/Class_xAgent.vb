' Stand-in for the agent that hands this machine's screen to a remote viewer, a remote-desktop
' program that is not rebuilt here. It only keeps its state.
Public Class Class_xAgent

    Public IsStarted As Boolean
    Public IsConnected As Boolean

    Public Sub Start()
        IsStarted = True
    End Sub

    Public Sub Connect()
        IsConnected = IsStarted
    End Sub

    Public Sub Close()
        IsStarted = False
        IsConnected = False
    End Sub

End Class
