Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Text
Imports System.Threading

' Stand-in for the messenger server, which is not in the sources. It speaks the client's protocol:
' "MC" frames in, "MS" frames out, each ending in the byte &H7F, fields split by Chr(2) and lists
' by Chr(3). The company directory, notices and ads come from
' directory.txt; everything else is kept in memory while it runs.
'
'     mono Server.exe <port> [directory file]
Module Server

    Private Const STX As String = ChrW(2)
    Private Const ETX As String = ChrW(3)

    Private Class User
        Public ID, PasswordHash, Name, Position, Part, Phone, HP, GroupID As String
        Public NickName As String = ""
        Public Image As String = ""
        Public Favorites As String = ""
    End Class

    Private Class Session
        Public Socket As Socket
        Public User As User
        Public State As Integer
        Public IP As String = ""
        Public Port As String = ""
    End Class

    Private Class PrivateGroup
        Public ID, Owner, Name As String
        Public Members As New List(Of String)
    End Class

    Private Class Dialog
        Public ID, Owner, Users, Title, Rtf, Time As String
    End Class

    ' One memo to one recipient.
    Private Class Memo
        Public Guid, Sender, Recipient, Time, Rtf, Font, Files As String
        Public Read, Delivered, HiddenBySender, HiddenByRecipient As Boolean
    End Class

    Private ReadOnly Users As New Dictionary(Of String, User)
    Private ReadOnly Groups As New List(Of String())
    Private ReadOnly Links As New List(Of String())
    Private ReadOnly Notices As New List(Of String())
    Private ReadOnly Ads As New List(Of String())
    Private ReadOnly PrivateGroups As New List(Of PrivateGroup)
    Private ReadOnly Dialogs As New List(Of Dialog)
    Private ReadOnly Memos As New List(Of Memo)
    Private ReadOnly MemoFiles As New Dictionary(Of String, List(Of Byte))
    Private ReadOnly Sessions As New Dictionary(Of String, Session)
    Private ReadOnly Lock As New Object
    Private NextGroupID As Integer = 100000
    Private Latest() As String = {"", "", ""}

    Sub Main(ByVal Args As String())
        ReadDirectory(If(Args.Length > 1, Args(1), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "directory.txt")))
        Dim Listener As New TcpListener(IPAddress.Any, CInt(Args(0)))
        Listener.Start()
        Dim VideoRelay As New Thread(Sub() ServeRelay(CInt(Args(0)) + 1)) With {.IsBackground = True}
        VideoRelay.Start()
        Console.WriteLine("listening on " & Args(0))
        Do
            Dim Client As New Session With {.Socket = Listener.AcceptSocket()}
            Dim Worker As New Thread(Sub() Receive(Client)) With {.IsBackground = True}
            Worker.Start()
        Loop
    End Sub

    Private Sub ReadDirectory(ByVal FileName As String)
        For Each Line As String In IO.File.ReadAllLines(FileName)
            If Line.Trim() = "" OrElse Line.StartsWith("#") Then Continue For
            Dim F() As String = Line.Split("|"c)
            Select Case F(0)
                Case "G" : Groups.Add(F)
                Case "U" : Users(F(1).ToLower()) = New User With {.ID = F(1).ToLower(), .PasswordHash = MD5Hex(F(2)), .Name = F(3), .Position = F(4), .Part = F(5), .Phone = F(6), .HP = F(7), .GroupID = F(8)}
                Case "L" : Links.Add(F)
                Case "N" : Notices.Add(F)
                Case "A" : Ads.Add(F)
                Case "V" : Latest = F
            End Select
        Next
    End Sub

    Private Function MD5Hex(ByVal Text As String) As String
        Using Md5 As MD5 = MD5.Create()
            Return BitConverter.ToString(Md5.ComputeHash(Encoding.UTF8.GetBytes(Text))).Replace("-", "").ToLower()
        End Using
    End Function

    ' Reads frames until the connection ends; a frame may span reads and a read may hold several.
    Private Sub Receive(ByVal Client As Session)
        Dim Buffer(65535) As Byte
        Dim Frame As New List(Of Byte)
        Try
            Do
                Dim Size As Integer = Client.Socket.Receive(Buffer)
                If Size = 0 Then Exit Do
                For I As Integer = 0 To Size - 1
                    If Buffer(I) <> &H7F Then
                        Frame.Add(Buffer(I))
                        Continue For
                    End If
                    Dim Text As String = Encoding.UTF8.GetString(Frame.ToArray())
                    Frame.Clear()
                    If Text.StartsWith("MC") AndAlso Text.Length >= 4 Then
                        SyncLock Lock
                            Handle(Client, Text.Substring(2, 2), Text.Substring(4))
                        End SyncLock
                    End If
                Next
            Loop
        Catch
        End Try
        SyncLock Lock
            Logout(Client)
        End SyncLock
        Client.Socket.Close()
    End Sub

    Private Sub Send(ByVal Client As Session, ByVal Frame As String)
        Dim Bytes As New List(Of Byte)(Encoding.UTF8.GetBytes("MS" & Frame))
        Bytes.Add(&H7F)
        Try
            SyncLock Client
                Client.Socket.Send(Bytes.ToArray())
            End SyncLock
        Catch
        End Try
    End Sub

    Private Sub SendTo(ByVal UserID As String, ByVal Frame As String)
        If Sessions.ContainsKey(UserID) Then Send(Sessions(UserID), Frame)
    End Sub

    Private Sub Broadcast(ByVal Frame As String)
        For Each Client As Session In Sessions.Values.ToList()
            Send(Client, Frame)
        Next
    End Sub

    Private Function StateOf(ByVal UserID As String) As String()
        If Not Sessions.ContainsKey(UserID) Then Return {"0", "", ""}
        Dim Client As Session = Sessions(UserID)
        Return {Client.State.ToString(), Client.IP, Client.Port}
    End Function

    ' A user's fields as the AG, AB and AT frames carry them: name, position, part, phone, hp, nickname.
    Private Function UserFields(ByVal Person As User) As String
        Return String.Join(STX, {Person.Name, Person.Position, Person.Part, Person.Phone, Person.HP, Person.NickName})
    End Function

    Private Sub Handle(ByVal Client As Session, ByVal Command As String, ByVal Data As String)
        If Client.User Is Nothing AndAlso Command <> "AB" Then Return
        Dim F() As String = Data.Split(ChrW(2))
        Select Case Command
            Case "AB" : Login(Client, F)
            Case "AA"
                Send(Client, "AA1" & Memos.FindAll(Function(M) M.Recipient = Client.User.ID AndAlso Not M.Read AndAlso Not M.HiddenByRecipient).Count)
            Case "AS"
                If F.Length < 5 Then Return
                For Each Recipient As String In F(1).Split(ChrW(3)).Select(Function(ID) ID.ToLower()).Distinct()
                    If Not Users.ContainsKey(Recipient) Then Continue For
                    Dim Sent As New Memo With {.Guid = F(0), .Sender = Client.User.ID, .Recipient = Recipient, .Time = Now.ToString("yyyyMMddHHmmss"), .Rtf = F(2), .Font = F(3), .Files = F(4)}
                    Memos.Add(Sent)
                    Deliver(Sent)
                Next
            Case "AZ"
                For Each Opened As Memo In Memos.FindAll(Function(M) M.Guid = Data AndAlso M.Recipient = Client.User.ID AndAlso Not M.Read)
                    Opened.Read = True
                    SendTo(Opened.Sender, "AZ1" & Opened.Guid & STX & Client.User.ID & STX & Now.ToString("yyyyMMddHHmmss"))
                Next
            Case "BA", "BB"
                Dim Box As List(Of Memo) = Memos.FindAll(Function(M) If(Command = "BA", M.Recipient = Client.User.ID AndAlso Not M.HiddenByRecipient, M.Sender = Client.User.ID AndAlso Not M.HiddenBySender))
                Send(Client, Command & "0")
                For Each Listed As Memo In Box
                    Send(Client, Command & "1" & MemoRecord(Listed, If(Command = "BA", Listed.Sender, Listed.Recipient)))
                Next
                Send(Client, Command & If(Box.Count > 0, "4", "2"))
            Case "BI"
                ' A chunk of a memo's attachment: id, name, size, offset␃base64.
                If F.Length < 4 Then Return
                Dim Key As String = F(0) & "|" & F(1)
                If Not MemoFiles.ContainsKey(Key) Then MemoFiles(Key) = New List(Of Byte)
                Dim Chunk() As String = F(3).Split(ChrW(3))
                If CLng(Val(Chunk(0))) = MemoFiles(Key).Count Then MemoFiles(Key).AddRange(Convert.FromBase64String(Chunk(1)))
                Send(Client, "BI1" & F(0) & STX & F(1) & STX & MemoFiles(Key).Count)
            Case "BK"
                ' A chunk of an attachment asked for: id, name, offset.
                Dim Key As String = F(0) & "|" & If(F.Length > 1, F(1), "")
                If F.Length < 3 OrElse Not MemoFiles.ContainsKey(Key) Then
                    Send(Client, "BK0" & Data)
                    Return
                End If
                Dim Whole() As Byte = MemoFiles(Key).ToArray()
                Dim Offset As Integer = CInt(Val(F(2)))
                Dim Size As Integer = Math.Max(0, Math.Min(8192, Whole.Length - Offset))
                Send(Client, "BK1" & F(0) & STX & F(1) & STX & Whole.Length & STX & Offset & ETX & Convert.ToBase64String(Whole, Offset, Size))
            Case "AX", "BC"
                For Each Guid As String In Data.Split(ChrW(3))
                    For Each Hidden As Memo In Memos.FindAll(Function(M) M.Guid = Guid)
                        If Command = "AX" AndAlso Hidden.Recipient = Client.User.ID Then Hidden.HiddenByRecipient = True
                        If Command = "BC" AndAlso Hidden.Sender = Client.User.ID Then Hidden.HiddenBySender = True
                    Next
                Next
                Send(Client, Command & "1" & Data)
            Case "AG" : SendTree(Client)
            Case "AD"
                Client.User.NickName = Data
                Broadcast("AD1" & Client.User.ID & STX & Data)
            Case "AE"
                Client.State = CInt(Val(Data))
                Broadcast("AE1" & Client.User.ID & STX & String.Join(STX, StateOf(Client.User.ID)))
            Case "AT"
                Dim ID As String = Data.ToLower()
                If Users.ContainsKey(ID) Then
                    Send(Client, "AT1" & ID & STX & UserFields(Users(ID)) & STX & StateOf(ID)(0) & STX & Users(ID).Image)
                Else
                    Send(Client, "AT0" & Data)
                End If
            Case "EA"
                Dim ID As String = Data.ToLower()
                If Users.ContainsKey(ID) AndAlso Users(ID).Image <> "" Then
                    Send(Client, "EA1" & ID & STX & Users(ID).Image)
                Else
                    Send(Client, "EA0" & Data)
                End If
            Case "CB"
                Client.User.Image = Data
                Send(Client, "CB1")
            Case "CC"
                Dim Hashes() As String = Data.Split(ChrW(3))
                If Hashes.Length = 2 AndAlso Hashes(0).ToLower() = Client.User.PasswordHash Then
                    Client.User.PasswordHash = Hashes(1).ToLower()
                    Send(Client, "CC1")
                Else
                    Send(Client, "CC0")
                End If
            Case "AI"
                NextGroupID += 1
                PrivateGroups.Add(New PrivateGroup With {.ID = NextGroupID.ToString(), .Owner = Client.User.ID, .Name = Data})
                Send(Client, "AI1" & NextGroupID & STX & Data)
            Case "AJ"
                Dim Group As PrivateGroup = FindGroup(Client, F(0))
                If Group IsNot Nothing AndAlso F.Length > 2 AndAlso F(2) <> "" Then Group.Name = F(2)
                Send(Client, If(Group IsNot Nothing AndAlso F.Length > 2 AndAlso F(2) <> "", "AJ1", "AJ0") & Data)
            Case "AK"
                Dim Group As PrivateGroup = FindGroup(Client, Data)
                If Group IsNot Nothing Then PrivateGroups.Remove(Group)
                Send(Client, If(Group IsNot Nothing, "AK1", "AK0") & Data)
            Case "AN"
                Dim Group As PrivateGroup = FindGroup(Client, F(0))
                If Group Is Nothing OrElse F.Length < 2 OrElse Not Users.ContainsKey(F(1).ToLower()) Then
                    Send(Client, "AN0" & Data)
                ElseIf Group.Members.Contains(F(1).ToLower()) Then
                    Send(Client, "AN2" & Data)
                Else
                    Group.Members.Add(F(1).ToLower())
                    Send(Client, "AN1" & F(0) & STX & F(1).ToLower())
                End If
            Case "AO"
                Dim Group As PrivateGroup = FindGroup(Client, F(0))
                If Group IsNot Nothing Then Group.Members.Remove(F(1).ToLower())
                Send(Client, If(Group IsNot Nothing, "AO1", "AO0") & Data)
            Case "AP"
                Dim OldGroup As PrivateGroup = FindGroup(Client, F(0))
                Dim NewGroup As PrivateGroup = If(F.Length > 2, FindGroup(Client, F(2)), Nothing)
                If OldGroup IsNot Nothing AndAlso NewGroup IsNot Nothing Then
                    OldGroup.Members.Remove(F(1).ToLower())
                    If Not NewGroup.Members.Contains(F(1).ToLower()) Then NewGroup.Members.Add(F(1).ToLower())
                    Send(Client, "AP1" & Data)
                Else
                    Send(Client, "AP0" & Data)
                End If
            Case "AQ", "AV", "BD", "RA", "SA", "BG", "RB", "SB"
                Relay(Client, Command, Data, F(If(F.Length > 2, 2, F.Length - 1)))
            Case "BE"
                ' Who left, and from which dialog.
                If F.Length > 1 Then Relay(Client, Command, Client.User.ID & STX & F(0), F(1))
            Case "BF"
                ' Who is typing, in which dialog, and whether still typing.
                If F.Length > 2 Then Relay(Client, Command, Client.User.ID & STX & F(0) & STX & F(1), F(2))
            Case "CA"
                Client.User.Favorites = Data
                Send(Client, "CA1" & Data)
            Case "DA"
                If F.Length < 5 Then Return
                Dialogs.RemoveAll(Function(Saved) Saved.ID = F(0) AndAlso Saved.Owner = Client.User.ID)
                Dialogs.Add(New Dialog With {.ID = F(0), .Owner = Client.User.ID, .Users = F(2), .Title = F(3), .Rtf = F(4), .Time = Now.ToString("yyyyMMddHHmmss")})
            Case "DB", "DE"
                Dim Mine As List(Of Dialog) = Dialogs.FindAll(Function(Saved) Saved.Owner = Client.User.ID)
                Send(Client, Command & "0")
                For Each Saved As Dialog In Mine
                    Send(Client, Command & "1" & String.Join(STX, {Saved.ID, Saved.Owner, Saved.Time, Saved.Users, Saved.Title, Saved.Rtf}))
                Next
                Send(Client, Command & If(Mine.Count > 0, "4", "2"))
            Case "DC"
                Dim Count As Integer = Dialogs.RemoveAll(Function(Saved) Saved.ID = Data AndAlso Saved.Owner = Client.User.ID)
                Send(Client, If(Count > 0, "DC1", "DC0") & Data)
        End Select
    End Sub

    ' A memo as the AS, BA and BB frames carry it: id, the other user, time, body, font, files, read.
    Private Function MemoRecord(ByVal Listed As Memo, ByVal Other As String) As String
        Return String.Join(STX, {Listed.Guid, Other, Listed.Time, Listed.Rtf, Listed.Font, Listed.Files, If(Listed.Read, "1", "0")})
    End Function

    ' A memo reaches its recipient at once when signed in, else at the next sign-in.
    Private Sub Deliver(ByVal Sent As Memo)
        If Sent.Delivered OrElse Not Sessions.ContainsKey(Sent.Recipient) Then Return
        Sent.Delivered = True
        SendTo(Sent.Recipient, "AS1" & MemoRecord(Sent, Sent.Sender))
    End Sub

    Private Function FindGroup(ByVal Client As Session, ByVal ID As String) As PrivateGroup
        Return PrivateGroups.Find(Function(Group) Group.ID = ID AndAlso Group.Owner = Client.User.ID)
    End Function

    ' Hands the frame on, unchanged, to each online user in the list other than its sender.
    Private Sub Relay(ByVal Client As Session, ByVal Command As String, ByVal Data As String, ByVal Targets As String)
        For Each Target As String In Targets.Split(ChrW(3)).Distinct()
            If Target <> "" AndAlso Target.ToLower() <> Client.User.ID Then SendTo(Target.ToLower(), Command & "1" & Data)
        Next
    End Sub

    ' The call relay on the next port. Each side's first message is instruction 0 with "AA" + own
    ' ID + Chr(2) + partner ID; once both sides are in, each gets the other's greeting and the bytes
    ' are copied both ways until one side closes.
    Private ReadOnly RelayWaiting As New Dictionary(Of String, KeyValuePair(Of Socket, Byte()))

    Private Sub ServeRelay(ByVal RelayPort As Integer)
        Dim Listener As New TcpListener(IPAddress.Any, RelayPort)
        Listener.Start()
        Do
            Dim Connection As Socket = Listener.AcceptSocket()
            Dim Worker As New Thread(Sub() PairRelay(Connection)) With {.IsBackground = True}
            Worker.Start()
        Loop
    End Sub

    Private Sub PairRelay(ByVal Connection As Socket)
        Try
            Dim Header() As Byte = ReceiveExactly(Connection, 6)
            Dim Hello() As Byte = Header.Concat(ReceiveExactly(Connection, BitConverter.ToInt32(Header, 2))).ToArray()
            Dim Names() As String = Encoding.UTF8.GetString(Hello, 6, Hello.Length - 6).Substring(2).Split(ChrW(2))
            Dim Partner As KeyValuePair(Of Socket, Byte())
            SyncLock RelayWaiting
                If Not RelayWaiting.TryGetValue(Names(1) & STX & Names(0), Partner) Then
                    RelayWaiting(Names(0) & STX & Names(1)) = New KeyValuePair(Of Socket, Byte())(Connection, Hello)
                    Return
                End If
                RelayWaiting.Remove(Names(1) & STX & Names(0))
            End SyncLock
            Partner.Key.Send(Hello)
            Connection.Send(Partner.Value)
            Dim Back As New Thread(Sub() CopyRelay(Partner.Key, Connection)) With {.IsBackground = True}
            Back.Start()
            CopyRelay(Connection, Partner.Key)
        Catch
            Connection.Close()
        End Try
    End Sub

    Private Function ReceiveExactly(ByVal Connection As Socket, ByVal Count As Integer) As Byte()
        Dim Buffer(Count - 1) As Byte
        Dim Offset As Integer = 0
        Do While Offset < Count
            Dim Size As Integer = Connection.Receive(Buffer, Offset, Count - Offset, SocketFlags.None)
            If Size = 0 Then Throw New SocketException()
            Offset += Size
        Loop
        Return Buffer
    End Function

    Private Sub CopyRelay(ByVal Source As Socket, ByVal Target As Socket)
        Dim Buffer(65535) As Byte
        Try
            Do
                Dim Size As Integer = Source.Receive(Buffer)
                If Size = 0 Then Exit Do
                Target.Send(Buffer, Size, SocketFlags.None)
            Loop
        Catch
        End Try
        Source.Close()
        Target.Close()
    End Sub

    Private Sub Login(ByVal Client As Session, ByVal F() As String)
        Dim ID As String = F(0).ToLower()
        If F.Length < 4 OrElse Not Users.ContainsKey(ID) OrElse Users(ID).PasswordHash <> F(1).ToLower() Then
            Send(Client, "AB0아이디 또는 비밀번호가 맞지 않습니다.")
            Return
        End If

        ' The earlier session is told, and is closed a little later if it has not closed itself.
        If Sessions.ContainsKey(ID) AndAlso Sessions(ID) IsNot Client Then
            Dim Earlier As Session = Sessions(ID)
            Send(Earlier, "AR1")
            Sessions.Remove(ID)
            Dim Closer As New Thread(Sub()
                                         Thread.Sleep(5000)
                                         Earlier.Socket.Close()
                                     End Sub) With {.IsBackground = True}
            Closer.Start()
        End If

        Dim Person As User = Users(ID)
        Client.User = Person
        Client.State = 1
        Client.IP = F(2)
        Client.Port = F(3)
        Sessions(ID) = Client
        ' After the state: the newest messenger's version and where to fetch it.
        Send(Client, "AB1" & ID & STX & UserFields(Person) & STX & "1" & STX & Latest(1) & STX & Latest(2))
        SendTree(Client)
        For Each Ad As String() In Ads
            Send(Client, "EC1" & String.Join(STX, Ad.Skip(1)))
        Next
        For Each Notice As String() In Notices
            Send(Client, "EB1" & String.Join(STX, Notice.Skip(1)))
        Next
        Broadcast("AE1" & ID & STX & String.Join(STX, StateOf(ID)))
        For Each Waiting As Memo In Memos.FindAll(Function(M) M.Recipient = ID AndAlso Not M.HiddenByRecipient)
            Deliver(Waiting)
        Next
    End Sub

    Private Sub Logout(ByVal Client As Session)
        If Client.User Is Nothing OrElse Not Sessions.ContainsKey(Client.User.ID) OrElse Sessions(Client.User.ID) IsNot Client Then Return
        Sessions.Remove(Client.User.ID)
        Broadcast("AE1" & Client.User.ID & STX & "0" & STX & STX)
    End Sub

    ' The AG list: the company tree (each group before its members and subgroups), the user's own
    ' groups with their friends, then the shortcuts and favourites.
    Private Sub SendTree(ByVal Client As Session)
        Send(Client, "AG0")
        SendCompanyGroup(Client, "")
        For Each Group As PrivateGroup In PrivateGroups.FindAll(Function(Mine) Mine.Owner = Client.User.ID)
            Send(Client, "AG1" & String.Join(STX, {"P", "G", Group.ID, "", Group.Name, "", "", "", "", "", "", "", ""}))
            For Each Member As String In Group.Members
                Send(Client, "AG1" & String.Join(STX, {"P", "U", Member, Group.ID, UserFields(Users(Member))}) & STX & String.Join(STX, StateOf(Member)))
            Next
        Next
        For Each Link As String() In Links
            Send(Client, "AG1" & String.Join(STX, {"F", "U", Link(1), "", Link(2), "0", "", "", "", "", "", "", ""}))
        Next
        Dim Favorites() As String = Client.User.Favorites.Split(ChrW(3))
        For I As Integer = 0 To Favorites.Length - 2 Step 2
            Send(Client, "AG1" & String.Join(STX, {"F", "U", Favorites(I), "", Favorites(I + 1), "1", "", "", "", "", "", "", ""}))
        Next
        Send(Client, "AG4")
    End Sub

    Private Sub SendCompanyGroup(ByVal Client As Session, ByVal ParentID As String)
        For Each Group As String() In Groups.FindAll(Function(G) G(2) = ParentID)
            Send(Client, "AG1" & String.Join(STX, {"C", "G", Group(1), Group(2), Group(3), "", "", "", "", "", "", "", ""}))
            For Each Person As User In Users.Values.Where(Function(U) U.GroupID = Group(1))
                Send(Client, "AG1" & String.Join(STX, {"C", "U", Person.ID, Group(1), UserFields(Person)}) & STX & String.Join(STX, StateOf(Person.ID)))
            Next
            SendCompanyGroup(Client, Group(1))
        Next
    End Sub

End Module
