''' <summary>
''' Loads the messenger server's board page into the embedded browser.
''' </summary>
Public Class Form_gonji

    Private Sub Form_gonji_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        WebBrowser1.Navigate("http://" & MessengerServerIP & "/fenrivel/bbs/board.php?bo_table=B")
    End Sub

End Class
