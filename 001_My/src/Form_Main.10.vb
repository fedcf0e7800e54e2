Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub SendData(ByVal Data As String)
        Socket.SendData(Data)
    End Sub

    ' The memo attachment replies (BI, BK) are declared for the build; attachments are not
    ' written yet.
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

    Private Sub ResultMemoFileData(ByVal ResultCode As String, ByVal Data As String)
    End Sub

    Private Sub ResultMemoDownFileData(ByVal ResultCode As String, ByVal Data As String)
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
