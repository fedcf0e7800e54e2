''' <summary>
''' On load, the embedded browser opens board E at MessengerServerIP.
''' </summary>
Public Class Form_gonji2

    Private Sub Form_gonji2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate("http://" & MessengerServerIP & "/siba/bbs/board.php?bo_table=E")
    End Sub
End Class
