' Stand-in for the agent that hands this machine's screen to a remote viewer, a remote-desktop
' program that is not rebuilt here. It keeps its state and tells the partner of the session
' (IsExtendDestinationID) when it is ready (RB5) and when it ends (RB4); it shares no screen.
Public Class Class_xAgent

    Public IsStarted As Boolean
    Public IsConnected As Boolean

    Public Sub Start()
        IsStarted = True
        Form_Main.Socket.SendData("RB5" & Chr(2) & MyInfo.LoginID & Chr(2) & IsExtendDestinationID & Chr(2) & IsExtendGuID & Chr(2))
    End Sub

    Public Sub Connect()
        IsConnected = IsStarted
    End Sub

    Public Sub Close()
        If IsStarted Then Form_Main.Socket.SendData("RB4" & Chr(2) & MyInfo.LoginID & Chr(2) & IsExtendDestinationID & Chr(2) & IsExtendGuID & Chr(2))
        IsStarted = False
        IsConnected = False
    End Sub

End Class
