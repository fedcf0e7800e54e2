Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub SendData(ByVal Data As String)
        Socket.SendData(Data)
    End Sub

    ' BG, from the server or straight from the peer: 1 the receiver starts, 2 the sender cancels,
    ' 3 a chunk is asked for, 4 a chunk, 5 the receiver cancels; each goes to its dialog's window.
    Private Sub ResultFileControllMessage(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        Dim Dialog As Form_Dialog = Nothing
        If ResultCode <> "1" OrElse Items.Length < 5 OrElse Not UserDialogList.TryGetValue(Items(3), Dialog) Then Exit Sub
        Select Case Items(0)
            Case "1" : Dialog.FileSendStart(Data)
            Case "2" : Dialog.FileSendCancel(Data)
            Case "3" : Dialog.FileDataSend(Data)
            Case "4" : Dialog.FileDataReceive(Data)
            Case "5" : Dialog.FileDownloadCancel(Data)
        End Select
    End Sub

    ' BI: a chunk of a memo's attachment was stored (id, name, stored size).
    Private Sub ResultMemoFileData(ByVal ResultCode As String, ByVal Data As String)
        If ResultCode <> "1" Then ShowMessageBox("텍스톡 메신저", "첨부 파일을 올리지 못했습니다.", True)
    End Sub

    ' BK: a chunk of a memo's attachment (id, name, size, offset␃data), written into the receive
    ' folder, the first one into a fresh file; the next one is asked for until the file is whole.
    Private Sub ResultMemoDownFileData(ByVal ResultCode As String, ByVal Data As String)
        Dim Items() As String = Split(Data, Chr(2))
        If ResultCode <> "1" OrElse Items.Length < 4 Then
            ShowMessageBox("텍스톡 메신저", "첨부 파일을 받지 못했습니다.", True)
            Exit Sub
        End If
        Dim Chunk() As String = Split(Items(3), Chr(3))
        Dim Content() As Byte = Convert.FromBase64String(Chunk(1))
        Dim Offset As Long = Val(Chunk(0))
        Using Stream As New IO.FileStream(IO.Path.Combine(EnvironmentInfo.FileReceivePath, IO.Path.GetFileName(Items(1))), If(Offset = 0, IO.FileMode.Create, IO.FileMode.OpenOrCreate))
            Stream.Seek(Offset, IO.SeekOrigin.Begin)
            Stream.Write(Content, 0, Content.Length)
        End Using
        If Content.Length > 0 AndAlso Offset + Content.Length < Val(Items(2)) Then
            SendData("BK" & Items(0) & Chr(2) & Items(1) & Chr(2) & (Offset + Content.Length))
        End If
    End Sub

    ' CA: my favourites as saved (name, address, …); the main window's favourites follow them.
    Private Sub ResultLinkUpdate(ByVal ResultCode As String, ByVal Data As String)
        If ResultCode <> "1" OrElse FavoriteTree.Nodes.Count < 2 Then Exit Sub
        Dim Group As TreeNode = FavoriteTree.Nodes("G00001")
        For Each Node As TreeNode In Group.Nodes.Cast(Of TreeNode)().ToList()
            FavoriteTreeNodeList.Remove(Node)
            Node.Remove()
        Next
        Dim Items() As String = Split(Data, Chr(3))
        For I As Integer = 0 To Items.Length - 2 Step 2
            Dim Node As TreeNode = Group.Nodes.Add(Items(I))
            Node.Tag = New UserInfoType With {.LoginID = "U" & Items(I), .LoginName = Items(I + 1), .Position = "1"}
            Node.ImageIndex = 10
            Node.SelectedImageIndex = 10
            FavoriteTreeNodeList.Add(Node)
        Next
        Group.Expand()
    End Sub

End Class
