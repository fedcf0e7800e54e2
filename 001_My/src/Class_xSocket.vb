Imports System.Net
Imports System.Net.Sockets
Imports System.Text

' The call window's socket, modelled on Class_Socket but binary: each frame is a 2-byte
' instruction, a 4-byte length and that many bytes. Text (the relay's greeting) goes as
' instruction 0 in UTF-8. Events come on a socket thread.
Public Class Class_xSocket

    Public RemoteHost As String
    Public RemotePort As Integer
    Public LocalPort As Integer

    Public Event xAccept()
    Public Event xConnect()
    Public Event xReceive(ByVal Inst As Int16, ByVal Data As Byte())
    Public Event xClose(ByVal CloseCode As Integer)

    Private ListenSocket As Socket
    Private UserSocket As Socket
    Private CloseFlag As Boolean

    ' Waits on LocalPort for the one peer of the call.
    Public Sub Listen()
        Try
            CloseFlag = False
            ListenSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            ListenSocket.Bind(New IPEndPoint(IPAddress.Any, LocalPort))
            ListenSocket.Listen(1)
            ListenSocket.BeginAccept(AddressOf AcceptComplete, ListenSocket)
        Catch
            RaiseEvent xClose(1)
        End Try
    End Sub

    Private Sub AcceptComplete(ByVal ar As IAsyncResult)
        Try
            UserSocket = CType(ar.AsyncState, Socket).EndAccept(ar)
            ListenSocket.Close()
            StartReceive(UserSocket)
            RaiseEvent xAccept()
        Catch
            If Not CloseFlag Then RaiseEvent xClose(1)
        End Try
    End Sub

    Public Sub Connect()
        Try
            CloseFlag = False
            UserSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            UserSocket.BeginConnect(RemoteHost, RemotePort, AddressOf ConnectComplete, UserSocket)
        Catch
            RaiseEvent xClose(1)
        End Try
    End Sub

    Private Sub ConnectComplete(ByVal ar As IAsyncResult)
        Try
            CType(ar.AsyncState, Socket).EndConnect(ar)
            StartReceive(CType(ar.AsyncState, Socket))
            RaiseEvent xConnect()
        Catch
            If Not CloseFlag Then RaiseEvent xClose(1)
        End Try
    End Sub

    Private Sub StartReceive(ByVal Sock As Socket)
        Dim Worker As New Threading.Thread(Sub() ReceiveLoop(Sock))
        Worker.IsBackground = True
        Worker.Start()
    End Sub

    Private Sub ReceiveLoop(ByVal Sock As Socket)
        Try
            Do
                Dim Header() As Byte = ReadBytes(Sock, 6)
                Dim Data() As Byte = ReadBytes(Sock, BitConverter.ToInt32(Header, 2))
                RaiseEvent xReceive(BitConverter.ToInt16(Header, 0), Data)
            Loop
        Catch
            If Not CloseFlag AndAlso Sock Is UserSocket Then RaiseEvent xClose(2)
        End Try
    End Sub

    Private Shared Function ReadBytes(ByVal Sock As Socket, ByVal Count As Integer) As Byte()
        Dim Buffer(Count - 1) As Byte
        Dim Offset As Integer = 0
        Do While Offset < Count
            Dim Size As Integer = Sock.Receive(Buffer, Offset, Count - Offset, SocketFlags.None)
            If Size = 0 Then Throw New SocketException()
            Offset += Size
        Loop
        Return Buffer
    End Function

    Public Sub SendData(ByVal Inst As Int16, ByVal Data As Byte())
        Dim Frame(5 + Data.Length) As Byte
        BitConverter.GetBytes(Inst).CopyTo(Frame, 0)
        BitConverter.GetBytes(Data.Length).CopyTo(Frame, 2)
        Data.CopyTo(Frame, 6)
        Send(Frame)
    End Sub

    Public Sub SendData(ByVal Data As String)
        SendData(0, Encoding.UTF8.GetBytes(Data))
    End Sub

    Private Sub Send(ByVal Frame As Byte())
        Try
            SyncLock Me
                UserSocket.Send(Frame)
            End SyncLock
        Catch
        End Try
    End Sub

    Public Sub Close()
        CloseFlag = True
        Try
            If ListenSocket IsNot Nothing Then ListenSocket.Close()
        Catch
        End Try
        Try
            If UserSocket IsNot Nothing Then UserSocket.Close()
        Catch
        End Try
    End Sub

End Class
