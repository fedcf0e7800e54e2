Imports System.Net
Imports System.Net.Sockets
Imports System.Net.Mail
Imports System.Management
Imports System.Text
Imports System.Threading
Imports System.IO


''' <summary>
''' Wraps one TCP socket in either server mode (Listen and accept, handing each accepted socket to a
''' Class_User) or client mode (Connect, receive, send). Messages are UTF-8 text ending in byte
''' 0x7F, and complete "MS"/"MC" messages go to a background thread that raises SocketDataArrival.
''' </summary>
Public Class Class_Socket

    ''' <summary>
    ''' Collects received bytes across reads until a read ends with 0x7F; TotalReceiveBufferSize,
    ''' not the array length, counts the valid bytes.
    ''' </summary>
    Private TotalReceiveBuffer() As Byte
    Private TotalReceiveBufferSize As Integer
    ''' <summary>
    ''' Reused by every BeginReceive, so a read is at most 32768 bytes and must be copied out before
    ''' the next read is posted.
    ''' </summary>
    Private InternalReceiveBuffer(32767) As Byte

    Private ListenSocket As Socket
    Private UserSocket As Socket

    '---------------------------------------------------------------------------------------------------------------
    ' -> 소켓 관련 이벤트 프로세서, 소켓 이벤트가 발생되면 프로세스 인포에 정보가 저장되면서
    '    이벤트 큐에 저장되며, 이벤트 핸들을 호출하여 큐에 저장된 정보를 처리하게 된다.
    ' -> 프로세스 이벤트는 동시에 추가시킬 수 없으며, 독립적인 스레드로 처리하도록 한다. (성능향상)
    '---------------------------------------------------------------------------------------------------------------

    Public ProcessQueue As New Queue
    ''' <summary>
    ''' Set by ReceiveComplete after it enqueues a message, and reset by DataReceiveThread before
    ''' the queue is drained.
    ''' </summary>
    Public ProcessEvent As New ManualResetEvent(False)

    ' -> 정보 전달 클래스, 개체별 인스턴스를 유지하며 소켓 이벤트에서 정보 전달시 사용
    Public UserSocketList As New Dictionary(Of String, Class_User)


    ''' <summary>
    ''' Started in the constructor as a background thread, so it lives as long as the process, does
    ''' not block exit and never ends on its own.
    ''' </summary>
    Private SocketThread As New Thread(AddressOf DataReceiveThread)


    ''' <summary>
    ''' Close sets this before closing the sockets, so the failure paths in ReceiveComplete can tell
    ''' a deliberate close from a dropped connection and skip SocketClose(2).
    ''' </summary>
    Private SocketCloseFlag As Boolean
    Public RemoteHost As String
    Public RemotePort As Integer
    Public LocalEP As IPEndPoint

#Region " 이벤트 핸들 선언 "
    Public Event SocketConnect()
    Public Event SocketAccept()
    ''' <summary>
    ''' CloseCode is 1 when connecting fails, 2 when an established connection ends or sends a bad
    ''' message, and 3 when listening or accepting fails.
    ''' </summary>
    Public Event SocketClose(ByVal CloseCode As Integer)
    Public Event SocketDataArrival(ByVal WorkClass As Object, ByVal Data As String)
#End Region

    Public Sub New()
        SocketThread.IsBackground = True
        SocketThread.Start()
    End Sub


    ' 1. 서버 모드시 클라이언트를 Accept 하기 위해서 사용하며, 
    '    액셉트 대기 상태 유지 후 클라이언트 요청시 소켓 인스턴스를 생성하고 액셉트 처리
    Public Sub Listen()
        Try
            SocketCloseFlag = False

            ListenSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            ' ReuseAddress must be set before Bind so the endpoint can be bound again while an
            ' earlier socket on it is still lingering.
            ListenSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)

            ListenSocket.Bind(LocalEP)
            ListenSocket.Listen(Integer.MaxValue)

            ' LocalEP must be set first, because Bind with Nothing throws and SocketClose(3) is
            ' raised; accepting then continues in AcceptComplete.
            ListenSocket.BeginAccept(New AsyncCallback(AddressOf AcceptComplete), Nothing)

        Catch
            RaiseEvent SocketClose(3)

        End Try
    End Sub


    ' 2. 클라이언트 모드일때 서버 연결 요청
    Public Sub Connect()
        Try
            SocketCloseFlag = False
            SyncLock ProcessQueue
                ProcessQueue.Clear()
            End SyncLock
            ' -> 이전 연결에서 받다 만 데이터는 버림
            TotalReceiveBufferSize = 0

            UserSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            UserSocket.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            UserSocket.BeginConnect(RemoteHost, RemotePort, New AsyncCallback(AddressOf ConnectComplete), Nothing)
        Catch
            RaiseEvent SocketClose(1)

        End Try
    End Sub

    Public Sub Close()

        For Each ResultSocket As Class_User In UserSocketList.Values
            ResultSocket.Close()
        Next

        UserSocketList.Clear()
        SocketCloseFlag = True

        If ListenSocket IsNot Nothing Then
            ListenSocket.Close()
        End If

        If UserSocket IsNot Nothing Then
            UserSocket.Close()
        End If
    End Sub

    Private Sub AcceptComplete(ByVal ar As IAsyncResult)
        Try
            ' This throws once ListenSocket has been closed, which ends the accept chain through
            ' the Catch with SocketClose(3).
            Dim ResultSocket As Socket = ListenSocket.EndAccept(ar)
            Dim WorkClass As New Class_User
            WorkClass.Create(Me, ResultSocket)

            ' -> 다음 사용자 접속 대기
            ListenSocket.BeginAccept(New AsyncCallback(AddressOf AcceptComplete), Nothing)
            ' Raised only after the next accept is posted, so new clients keep being accepted
            ' while handlers run.
            RaiseEvent SocketAccept()

        Catch
            RaiseEvent SocketClose(3)
        End Try
    End Sub

    Private Sub ConnectComplete(ByVal ar As IAsyncResult)
        Try
            UserSocket.EndConnect(ar)
            LocalEP = UserSocket.LocalEndPoint

            ' The socket is passed as state so that ReceiveComplete can ignore completions from a
            ' socket that Connect has since replaced.
            UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, SocketFlags.None, New AsyncCallback(AddressOf ReceiveComplete), UserSocket)
            RaiseEvent SocketConnect()

        Catch
            RaiseEvent SocketClose(1)

        End Try
    End Sub

    Private Sub ReceiveComplete(ByVal ar As IAsyncResult)
        ' -> 로그아웃 등으로 닫힌 이전 연결의 수신 완료는 새 연결에 손대지 않음
        If ar.AsyncState IsNot UserSocket Then Exit Sub

        Try
            Dim LoopCnt As Integer
            Dim ReceiveSize As Integer = UserSocket.EndReceive(ar)
            Dim Values() As String

            Dim ProcessInfo As ProcessInfoType

            If ReceiveSize = 0 Then             ' -> 포트가 종료됨
                If ListenSocket IsNot Nothing Then
                    ListenSocket.Close()
                End If

                If UserSocket IsNot Nothing Then
                    UserSocket.Close()
                End If

                If SocketCloseFlag = False Then RaiseEvent SocketClose(2)
            Else
                ' -> 수신된 데이터를 전용 버퍼에 저장

                TotalReceiveBufferSize += ReceiveSize
                ' Grows the array for the new bytes; after a finished message resets the size to
                ' 0, this also shrinks the array to hold just the new read.
                ReDim Preserve TotalReceiveBuffer(TotalReceiveBufferSize - 1)
                Array.Copy(InternalReceiveBuffer, 0, TotalReceiveBuffer, TotalReceiveBufferSize - ReceiveSize, ReceiveSize)


                ' -> 프로토콜 전체 문자 수신 확인 후 큐에 입력
                If InternalReceiveBuffer(ReceiveSize - 1) = &H7F Then    ' -> &h7F ( 전체 수신완료된 문자열 ) 끝맺음
                    ' Example: the bytes "MCab", 0x7F, "MSx", 0x7F split into "MCab", "MSx" and a
                    ' trailing empty string, and the loop stops at Length - 2, so the empty piece
                    ' is skipped.
                    Values = Split(Encoding.UTF8.GetString(TotalReceiveBuffer), Chr(&H7F))

                    '체크
                    For LoopCnt = 0 To Values.Length - 2
                        ProcessInfo.ProcessClass = Me
                        ProcessInfo.ProcessBuffer = Values(LoopCnt)

                        ' Only the first two characters are checked; a shorter piece yields fewer
                        ' characters and falls to Case Else.
                        Select Case Mid(Values(LoopCnt), 1, 2)
                            Case "MS", "MC"
                                ' -> 이벤트 큐 업데이트 후 버퍼가 비었을 경우 프로세스 이벤트를 실행
                                SyncLock ProcessQueue
                                    ProcessQueue.Enqueue(ProcessInfo)
                                End SyncLock
                                ProcessEvent.Set()

                            Case Else
                                ' -> 잘못된 패킷 프로토콜 입력 -> 소켓종료
                                If ListenSocket IsNot Nothing Then
                                    ListenSocket.Close()
                                End If

                                If UserSocket IsNot Nothing Then
                                    UserSocket.Close()
                                End If

                                If SocketCloseFlag = False Then RaiseEvent SocketClose(2)

                                ' Messages earlier in the same batch stay queued; returning here
                                ' also skips the size reset and the next BeginReceive, so nothing
                                ' more is read.
                                Exit Sub
                        End Select
                    Next

                    ' -> 전체 수신 버퍼 크기 초기화
                    TotalReceiveBufferSize = 0
                End If

                ' -> 다음 데이터 수신 대기
                UserSocket.BeginReceive(InternalReceiveBuffer, 0, InternalReceiveBuffer.Length, SocketFlags.None, New AsyncCallback(AddressOf ReceiveComplete), UserSocket)
            End If

        Catch
            ' Any exception ends up here, including EndReceive on a socket that Close has closed;
            ' SocketCloseFlag keeps a deliberate close from being reported.
            If ListenSocket IsNot Nothing Then
                ListenSocket.Close()
            End If

            If UserSocket IsNot Nothing Then
                UserSocket.Close()
            End If

            If SocketCloseFlag = False Then RaiseEvent SocketClose(2)

        End Try
    End Sub

    Public Sub SendData(ByVal Data As String)
        Try

            Dim SendBuffer() As Byte

            ' Adds the "MC" prefix and the 0x7F terminator that ReceiveComplete expects; errors
            ' are swallowed, including a call made before Connect.
            SendBuffer = Encoding.UTF8.GetBytes("MC" + Data + Chr(&H7F))
            UserSocket.BeginSend(SendBuffer, 0, SendBuffer.Length, SocketFlags.None, New AsyncCallback(AddressOf SendComplete), Nothing)

        Catch

        End Try
    End Sub

    Private Sub SendComplete(ByVal ar As IAsyncResult)
        Try
            UserSocket.EndSend(ar)

        Catch

        End Try
    End Sub


    ' -> 실제 소켓에 수신된 데이터를 처리하는 부분
    Private Sub DataReceiveThread()

        Dim ProcessInfo As ProcessInfoType

        Do
            ' -> 이벤트가 실행될때까지 스레드 대기
            If ProcessEvent.WaitOne Then
                ' Resetting before the drain means a Set for a message enqueued during the drain
                ' leaves the event signalled, so WaitOne returns at once and the message is not
                ' missed.
                ProcessEvent.Reset()

                Do Until ProcessQueue.Count = 0
                    SyncLock ProcessQueue
                        ' Count is checked again under the lock because the loop condition reads
                        ' it without the lock.
                        If ProcessQueue.Count = 0 Then Exit Do
                        ' SocketDataArrival is raised on this worker thread, outside the lock, one
                        ' message at a time in arrival order, so UI handlers must marshal to their
                        ' own thread.
                        ProcessInfo = ProcessQueue.Dequeue
                    End SyncLock


                    ' -> 이벤트 호출
                    RaiseEvent SocketDataArrival(ProcessInfo.ProcessClass, ProcessInfo.ProcessBuffer)


                Loop
            End If

        Loop
    End Sub

End Class
