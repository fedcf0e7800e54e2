' Sets extra window and class style flags on the form and reacts to window message &H218 by
' logging out; for wParam 7 it also logs back in with the stored credentials when auto-login is
' on. Two timers drive the socket: one reconnects to the messenger server, the other sends an
' "AA"-prefixed login ID on each tick.
Imports System.Management
Imports Microsoft.VisualBasic.DateAndTime

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim CurrentCreateParameters As CreateParams = MyBase.CreateParams
            ' The flags are ORed into the base values, so styles already set by the base class are
            ' kept.
            CurrentCreateParameters.Style = CurrentCreateParameters.Style Or &H20000
            CurrentCreateParameters.ClassStyle = CurrentCreateParameters.ClassStyle Or &H8

            Return CurrentCreateParameters
        End Get
    End Property

    Protected Overrides Sub WndProc(ByRef Message As System.Windows.Forms.Message)
        Select Case Message.Msg
            Case &H218
                ' The wParam alone picks the action; any other value does nothing here and goes on
                ' to the base handler.
                Select Case Message.WParam.ToInt32
                    Case 0, 4
                        LogoutProcess()
                    Case 7
                        LogoutProcess()
                        If EnvironmentInfo.AutoLogin = True Then
                            LoginID.Text = Trim(MyInfo.LoginID)
                            LoginPassword.Text = Trim(MyInfo.LoginPassword)
                            ' Connects only when both trimmed fields are non-empty.
                            If LoginID.Text.Length > 0 And LoginPassword.Text.Length > 0 Then
                                ServerConnectProcess()
                            End If
                        End If
                End Select
        End Select
        ' Every message, whether handled above or not, still reaches the base procedure.
        MyBase.WndProc(Message)
    End Sub

    Private Sub ReLoginTimer_Tick(sender As Object, e As System.EventArgs) Handles ReLoginTimer.Tick
        ' Disabled first, so each tick gives one reconnect attempt until the timer is enabled
        ' again.
        ReLoginTimer.Enabled = False
        LoginCancelFlag = False
        Socket.Close()
        Socket.RemoteHost = MessengerServerIP
        Socket.RemotePort = MessengerServerPortNo
        Socket.Connect()
    End Sub

    Private Sub ActionTimer_Tick(sender As Object, e As System.EventArgs) Handles ActionTimer.Tick
        ' The login ID is sent untrimmed, unlike the values copied into the login fields.
        Socket.SendData("AA" & MyInfo.LoginID)
    End Sub

End Class
