Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub SendData(ByVal Data As String)
        Socket.SendData(Data)
    End Sub

    Private Sub ResultReceiveMemo(ByVal ResultCode As String, ByVal Data As String)
    End Sub

    Private Sub ResultSendMemoCheck(ByVal ResultCode As String, ByVal Data As String)
    End Sub

    Private Sub ResultMemoDelete(ByVal ResultCode As String, ByVal Data As String)
    End Sub

    Private Sub ResultGetMemoBox(ByVal ResultCode As String, ByVal Data As String)
    End Sub

    Private Sub ResultFileControllMessage(ByVal ResultCode As String, ByVal Data As String)
    End Sub

    Private Sub ResultMemoFileData(ByVal ResultCode As String, ByVal Data As String)
    End Sub

    Private Sub ResultMemoDownFileData(ByVal ResultCode As String, ByVal Data As String)
    End Sub

    Private Sub ResultLinkUpdate(ByVal ResultCode As String, ByVal Data As String)
    End Sub

    Private Sub ProcessMemoSend(ByVal FromMenu As Boolean)
    End Sub

End Class
