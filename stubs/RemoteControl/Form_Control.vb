' Stand-in for the remote-control viewer, a remote-desktop program that is not rebuilt here. It
' shows which session it was asked to join; it draws no remote screen. Closing it ends the
' session (RB4 to the partner).
Public Class Form_Control
    Inherits Form

    Private ReadOnly Label_State As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}

    Public Sub New()
        Me.Text = "원격제어"
        Me.Size = New Size(400, 300)
        Me.Controls.Add(Label_State)
    End Sub

    ' Data is the RB frame: signal, requester, partner, dialog id.
    Public Sub Connect(ByVal Data As String)
        Dim Fields() As String = Split(Data, ChrW(2))
        Label_State.Text = If(Fields.Length > 2, Fields(1) & " ↔ " & Fields(2), Data)
    End Sub

    Private Sub Form_Control_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If IsRemoteControl Then
            IsRemoteControl = False
            Form_Main.Socket.SendData("RB4" & Chr(2) & MyInfo.LoginID & Chr(2) & IsExtendDestinationID & Chr(2) & IsExtendGuID & Chr(2))
        End If
    End Sub

End Class
