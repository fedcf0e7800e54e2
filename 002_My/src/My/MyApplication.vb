Namespace My

    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup

            Try
                If e.CommandLine.Count = 0 Then
                    End
                End If

                If Mid(Trim(e.CommandLine(0)), 1, 7) = "Update:" Then
                    CommandLine = Mid(Trim(e.CommandLine(0)), 8)
                End If

            Catch
                End

            End Try
        End Sub
    End Class


End Namespace
