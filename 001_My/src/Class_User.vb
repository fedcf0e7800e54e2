Imports System.Net.Sockets
Imports System.Text

' One direct connection to another messenger, made by Class_Socket when a peer connects (Create)
' or by a chat window to reach a peer (Connect). Frames are Class_Socket's; each one received is
' queued into the parent's ProcessQueue with this connection as its class.
Public Class Class_User

    Public UserID As String = ""
    Public IsConnect As Boolean

    Private Parent As Class_Socket
    Private UserSocket As Socket
    Private ReceiveBuffer(32767) As Byte
    Private TotalReceiveBuffer As New List(Of Byte)

    Public Sub Create(ByVal Parent As Class_Socket, ByVal Sock As Socket)
        Me.Parent = Parent
        UserSocket = Sock
        IsConnect = True
        BeginReceive()
    End Sub

    ' Connects to the peer's address from its user entry and says who is calling.
    Public Sub Connect(ByVal Parent As Class_Socket, ByVal UserID As String)
        Me.Parent = Parent
        Me.UserID = UserID
        Try
            Dim Info As UserInfoType = GetUserInfo(UserID)
            UserSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            UserSocket.BeginConnect(Info.PrivateUserIP, Info.PrivateUserPort, AddressOf ConnectComplete, Nothing)
        Catch
            IsConnect = False
        End Try
    End Sub

    Private Sub ConnectComplete(ByVal ar As IAsyncResult)
        Try
            UserSocket.EndConnect(ar)
            IsConnect = True
            SendData("AA" & MyInfo.LoginID)
            BeginReceive()
        Catch
            IsConnect = False
        End Try
    End Sub

    Private Sub BeginReceive()
        UserSocket.BeginReceive(ReceiveBuffer, 0, ReceiveBuffer.Length, SocketFlags.None, AddressOf ReceiveComplete, Nothing)
    End Sub

    Private Sub ReceiveComplete(ByVal ar As IAsyncResult)
        Try
            Dim ReceiveSize As Integer = UserSocket.EndReceive(ar)
            If ReceiveSize = 0 Then Throw New SocketException()

            For I As Integer = 0 To ReceiveSize - 1
                If ReceiveBuffer(I) = &H7F Then
                    Enqueue(Encoding.UTF8.GetString(TotalReceiveBuffer.ToArray()))
                    TotalReceiveBuffer.Clear()
                Else
                    TotalReceiveBuffer.Add(ReceiveBuffer(I))
                End If
            Next
            BeginReceive()
        Catch
            ' The peer is gone: the main form drops this connection from its list.
            If IsConnect Then
                IsConnect = False
                Enqueue("MCAB" & UserID)
            End If
        End Try
    End Sub

    Private Sub Enqueue(ByVal Frame As String)
        If Mid(Frame, 1, 2) <> "MC" Then Return
        Dim ProcessInfo As ProcessInfoType
        ProcessInfo.ProcessClass = Me
        ProcessInfo.ProcessBuffer = Frame
        SyncLock Parent.ProcessQueue
            Parent.ProcessQueue.Enqueue(ProcessInfo)
        End SyncLock
        Parent.ProcessEvent.Set()
    End Sub

    Public Sub SendData(ByVal Data As String)
        Try
            Dim SendBuffer() As Byte = Encoding.UTF8.GetBytes("MC" + Data + Chr(&H7F))
            SyncLock Me
                UserSocket.Send(SendBuffer)
            End SyncLock
        Catch
        End Try
    End Sub

    Public Sub Close()
        IsConnect = False
        Try
            UserSocket.Close()
        Catch
        End Try
    End Sub

End Class
