Partial Public Class Form_Dialog
    Inherits System.Windows.Forms.Form

    Private Sub RichTextBox_LinkClicked(sender As Object, e As LinkClickedEventArgs) Handles RichTextBox.LinkClicked

        Dim Info() As String
        Dim DeleteID As String = ""
        Dim FileName As String = ""

        Info = Split(e.LinkText, Chr(1))

        Select Case Mid(Info(1), 1, 1)
            '파일 전송 취소
            Case "A"
                Try
                    If FileSendInfoList(CInt(Mid(Info(1), 2))).FileStream IsNot Nothing Then FileSendInfoList(CInt(Mid(Info(1), 2))).FileStream.Close()

                    RichTextBox.SelectionStart = FileSendInfoList(CInt(Mid(Info(1), 2))).EventIndex
                    RichTextBox.SelectionLength = 26
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectedText = "파일 전송을 취소 했습니다.           "

                    For i As Integer = 1 To UBound(FileSendInfoList(CInt(Mid(Info(1), 2))).UserInfo)
                        If FileSendInfoList(CInt(Mid(Info(1), 2))).UserInfo(i).UserID <> "" Then
                            FileSendInfoList(CInt(Mid(Info(1), 2))).UserInfo(i).UserID = ""
                            FileSendInfoList(CInt(Mid(Info(1), 2))).UserCount -= 1
                            RichTextBox.SelectionStart = FileSendInfoList(CInt(Mid(Info(1), 2))).UserInfo(i).EventIndex
                            RichTextBox.SelectionLength = 33
                            RichTextBox.SelectionFont = New Font("돋움", 9)
                            RichTextBox.SelectedText = "님께 파일 전송을 취소 했습니다.               "
                        End If
                    Next

                    FileSendInfoList(CInt(Mid(Info(1), 2))).IsUse = False

                    For Each Key As String In List_Dialog.Keys
                        DeleteID = DeleteID & Key & Chr(3)
                    Next

                    Form_Main.Socket.SendData("BG2" & Chr(2) & MyInfo.LoginID & Chr(2) & DeleteID & Chr(2) & DialogGuid & Chr(2) & FileSendInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2))
                    TextBox.Focus()

                Catch

                End Try

                '파일 수신
            Case "B"
                Try
                    RichTextBox.SelectionStart = FileGetInfoList(CInt(Mid(Info(1), 2))).EventIndex
                    RichTextBox.SelectionLength = 49
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectedText = "파일 다운로드를 시작합니다.                                  "
                    FileGetInfoList(CInt(Mid(Info(1), 2))).Mode = 2
                    FileGetInfoList(CInt(Mid(Info(1), 2))).FileOffset = 0
                    TextBox.Focus()

                    Dim ReceiveName As String = System.IO.Path.GetFileName(FileGetInfoList(CInt(Mid(Info(1), 2))).FileName)

                    FileName = EnvironmentInfo.FileReceivePath & ".\" & ReceiveName

                    If My.Computer.FileSystem.FileExists(FileName) Then
                        If InStrRev(ReceiveName, ".") > 0 Then
                            FileName = Mid(FileName, 1, InStrRev(FileName, ".") - 1) & " (" & Format(Now(), "yyyyMMddHHmmss") & ")" & Mid(FileName, InStrRev(FileName, "."))
                        Else
                            FileName = FileName & " (" & Format(Now(), "yyyyMMddHHmmss") & ")"
                        End If
                    End If

                    FileGetInfoList(CInt(Mid(Info(1), 2))).FileName = FileName

                    FileGetInfoList(CInt(Mid(Info(1), 2))).FileStream = New System.IO.FileStream(FileGetInfoList(CInt(Mid(Info(1), 2))).FileName, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)

                    If Form_Main.Socket.UserSocketList.ContainsKey(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID) AndAlso Form_Main.Socket.UserSocketList.Item(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID).IsConnect = True Then
                        Form_Main.Socket.UserSocketList.Item(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID).SendData("BG1" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2))
                        Application.DoEvents()
                        Form_Main.Socket.UserSocketList.Item(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID).SendData("BG3" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileOffset.ToString)
                    Else
                        Form_Main.Socket.SendData("BG1" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2))
                        Application.DoEvents()
                        Form_Main.Socket.SendData("BG3" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileOffset.ToString)
                    End If
                Catch

                End Try

                '파일 수신 취소
            Case "C"
                Try
                    If FileGetInfoList(CInt(Mid(Info(1), 2))).FileStream IsNot Nothing Then FileGetInfoList(CInt(Mid(Info(1), 2))).FileStream.Close()

                    RichTextBox.SelectionStart = FileGetInfoList(CInt(Mid(Info(1), 2))).EventIndex
                    RichTextBox.SelectionLength = 49
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectedText = "파일 다운로드를 취소 했습니다.                                "

                    FileGetInfoList(CInt(Mid(Info(1), 2))).IsUse = False

                    TextBox.Focus()

                    If Form_Main.Socket.UserSocketList.ContainsKey(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID) AndAlso Form_Main.Socket.UserSocketList.Item(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID).IsConnect = True Then
                        Form_Main.Socket.UserSocketList.Item(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID).SendData("BG5" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2))
                    Else
                        Form_Main.Socket.SendData("BG5" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2))
                    End If
                Catch

                End Try

                '이전 파일 전송 취소
            Case "D"
                Try
                    If FileGetInfoList(CInt(Mid(Info(1), 2))).FileStream IsNot Nothing Then FileGetInfoList(CInt(Mid(Info(1), 2))).FileStream.Close()

                    RichTextBox.SelectionStart = FileGetInfoList(CInt(Mid(Info(1), 2))).EventIndex
                    RichTextBox.SelectionLength = 49
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectedText = "파일 다운로드를 취소 했습니다.                                "

                    FileGetInfoList(CInt(Mid(Info(1), 2))).IsUse = False

                    TextBox.Focus()

                    If Form_Main.Socket.UserSocketList.ContainsKey(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID) AndAlso Form_Main.Socket.UserSocketList.Item(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID).IsConnect = True Then
                        Form_Main.Socket.UserSocketList.Item(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID).SendData("BG5" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2))
                    Else
                        Form_Main.Socket.SendData("BG5" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2))
                    End If
                Catch

                End Try

                '파일 열기
            Case "E"
                Try
                    System.Diagnostics.Process.Start(FileOpenInfoList(CInt(Mid(Info(1), 2))).FileName)
                Catch

                End Try

                '파일 열기
            Case "F"
                Try
                    System.Diagnostics.Process.Start(Mid(Info(1), 2))
                Catch

                End Try

                '사용자별 파일 전송 취소
            Case "G"
                Try
                    RichTextBox.SelectionStart = FileSendInfoList(CInt(Mid(Info(1), 2, 3))).UserInfo(CInt(Mid(Info(1), 5))).EventIndex
                    RichTextBox.SelectionLength = 33
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectedText = "님께 파일 전송을 취소 했습니다.               "

                    FileSendInfoList(CInt(Mid(Info(1), 2, 3))).UserCount -= 1
                    DeleteID = FileSendInfoList(CInt(Mid(Info(1), 2, 3))).UserInfo(CInt(Mid(Info(1), 5))).UserID
                    FileSendInfoList(CInt(Mid(Info(1), 2, 3))).UserInfo(CInt(Mid(Info(1), 5))).UserID = ""
                    Form_Main.Socket.SendData("BG2" & Chr(2) & MyInfo.LoginID & Chr(2) & DeleteID & Chr(2) & DialogGuid & Chr(2) & FileSendInfoList(CInt(Mid(Info(1), 2, 3))).FileHandle & Chr(2))

                    If FileSendInfoList(CInt(Mid(Info(1), 2, 3))).UserCount <= 0 Then
                        FileSendInfoList(CInt(Mid(Info(1), 2, 3))).IsUse = False
                        If FileSendInfoList(CInt(Mid(Info(1), 2, 3))).FileStream IsNot Nothing Then FileSendInfoList(CInt(Mid(Info(1), 2, 3))).FileStream.Close()

                        RichTextBox.SelectionStart = FileSendInfoList(CInt(Mid(Info(1), 2, 3))).EventIndex
                        RichTextBox.SelectionLength = 26
                        RichTextBox.SelectionFont = New Font("돋움", 9)
                        RichTextBox.SelectedText = "파일 전송을 취소 했습니다.           "
                    End If

                    TextBox.Focus()

                Catch

                End Try

                '다른 이름으로 다운로드
            Case "H"
                Try
                    Dim strName As String
                    Dim strExt As String

                    If InStrRev(FileGetInfoList(CInt(Mid(Info(1), 2))).FileName, ".") > 0 Then
                        strName = Mid(FileGetInfoList(CInt(Mid(Info(1), 2))).FileName, 1, InStrRev(FileGetInfoList(CInt(Mid(Info(1), 2))).FileName, ".") - 1)
                        strExt = Mid(FileGetInfoList(CInt(Mid(Info(1), 2))).FileName, InStrRev(FileGetInfoList(CInt(Mid(Info(1), 2))).FileName, ".") + 1)
                    Else
                        strName = FileGetInfoList(CInt(Mid(Info(1), 2))).FileName
                        strExt = ""
                    End If

                    With SaveFileDialog1
                        .Title = "다른 이름으로 저장"
                        If strExt = "" Then
                            .Filter = "모든 파일 (*.*)|*.*"
                        Else
                            .Filter = strExt & " 파일 (*." & strExt & ")|*." & strExt
                        End If
                        .FileName = strName
                    End With

                    If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        FileName = SaveFileDialog1.FileName
                    Else
                        Return
                    End If

                    If My.Computer.FileSystem.FileExists(FileName) Then
                        Try
                            My.Computer.FileSystem.DeleteFile(FileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin, FileIO.UICancelOption.ThrowException)
                        Catch
                            Return
                        End Try
                    End If

                    RichTextBox.SelectionStart = FileGetInfoList(CInt(Mid(Info(1), 2))).EventIndex
                    RichTextBox.SelectionLength = 49
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectedText = "파일 다운로드를 시작합니다.                                  "
                    FileGetInfoList(CInt(Mid(Info(1), 2))).Mode = 2
                    FileGetInfoList(CInt(Mid(Info(1), 2))).FileOffset = 0
                    Application.DoEvents()
                    TextBox.Focus()

                    FileGetInfoList(CInt(Mid(Info(1), 2))).FileName = FileName
                    FileGetInfoList(CInt(Mid(Info(1), 2))).FileStream = New System.IO.FileStream(FileGetInfoList(CInt(Mid(Info(1), 2))).FileName, IO.FileMode.Create, IO.FileAccess.ReadWrite, IO.FileShare.ReadWrite)

                    If Form_Main.Socket.UserSocketList.ContainsKey(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID) AndAlso Form_Main.Socket.UserSocketList.Item(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID).IsConnect = True Then
                        Form_Main.Socket.UserSocketList.Item(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID).SendData("BG1" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2))
                        Application.DoEvents()
                        Form_Main.Socket.UserSocketList.Item(FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID).SendData("BG3" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileOffset.ToString)
                    Else
                        Form_Main.Socket.SendData("BG1" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2))
                        Application.DoEvents()
                        Form_Main.Socket.SendData("BG3" & Chr(2) & MyInfo.LoginID & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).SenderID & Chr(2) & DialogGuid & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileHandle & Chr(2) & FileGetInfoList(CInt(Mid(Info(1), 2))).FileOffset.ToString)
                    End If
                Catch

                End Try

                '원격제어 취소
            Case "I"
                Try
                    IsRemoteControlRequest = False
                    IsRemoteControlAccept = False

                    RichTextBox.SelectionStart = RemoteControlIndex
                    RichTextBox.SelectionLength = 23
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectedText = "원격제어 요청을 취소 했습니다.      "

                    Form_Main.Socket.SendData("RB1" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))

                    TextBox.Focus()

                Catch

                End Try

                '원격제어 수락
            Case "J"
                Try
                    If IsRemoteControl Then
                        IsRemoteControlAccept = False
                        IsExtendDestinationID = DestinationID
                        IsExtendGuID = DialogGuid

                        RichTextBox.SelectionStart = RemoteControlIndex
                        RichTextBox.SelectionLength = 33
                        RichTextBox.SelectionFont = New Font("돋움", 9)
                        RichTextBox.SelectedText = "원격제어를 시작할 수 없습니다.                "

                        TextBox.Focus()

                        Form_Main.Socket.SendData("RB3" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))
                        InternalDisplayMessage("원격제어를 시작할 수 없습니다. 현재 원격제어중 입니다.", eDisplayMessage.Info)
                    Else
                        IsRemoteControl = True
                        IsRemoteControlAccept = False
                        IsExtendDestinationID = DestinationID
                        IsExtendGuID = DialogGuid

                        RichTextBox.SelectionStart = RemoteControlIndex
                        RichTextBox.SelectionLength = 33
                        RichTextBox.SelectionFont = New Font("돋움", 9)
                        RichTextBox.SelectedText = "원격제어 요청을 허용 했습니다.                "

                        Form_Main.Socket.SendData("RB2" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))

                        TextBox.Focus()

                        xAgent.Start()

                        Dim TargetInfo As UserInfoType = GetUserInfo(DestinationID)
                        InternalDisplayMessage("[" & TargetInfo.Position & "] " & TargetInfo.LoginName & " 님과의 원격제어를 시작합니다.", eDisplayMessage.Info)
                    End If
                Catch

                End Try

                '원격제어 거부
            Case "K"
                Try
                    IsRemoteControlAccept = False

                    RichTextBox.SelectionStart = RemoteControlIndex
                    RichTextBox.SelectionLength = 33
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectedText = "원격제어 요청을 거부 했습니다.                "

                    Form_Main.Socket.SendData("RB3" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))

                    TextBox.Focus()

                Catch

                End Try

                '화상채팅 취소
            Case "L"
                Try
                    IsVideoAudioRequest = False
                    IsVideoAudioAccept = False

                    RichTextBox.SelectionStart = VideoAudioIndex
                    RichTextBox.SelectionLength = 23
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectedText = "화상채팅 요청을 취소 했습니다.      "

                    Form_Main.Socket.SendData("SB1" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))

                    TextBox.Focus()

                Catch

                End Try

                '화상채팅 수락
            Case "M"
                Try
                    If IsVideoAudio Then
                        IsVideoAudioAccept = False
                        IsExtendDestinationID = DestinationID
                        IsExtendGuID = DialogGuid

                        RichTextBox.SelectionStart = VideoAudioIndex
                        RichTextBox.SelectionLength = 33
                        RichTextBox.SelectionFont = New Font("돋움", 9)
                        RichTextBox.SelectedText = "화상채팅을 시작할 수 없습니다.                "

                        TextBox.Focus()

                        Form_Main.Socket.SendData("SB3" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))
                        InternalDisplayMessage("화상채팅을 시작할 수 없습니다. 현재 화상채팅중 입니다.", eDisplayMessage.Video)
                    Else
                        IsVideoAudio = True
                        IsVideoAudioAccept = False
                        IsExtendDestinationID = DestinationID
                        IsExtendGuID = DialogGuid

                        RichTextBox.SelectionStart = VideoAudioIndex
                        RichTextBox.SelectionLength = 33
                        RichTextBox.SelectionFont = New Font("돋움", 9)
                        RichTextBox.SelectedText = "화상채팅 요청을 허용 했습니다.                "

                        Form_Main.Socket.SendData("SB2" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))

                        TextBox.Focus()

                        If My.Forms.m_Form_Video IsNot Nothing Then Form_Video.Close()

                        Form_Video.Show()
                        Form_Video.Ready()

                        Dim TargetInfo As UserInfoType = GetUserInfo(DestinationID)
                        InternalDisplayMessage("[" & TargetInfo.Position & "] " & TargetInfo.LoginName & " 님과의 화상채팅을 시작합니다.", eDisplayMessage.Video)
                    End If
                Catch

                End Try

                '화상채팅 거부
            Case "N"
                Try
                    IsVideoAudioAccept = False

                    RichTextBox.SelectionStart = VideoAudioIndex
                    RichTextBox.SelectionLength = 33
                    RichTextBox.SelectionFont = New Font("돋움", 9)
                    RichTextBox.SelectedText = "화상채팅 요청을 거부 했습니다.                "

                    Form_Main.Socket.SendData("SB3" & Chr(2) & MyInfo.LoginID & Chr(2) & DestinationID & Chr(2) & DialogGuid & Chr(2))

                    TextBox.Focus()
                Catch

                End Try

        End Select

    End Sub

End Class
