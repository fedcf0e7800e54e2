''' <summary>
''' Loads the SMS page over HTTP from the configured server address.
''' </summary>
Public Class Form_sms

    Private Sub Form_sms_load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate("http://" & MessengerServerIP & "/siba/sms/index.php")
    End Sub

End Class
