' Handles three application-level events: a second launch restores and focuses the main form,
' startup sets Module_Main.UpdateFlag from the first command-line argument, and an unhandled
' exception is shown in a modal dialog before the application exits.
Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_StartupNextInstance(sender As Object, e As Global.Microsoft.VisualBasic.ApplicationServices.StartupNextInstanceEventArgs) Handles Me.StartupNextInstance
            With My.Forms.Form_Main
                ' Resetting the state first lets a minimized window reappear before it is brought
                ' forward.
                .WindowState = FormWindowState.Normal
                .Show()
                .BringToFront()
                .Activate()
            End With
        End Sub

        Private Sub MyApplication_Startup(sender As Object, e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Try
                ' With no arguments, CommandLine(0) throws and the Catch sets the flag True, so
                ' only an exact trimmed "NoUpdate" turns updating off.
                If Trim(e.CommandLine(0)) = "NoUpdate" Then
                    Module_Main.UpdateFlag = False
                Else
                    Module_Main.UpdateFlag = True
                End If
            Catch ex As Exception
                Module_Main.UpdateFlag = True
            End Try
        End Sub

        Private Sub MyApplication_UnhandledException(sender As Object, e As Global.Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) Handles Me.UnhandledException
            With My.Forms.Form_Exception
                .ExceptionMessage = e.Exception.ToString()
                .Label_Title.Text = "예외 오류 알림 - [" & e.Exception.Source & "]"
                .Text = "예외 오류 알림 - [" & e.Exception.Source & "]"
                .WindowState = FormWindowState.Normal
                .ShowDialog()
                .BringToFront()
                .Activate()
            End With
            ' The application ends once the dialog has been closed and this handler returns.
            e.ExitApplication = True
        End Sub
    End Class
End Namespace
