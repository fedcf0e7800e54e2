' Runs the chat dialog's chunked file transfer and the dialog's main-menu commands. Incoming
' protocol strings are split on ChrW(2): field 1 is the peer's login ID, field 4 the file handle
' and field 5 an offset. Each handler scans a 1-based slot table, FileSendInfoList for outgoing
' files or FileGetInfoList for incoming ones, for the in-use slot with that handle. FileDataSend
' answers an offset with one base64 chunk in a BG4 message, and FileDataReceive writes that chunk
' and replies with its running byte count in a BG3 message whose fields line up with what
' FileDataSend reads, so each reply asks for the next chunk. Progress, completion, cancel and
' error states are shown by overwriting text at each slot's EventIndex in RichTextBox, and the
' cancel methods and Catch blocks release slots, streams and progress controls.
Imports System.IO

Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

#Region "파일 전송"
    ''' <summary>
    ''' Slots for finished downloads that are offered through an "(열기)" link. FileDataReceive claims
    ''' the first free slot among indices 1 to 100, and the link tag carries that index.
    ''' </summary>
    Private FileOpenInfoList() As FileOpenInfoType

    ''' <summary>
    ''' Sets the progress graph mode of recipient SP(1) on the outgoing slot whose handle is SP(4).
    ''' Mode is True when Form_Main.Socket holds a connected direct socket for that ID and False
    ''' otherwise, which is the same test that picks direct or relayed sending in FileDataSend.
    ''' </summary>
    Public Sub FileSendStart(ByVal Data As String)
        Dim SP() As String = Split(Data, ChrW(2))
        Dim I As Integer
        Dim CancelData As String = ""

        For I = 1 To UBound(FileSendInfoList)
            With FileSendInfoList(I)
                ' And evaluates both sides, so FileHandle is compared even for unused slots. Only
                ' the first in-use slot with a matching handle is handled, because of the Exit For
                ' after the Try.
                If .IsUse And .FileHandle = SP(4) Then
                    Try
                        If Form_Main.Socket.UserSocketList.ContainsKey(SP(1)) AndAlso Form_Main.Socket.UserSocketList(SP(1)).IsConnect Then
                            For Each UserInfo In .UserInfo
                                If UserInfo.UserID = SP(1) Then
                                    UserInfo.Graph.Mode = True
                                    Exit For
                                End If
                            Next
                        Else
                            For Each UserInfo In .UserInfo
                                If UserInfo.UserID = SP(1) Then
                                    UserInfo.Graph.Mode = False
                                    Exit For
                                End If
                            Next
                        End If
                    Catch
                        ' Any exception here abandons the whole send. The stream is closed, the
                        ' status text at EventIndex is replaced, and a BG2 message naming every
                        ' dialog member goes to the server.
                        If .FileStream IsNot Nothing Then
                            .FileStream.Close()
                        End If
                        ' Selecting a fixed-length span at EventIndex and assigning SelectedText
                        ' overwrites the earlier status text in place. The trailing spaces pad the
                        ' new text.
                        RichTextBox.SelectionStart = FileSendInfoList(I).EventIndex
                        RichTextBox.SelectionLength = 36
                        RichTextBox.SelectionFont = New Font("돋움", 9)
                        RichTextBox.SelectedText = "파일 전송중 오류가 발생 했습니다.                 "
                        Application.DoEvents()

                        ' CancelData becomes each key of List_Dialog followed by ChrW(3). For
                        ' members a and b it is "a" & ChrW(3) & "b" & ChrW(3).
                        For Each UserInfo In List_Dialog.Keys
                            CancelData &= UserInfo & ChrW(3)
                        Next
                        ' IsUse is cleared before BG2 is sent, so later messages carrying this
                        ' handle no longer match any slot.
                        FileSendInfoList(I).IsUse = False
                        Form_Main.Socket.SendData("BG2" & ChrW(2) & MyInfo.LoginID & ChrW(2) & CancelData & ChrW(2) & DialogGuid & ChrW(2) & FileSendInfoList(I).FileHandle & ChrW(2))
                        TextBox.Focus()
                    End Try
                    Exit For
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Serves one chunk of an outgoing file to recipient SP(1). It seeks to the offset in field 5,
    ''' reads up to 8192 bytes, base64-encodes them, sends BG4 and updates that recipient's
    ''' progress. At end of file it retires the recipient and, when no recipients remain, the whole
    ''' slot.
    ''' </summary>
    Public Sub FileDataSend(ByVal Data As String)
        Dim SP() As String = Split(Data, ChrW(2))
        Dim I, II As Integer
        Dim CancelData As String = ""
        ' 8192 bytes is the largest chunk. The 65536 progress test below depends on positions
        ' landing on multiples of this size.
        Dim Buffer(8191) As Byte
        Dim TEMP_Data As String


        For I = 1 To UBound(FileSendInfoList)
            With FileSendInfoList(I)
                If .IsUse And .FileHandle = SP(4) Then
                    Try
                        ' Each request seeks to its own offset instead of continuing from the last
                        ' read. Several recipients can therefore share one stream, and a repeated
                        ' offset resends the same bytes. Val returns 0 for a non-numeric field,
                        ' which restarts at the beginning.
                        .FileStream.Seek(Val(SP(5)), SeekOrigin.Begin)
                        Dim ReadByte As Integer = .FileStream.Read(Buffer, 0, Buffer.Length)
                        ' On the last chunk ReadByte is smaller than the buffer, so only that many
                        ' bytes are encoded. At or past end of file it is 0 and the payload is
                        ' empty.
                        TEMP_Data = Convert.ToBase64String(Buffer, 0, ReadByte)


                        For II = 1 To UBound(.UserInfo)
                            If .UserInfo(II).UserID = SP(1) Then
                                ' Progress is redrawn only when Position is a multiple of 65536,
                                ' which is every eighth full chunk. For example, after reading at
                                ' offset 57344 the Position is 65536. For a 1048576-byte file,
                                ' Percent = CInt(6.25) = 6 and FilePosition = "064 KB". A final
                                ' partial chunk that isn't on such a boundary doesn't redraw.
                                If .FileStream.Position Mod 65536 = 0 Then
                                    .UserInfo(II).Graph.Percent = CInt((.FileStream.Position / .FileSize) * 100)
                                    .UserInfo(II).Graph.FilePosition = Format(.FileStream.Position / 1024, "#,000") & " KB"
                                    .UserInfo(II).Graph.Refresh()
                                End If
                                Exit For
                            End If
                        Next

                        ' A connected direct socket to the recipient is preferred, and otherwise
                        ' the identical string is relayed through Form_Main.Socket. Field 5 is the
                        ' echoed offset, then ChrW(3), then the base64 data, which is the layout
                        ' FileDataReceive splits.
                        If Form_Main.Socket.UserSocketList.ContainsKey(SP(1)) AndAlso Form_Main.Socket.UserSocketList(SP(1)).IsConnect Then
                            Form_Main.Socket.UserSocketList(SP(1)).SendData("BG4" & ChrW(2) & MyInfo.LoginID & ChrW(2) & SP(1) & ChrW(2) & DialogGuid & ChrW(2) & FileSendInfoList(I).FileHandle & ChrW(2) & SP(5) & ChrW(3) & TEMP_Data)
                        Else
                            Form_Main.Socket.SendData("BG4" & ChrW(2) & MyInfo.LoginID & ChrW(2) & SP(1) & ChrW(2) & DialogGuid & ChrW(2) & FileSendInfoList(I).FileHandle & ChrW(2) & SP(5) & ChrW(3) & TEMP_Data)
                        End If

                        ' Lets the form repaint and process pending messages between chunks. This
                        ' may run other handlers before this one returns.
                        Application.DoEvents()

                        ' This recipient has reached end of file. Its entry is freed and UserCount
                        ' drops by one, but the stream stays open while other recipients still
                        ' read from it.
                        If .FileStream.Position >= .FileSize Then
                            GetUserInfo(SP(1))

                            For II = 1 To UBound(.UserInfo)
                                If .UserInfo(II).UserID <> "" AndAlso .UserInfo(II).UserID = SP(1) Then
                                    RichTextBox.SelectionStart = FileSendInfoList(I).UserInfo(II).EventIndex
                                    RichTextBox.SelectionLength = 33
                                    RichTextBox.SelectionFont = New Font("돋움", 9)
                                    RichTextBox.SelectedText = "님께 파일 전송을 완료 했습니다.               "


                                    If Me.Controls.Contains(FileSendInfoList(I).UserInfo(II).Graph) Then
                                        Me.Controls.Remove(FileSendInfoList(I).UserInfo(II).Graph)
                                    End If

                                    ' An empty UserID is what marks a recipient entry as free. The
                                    ' UserID <> "" checks in the other loops skip such entries.
                                    .UserInfo(II).UserID = ""
                                    .UserCount -= 1
                                    Timer.Start()
                                    Exit For
                                End If
                            Next

                            ' Only when the last recipient finishes is the slot released and its
                            ' stream closed. The slot-level status text then reports completion.
                            If .UserCount <= 0 Then
                                .IsUse = False
                                If .FileStream IsNot Nothing Then
                                    .FileStream.Close()
                                End If
                                RichTextBox.SelectionStart = FileSendInfoList(I).EventIndex
                                RichTextBox.SelectionLength = 26
                                RichTextBox.SelectionFont = New Font("돋움", 9)
                                RichTextBox.SelectedText = "파일 전송을 완료 했습니다.           "
                                Timer.Start()
                            End If
                            TextBox.Focus()
                        End If
                    Catch
                        ' A failure while serving one recipient ends the send for all of them. The
                        ' stream closes, every remaining entry is cleared and its graph removed,
                        ' and BG2 lists all dialog members.
                        If .FileStream IsNot Nothing Then
                            .FileStream.Close()
                        End If
                        RichTextBox.SelectionStart = FileSendInfoList(I).EventIndex
                        RichTextBox.SelectionLength = 26
                        RichTextBox.SelectionFont = New Font("돋움", 9)
                        RichTextBox.SelectedText = "파일 전송을 취소 했습니다.           "
                        TextBox.Focus()

                        For Each UserInfo In List_Dialog.Keys
                            CancelData &= UserInfo & ChrW(3)
                        Next

                        ' Every entry that still has a UserID gets its own error text and graph
                        ' removal. UserCount drops once per entry cleared.
                        For II = 1 To UBound(FileSendInfoList(I).UserInfo)
                            If FileSendInfoList(I).UserInfo(II).UserID <> "" Then
                                FileSendInfoList(I).UserInfo(II).UserID = ""
                                FileSendInfoList(I).UserCount -= 1

                                RichTextBox.SelectionStart = FileSendInfoList(I).UserInfo(II).EventIndex
                                RichTextBox.SelectionLength = 33
                                RichTextBox.SelectionFont = New Font("돋움", 9)
                                RichTextBox.SelectedText = "님께 파일 전송중 오류가 발생 했습니다.           "

                                If Me.Controls.Contains(FileSendInfoList(I).UserInfo(II).Graph) Then
                                    Me.Controls.Remove(FileSendInfoList(I).UserInfo(II).Graph)
                                End If
                            End If
                        Next
                        Timer.Start()
                        Application.DoEvents()
                        ' IsUse is cleared after the cleanup and just before BG2. From then on,
                        ' late requests for this handle match no slot.
                        FileSendInfoList(I).IsUse = False
                        Form_Main.Socket.SendData("BG2" & ChrW(2) & MyInfo.LoginID & ChrW(2) & CancelData & ChrW(2) & DialogGuid & ChrW(2) & FileSendInfoList(I).FileHandle & ChrW(2))
                    End Try
                    Exit For
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Handles one chunk of an incoming file, where field 5 is an offset, ChrW(3), then base64
    ''' data. The bytes are written at that offset and FileOffset is advanced. The download then
    ''' either completes or reports the new count to the sender as BG3.
    ''' </summary>
    Public Sub FileDataReceive(ByVal Data As String)
        Dim SP() As String = Split(Data, ChrW(2))
        Dim SP2() As String
        Dim I, II As Integer
        Dim Buffer() As Byte = Nothing


        For I = 1 To UBound(FileGetInfoList)
            With FileGetInfoList(I)
                If .IsUse And .FileHandle = SP(4) Then
                    Try
                        ' Splitting on ChrW(3) works because base64 text never contains that
                        ' character. A missing data part or invalid base64 throws and lands in the
                        ' Catch as a download error.
                        SP2 = Split(SP(5), ChrW(3))
                        Buffer = Convert.FromBase64String(SP2(1))

                        Dim ChunkOffset As Double = Val(SP2(0))
                        ' Rejects chunks that start before 0 or end past FileSize. For example,
                        ' with FileSize 10000 and offset 8192, 1808 bytes end at 10000 and pass,
                        ' but 2000 bytes would end at 10192 and fail. The thrown exception takes
                        ' the error path.
                        If ChunkOffset < 0 OrElse ChunkOffset + Buffer.Length > FileGetInfoList(I).FileSize Then
                            Throw New InvalidDataException()
                        End If

                        FileGetInfoList(I).FileStream.Seek(ChunkOffset, SeekOrigin.Begin)
                        FileGetInfoList(I).FileStream.Write(Buffer, 0, Buffer.Length)
                        ' FileOffset is the sum of chunk lengths, not the stream position. This
                        ' sum decides completion and is the value sent back in BG3.
                        .FileOffset += Buffer.Length

                        If .FileOffset >= FileGetInfoList(I).FileSize Then
                            ' The stream is closed before the slot is released and the "(열기)" link
                            ' is offered. Opening the file then sees all written bytes.
                            FileGetInfoList(I).FileStream.Close()
                            RichTextBox.SelectionStart = FileGetInfoList(I).EventIndex
                            RichTextBox.SelectionLength = 49
                            RichTextBox.SelectionFont = New Font("돋움", 9)
                            RichTextBox.SelectedText = "파일 다운로드를 완료 했습니다.                                "


                            If Me.Controls.Contains(FileGetInfoList(I).Graph) Then
                                Me.Controls.Remove(FileGetInfoList(I).Graph)
                            End If


                            TextBox.Focus()

                            Timer.Start()
                            .IsUse = False
                            ' Claims the first free FileOpenInfoList slot among 1 to 100 for the
                            ' finished file. Its index becomes the link tag, so slot 7 gives
                            ' "E007". If all 100 are in use, no open link is inserted.
                            For II = 1 To 100
                                If Not FileOpenInfoList(II).IsUse Then
                                    FileOpenInfoList(II).IsUse = True
                                    FileOpenInfoList(II).FileName = FileGetInfoList(I).FileName
                                    RichTextBox.InsertLink(New Font("돋움", 9), "(열기)", "E" & Format(II, "000"), FileGetInfoList(I).EventIndex + 19)
                                    Exit For
                                End If
                            Next
                        ' Mode 2 marks a download that hasn't yet received a chunk. The first
                        ' chunk moves it to Mode 3 and builds the progress display, and later
                        ' chunks only update it.
                        ElseIf .FileOffset < .FileSize Then
                            If FileGetInfoList(I).Mode = 2 Then
                                FileGetInfoList(I).Mode = 3
                                RichTextBox.SelectionStart = FileGetInfoList(I).EventIndex
                                RichTextBox.SelectionLength = 49
                                RichTextBox.SelectionFont = New Font("돋움", 9)
                                RichTextBox.SelectedText = "다운로드중..                                         "

                                ' The progress control is added to the form and embedded at
                                ' EventIndex + 15. Its Mode records whether replies go directly to
                                ' the sender, using the same test as the reply below.
                                FileGetInfoList(I).Graph = New Control_Progress()
                                If Form_Main.Socket.UserSocketList.ContainsKey(FileGetInfoList(I).SenderID) AndAlso Form_Main.Socket.UserSocketList(FileGetInfoList(I).SenderID).IsConnect Then
                                    FileGetInfoList(I).Graph.Mode = True
                                Else
                                    FileGetInfoList(I).Graph.Mode = False
                                End If

                                Me.Controls.Add(FileGetInfoList(I).Graph)
                                RichTextBox.InsertControl(FileGetInfoList(I).Graph, FileGetInfoList(I).EventIndex + 15)
                                ' The cancel link sits at EventIndex + 19, and on completion the
                                ' open link goes to that same offset. Its tag is "D" plus the
                                ' 3-digit slot index, for example "D003" for slot 3.
                                RichTextBox.InsertLink(New Font("돋움", 9), "(취소)", "D" & Format(I, "000"), FileGetInfoList(I).EventIndex + 19)
                            ElseIf FileGetInfoList(I).Mode = 3 Then
                                ' Redraws every 65536 received bytes, which is every eighth full
                                ' 8192-byte chunk. The FileSize check keeps a zero size from
                                ' dividing.
                                If .FileOffset Mod 65536 = 0 Then
                                    If .FileSize <> 0 Then FileGetInfoList(I).Graph.Percent = CInt((.FileOffset / .FileSize) * 100) Else FileGetInfoList(I).Graph.Percent = 0
                                    FileGetInfoList(I).Graph.FilePosition = Format(.FileOffset / 1024, "#,000") & " KB"
                                    FileGetInfoList(I).Graph.Refresh()
                                End If
                            End If
                            ' Reports the new FileOffset as field 5 with this user's ID in field 1
                            ' and the handle in field 4. Those are the positions FileDataSend
                            ' reads, so this reply requests the next chunk. A direct socket is
                            ' preferred and the server relay is the fallback.
                            If Form_Main.Socket.UserSocketList.ContainsKey(FileGetInfoList(I).SenderID) AndAlso Form_Main.Socket.UserSocketList(FileGetInfoList(I).SenderID).IsConnect Then
                                Form_Main.Socket.UserSocketList(FileGetInfoList(I).SenderID).SendData("BG3" & ChrW(2) & MyInfo.LoginID & ChrW(2) & FileGetInfoList(I).SenderID & ChrW(2) & DialogGuid & ChrW(2) & FileGetInfoList(I).FileHandle & ChrW(2) & .FileOffset.ToString())
                            Else
                                Form_Main.Socket.SendData("BG3" & ChrW(2) & MyInfo.LoginID & ChrW(2) & FileGetInfoList(I).SenderID & ChrW(2) & DialogGuid & ChrW(2) & FileGetInfoList(I).FileHandle & ChrW(2) & .FileOffset.ToString())
                            End If
                            Application.DoEvents()
                        End If
                    Catch
                        ' Any failure ends this download. The slot is freed, the stream closed and
                        ' the graph removed and released. The error text is written only for Mode
                        ' 2 or Mode 3, so other modes keep their current text.
                        FileGetInfoList(I).IsUse = False
                        If .FileStream IsNot Nothing Then
                            .FileStream.Close()
                        End If

                        If Me.Controls.Contains(FileGetInfoList(I).Graph) Then
                            Me.Controls.Remove(FileGetInfoList(I).Graph)
                        End If

                        If FileGetInfoList(I).Graph IsNot Nothing Then
                            FileGetInfoList(I).Graph = Nothing
                        End If

                        RichTextBox.SelectionStart = FileGetInfoList(I).EventIndex

                        If FileGetInfoList(I).Mode = 2 Then
                            RichTextBox.SelectionLength = 49
                            RichTextBox.SelectionFont = New Font("돋움", 9)
                            RichTextBox.SelectedText = "파일 다운로드중 오류가 발생 했습니다.                            "
                        ElseIf FileGetInfoList(I).Mode = 3 Then
                            RichTextBox.SelectionLength = 49
                            RichTextBox.SelectionFont = New Font("돋움", 9)
                            RichTextBox.SelectedText = "파일 다운로드중 오류가 발생 했습니다.                            "
                        End If
                        Timer.Start()
                    End Try
                    Exit For
                End If
            End With
        Next
    End Sub

    ''' <summary>
    ''' Stops incoming downloads in FileGetInfoList. With ExtraData empty, only the slot whose
    ''' handle matches field 4 of Data is stopped, and then the method returns. Otherwise every
    ''' in-use slot whose SenderID equals ExtraData is stopped. A per-slot Try ignores errors so the
    ''' scan continues.
    ''' </summary>
    Public Sub FileSendCancel(ByVal Data As String, Optional ByVal ExtraData As String = "")
        Dim SP() As String
        Dim I As Integer
        If ExtraData = "" Then
            SP = Split(Data, ChrW(2))
            For I = 1 To UBound(FileGetInfoList)
                Try
                    With FileGetInfoList(I)
                        If .IsUse And .FileHandle = SP(4) Then
                            ' IsUse is cleared first so chunks still in flight for this handle are
                            ' ignored by FileDataReceive.
                            FileGetInfoList(I).IsUse = False
                            If .FileStream IsNot Nothing Then
                                .FileStream.Close()
                            End If

                            If Me.Controls.Contains(FileGetInfoList(I).Graph) Then
                                Me.Controls.Remove(FileGetInfoList(I).Graph)
                            End If

                            ' Dropping the Graph reference after removing it from Controls leaves
                            ' no progress control attached to the freed slot.
                            If FileGetInfoList(I).Graph IsNot Nothing Then
                                FileGetInfoList(I).Graph = Nothing
                            End If

                            RichTextBox.SelectionStart = FileGetInfoList(I).EventIndex
                            RichTextBox.SelectionLength = 49
                            RichTextBox.SelectionFont = New Font("돋움", 9)
                            RichTextBox.SelectedText = "파일 다운로드가 취소 되었습니다.                               "
                            Exit Sub
                        End If
                    End With
                Catch
                End Try
            Next
            ' Returns here so a handle-based cancel never falls into the sender-based loop below,
            ' even when no slot matched.
            Exit Sub
        End If

        ' Sender-based mode has no Exit Sub, so every download from that sender is stopped, not
        ' only the first.
        For I = 1 To UBound(FileGetInfoList)
            Try
                With FileGetInfoList(I)
                    If .IsUse And .SenderID = ExtraData Then
                        FileGetInfoList(I).IsUse = False
                        If .FileStream IsNot Nothing Then
                            .FileStream.Close()
                        End If

                        If Me.Controls.Contains(FileGetInfoList(I).Graph) Then
                            Me.Controls.Remove(FileGetInfoList(I).Graph)
                        End If

                        If FileGetInfoList(I).Graph IsNot Nothing Then
                            FileGetInfoList(I).Graph = Nothing
                        End If

                        RichTextBox.SelectionStart = FileGetInfoList(I).EventIndex
                        RichTextBox.SelectionLength = 49
                        RichTextBox.SelectionFont = New Font("돋움", 9)
                        RichTextBox.SelectedText = "파일 다운로드가 취소 되었습니다.                               "
                    End If
                End With
            Catch
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Removes one recipient from outgoing sends in FileSendInfoList. With ExtraData empty, the
    ''' recipient is field 1 of Data on the slot whose handle is field 4. Otherwise ExtraData is
    ''' removed from every in-use send. A slot closes its stream once its UserCount reaches zero.
    ''' </summary>
    Public Sub FileDownloadCancel(ByVal Data As String, Optional ByVal ExtraData As String = "")
        Dim SP() As String
        Dim I, II As Integer

        If ExtraData = "" Then
            SP = Split(Data, ChrW(2))

            For I = 1 To UBound(FileSendInfoList)
                Try
                    With FileSendInfoList(I)
                        If .IsUse And .FileHandle = SP(4) Then
                            For II = 1 To UBound(.UserInfo)
                                ' Matches only live entries. Freeing the entry and decrementing
                                ' UserCount mirrors the completion path in FileDataSend.
                                If .UserInfo(II).UserID <> "" AndAlso .UserInfo(II).UserID = SP(1) Then
                                    RichTextBox.SelectionStart = FileSendInfoList(I).UserInfo(II).EventIndex
                                    RichTextBox.SelectionLength = 33
                                    RichTextBox.SelectionFont = New Font("돋움", 9)
                                    RichTextBox.SelectedText = "님께 파일 전송이 취소 되었습니다.              "


                                    If Me.Controls.Contains(FileSendInfoList(I).UserInfo(II).Graph) Then
                                        Me.Controls.Remove(FileSendInfoList(I).UserInfo(II).Graph)
                                    End If


                                    .UserInfo(II).UserID = ""
                                    .UserCount -= 1
                                    Exit For
                                End If
                            Next

                            ' This check runs even when no entry matched. A slot whose count is
                            ' already zero or below is closed here.
                            If .UserCount <= 0 Then
                                .IsUse = False
                                If .FileStream IsNot Nothing Then
                                    .FileStream.Close()
                                End If
                                RichTextBox.SelectionStart = FileSendInfoList(I).EventIndex
                                RichTextBox.SelectionLength = 26
                                RichTextBox.SelectionFont = New Font("돋움", 9)
                                RichTextBox.SelectedText = "파일 전송이 취소 되었습니다.          "
                            End If
                            Exit Sub
                        End If
                    End With
                Catch
                End Try
            Next
            Exit Sub
        End If

        For I = 1 To UBound(FileSendInfoList)
            Try
                With FileSendInfoList(I)
                    ' Scans every in-use send, because one user can be a recipient of several
                    ' files at once.
                    If .IsUse Then
                        For II = 1 To UBound(.UserInfo)
                            If .UserInfo(II).UserID <> "" AndAlso .UserInfo(II).UserID = ExtraData Then
                                RichTextBox.SelectionStart = FileSendInfoList(I).UserInfo(II).EventIndex
                                RichTextBox.SelectionLength = 33
                                RichTextBox.SelectionFont = New Font("돋움", 9)
                                RichTextBox.SelectedText = "님께 파일 전송이 취소 되었습니다.              "


                                If Me.Controls.Contains(FileSendInfoList(I).UserInfo(II).Graph) Then
                                    Me.Controls.Remove(FileSendInfoList(I).UserInfo(II).Graph)
                                End If

                                .UserInfo(II).UserID = ""
                                .UserCount -= 1
                                Exit For
                            End If
                        Next

                        If .UserCount <= 0 Then
                            .IsUse = False
                            If .FileStream IsNot Nothing Then
                                .FileStream.Close()
                            End If
                            RichTextBox.SelectionStart = FileSendInfoList(I).EventIndex
                            RichTextBox.SelectionLength = 26
                            RichTextBox.SelectionFont = New Font("돋움", 9)
                            RichTextBox.SelectedText = "파일 전송이 취소 되었습니다.          "
                        End If
                    End If
                End With
            Catch
            End Try
        Next
    End Sub
#End Region

    Private Sub MainMenu_창닫기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_창닫기.Click
        Me.Close()
    End Sub

    Private Sub MainMenu_공지사항보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_공지사항보기.Click
        Form_gonji.Show()
    End Sub

    Private Sub MainMenu_받은파일폴더열기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_받은파일폴더열기.Click
        Try
            ' Creates the receive folder if it is absent, then asks the shell to open it. Failures
            ' in either step are silently ignored.
            My.Computer.FileSystem.CreateDirectory(EnvironmentInfo.FileReceivePath)
            Process.Start(EnvironmentInfo.FileReceivePath)
        Catch
        End Try
    End Sub

    Private Sub MainMenu_대화내용저장하기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_대화내용저장하기.Click
        ' Saving is attempted only when DialogTitleData is non-empty.
        If DialogTitleData.Length > 0 Then
            DialogDataSave()
        End If
    End Sub

    ''' <summary>
    ''' Brings up Form_MemoBox, showing it first with DisplayType 4 when hidden. It then switches
    ''' the window to its user list view before requesting past conversations.
    ''' </summary>
    Private Sub MainMenu_지난대화보기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_지난대화보기.Click
        If Not Form_MemoBox.Visible Then
            Form_MemoBox.DisplayType = 4
            Form_MemoBox.Show()
        End If
        Form_MemoBox.WindowState = FormWindowState.Normal
        Form_MemoBox.BringToFront()
        Form_MemoBox.Activate()

        With Form_MemoBox
            .ListView.Visible = False
            .UserListView.Visible = True
            .ComboBox.Visible = False
            .UserComboBox.SelectedIndex = 0
            .UserComboBox.Visible = True
            .UserListView.SmallImageList = Form_Main.ImageList
            .DisplayType = 4
            .UserComboBox.SelectedIndex = 0
            .UserListView.View = View.Details
            .UserListView.Columns(0).Text = "대화상대"
            .UserListView.Columns(1).Text = "제목"
            .UserListView.Columns(2).Text = "날짜"
            .UserListView.Columns(3).Text = "크기"
            Application.DoEvents()
            ' Drawing of the list is suspended and its items cleared before "DB" is sent. Entries
            ' from an earlier view therefore don't mix with the new results.
            .UserListView.BeginUpdate()
            .UserListView.Items.Clear()
            Form_Main.Socket.SendData("DB")
        End With
    End Sub

    Private Sub MainMenu_초대하기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_초대하기.Click
        PictureBox_초대_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Builds the recipient list from every dialog member except this user, each followed by
    ''' ChrW(3).
    ''' </summary>
    Private Sub MainMenu_쪽지보내기_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_쪽지보내기.Click
        Dim SendMessageList As String = ""
        For Each UserID In List_Dialog.Keys
            If UserID <> MyInfo.LoginID Then SendMessageList &= UserID & ChrW(3)
        Next
        ShowMemoSend(SendMessageList)
    End Sub

    Private Sub MainMenu_파일보내기_Click(sender As System.Object, e As System.EventArgs) Handles MainMenu_파일보내기.Click
        Dim Files As String = ""
        Dim File As String = ""
        Dim Count As Integer

        With OpenFileDialog
            .Title = "파일"
            .Filter = "모든 파일 (*.*)|*.*"
            .Multiselect = True
        End With

        If OpenFileDialog.ShowDialog = DialogResult.OK Then
            For Each File In OpenFileDialog.FileNames
                ' Keeps only selected files that exist and have a length above zero. Each kept
                ' path is followed by ChrW(3), and the list goes to InternalDisplayMessage with
                ' type 2 only if at least one path was kept.
                If File.Length > 0 AndAlso My.Computer.FileSystem.FileExists(File) AndAlso My.Computer.FileSystem.GetFileInfo(File).Length > 0 Then
                    Count += 1
                    Files &= File & ChrW(3)
                End If
            Next

            If Count > 0 Then
                InternalDisplayMessage(Files, 2)
            End If
        End If
    End Sub

    Private Sub MainMenu_내대화명설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_내대화명설정.Click
        If Not Form_Setting.Visible Then
            ' Button_03 is passed as the sender to choose which settings page Button_01_Click
            ' shows.
            Form_Setting.Button_01_Click(Form_Setting.Button_03, Nothing)
            ' Focused when the dialog is shown.
            Form_Setting.ActiveControl = Form_Setting.MyNickNameText
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

    Private Sub MainMenu_환경설정_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_환경설정.Click
        If Not Form_Setting.Visible Then
            ' Opens the settings dialog modally, passing Button_01 as the sender to choose the
            ' page. Nothing happens if it is already visible.
            Form_Setting.Button_01_Click(Form_Setting.Button_01, Nothing)
            Form_Setting.ShowDialog(Me)
        End If
    End Sub

    Private Sub MainMenu_항상위_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_항상위.Click
        ' Toggles the menu check and applies the new state both to TopMost and through
        ' SetAlwaysOnTop.
        MainMenu_항상위.Checked = Not MainMenu_항상위.Checked
        If MainMenu_항상위.Checked Then
            Me.TopMost = True
        Else
            Me.TopMost = False
        End If
        SetAlwaysOnTop(MainMenu_항상위.Checked)
    End Sub

    Private Sub MainMenu_온라인_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_온라인.Click
        ' Each status item passes a fixed state code from 1 to 6 to Form_Main.MyStateProcess, with
        ' False as the second argument.
        Form_Main.MyStateProcess(1, False)
    End Sub

    Private Sub MainMenu_자리비움_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_자리비움.Click
        Form_Main.MyStateProcess(2, False)
    End Sub

    Private Sub MainMenu_다른작업중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_다른작업중.Click
        Form_Main.MyStateProcess(3, False)
    End Sub

    Private Sub MainMenu_통화중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_통화중.Click
        Form_Main.MyStateProcess(4, False)
    End Sub

    Private Sub MainMenu_회의중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_회의중.Click
        Form_Main.MyStateProcess(5, False)
    End Sub

    Private Sub MainMenu_외근중_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MainMenu_외근중.Click
        Form_Main.MyStateProcess(6, False)
    End Sub
End Class
