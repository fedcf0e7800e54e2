''' <summary>
''' Loads a popup page from the host named by MessengerServerIP into the embedded browser when the
''' form opens, and on closing, if Ux_Check.UxCheck is True, saves today's date as yyyyMMdd to
''' EnvironmentInfo.Today and the registry. Timer2_Tick reloads the page completely.
''' </summary>
Public Class Form_gonji3

    Private Sub Form_gonji3_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Ux_Check.UxCheck = True Then
            EnvironmentInfo.Today = Format(Now, "yyyyMMdd")
            Call WriteRegKey("Software\Brinotia\Tax Talk Messenger", "Today", EnvironmentInfo.Today)
        End If
    End Sub

    Private Sub Form_gonji3_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.WebBrowser1.Navigate("http://" + MessengerServerIP + "/fenrivel/vb_net_popup.php")
    End Sub

    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs)
        Me.WebBrowser1.Refresh(WebBrowserRefreshOption.Completely)
    End Sub
End Class
