Imports System.IO
Imports System.Net

Public Class Form_Main


    Private Sub Form_Main_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Label_Title.Parent = Me.PictureBox_Title
        Me.PictureBox_Icon.Region = GetRegion(My.Resources.Resource_Messenger.Database_Upload_32x32_32, False)
    End Sub

    Private Sub Form_Main_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            IO.File.Delete(Application.StartupPath & "\" & "Tax talk Messenger Update.Dat")
            Application.DoEvents()

            Threading.Thread.Sleep(1000)

            If FileDownload(CommandLine, Application.StartupPath & "\" & "Tax talk Messenger Update.Dat") = True Then
                IO.File.Delete(Application.StartupPath & "\" & "Tax talk Messenger.exe")
                My.Computer.FileSystem.RenameFile(Application.StartupPath & "\" & "Tax talk Messenger Update.Dat", "Tax talk Messenger.exe")

                Me.DownloaderLabel1.Text = "다운로드를 완료 했습니다. 메신저를 실행합니다."
                Application.DoEvents()

                Threading.Thread.Sleep(1000)

                Process.Start(IO.Path.Combine(Application.StartupPath, "Tax talk Messenger.exe"))

                Application.Exit()

            Else
                Me.DownloaderLabel1.Text = "다운로드를 실패 했습니다. 메신저를 실행합니다."
                Application.DoEvents()

                Threading.Thread.Sleep(1000)

                If System.IO.File.Exists(Application.StartupPath & "\" & "Tax talk Messenger.exe") = True Then
                    Process.Start(IO.Path.Combine(Application.StartupPath, "Tax talk Messenger.exe"), "NoUpdate")
                End If

                Application.Exit()

            End If

        Catch
            Me.DownloaderLabel1.Text = "다운로드를 실패 했습니다. 메신저를 실행합니다."
            Application.DoEvents()

            Threading.Thread.Sleep(1000)

            If System.IO.File.Exists(Application.StartupPath & "\" & "Tax talk Messenger.exe") = True Then
                Process.Start(IO.Path.Combine(Application.StartupPath, "Tax talk Messenger.exe"), "NoUpdate")
            End If

            Application.Exit()

        End Try
    End Sub

    Private Function FileDownload(ByVal URL As String, ByVal FileName As String) As Boolean
        Dim FileStream1 As FileStream ' 만약 파일이 없는 경우 임의로 파일 생성, 있는 경우 덮어쓰기 모드로 오픈
        Dim WebRequest1 As HttpWebRequest
        Dim ResponseStream As Stream

        Dim WebResponse1 As HttpWebResponse
        Dim ReadBuffer(4095) As Byte ' 이 배열 사이즈가 크면 클수록 속도가 빠름
        Dim ByteRead As Integer ' 루프를 돌면서 ReadBuffer 배열에 담는 데이터 크기
        Dim TotalBytes As Integer ' 전체 파일 크기
        Dim TotalByteRead As Integer = 0 ' 현재까지 읽은 데이터양
        Try
            FileStream1 = New FileStream(FileName, FileMode.Create)
            Me.DownloaderLabel2.Text = "서버 접속중.."
            Application.DoEvents()

            Threading.Thread.Sleep(500)

            WebRequest1 = CType(WebRequest.Create(URL), HttpWebRequest)
            Me.DownloaderLabel2.Text = "정보 수신중.."
            Application.DoEvents()

            Threading.Thread.Sleep(500)

            WebResponse1 = CType(WebRequest1.GetResponse(), HttpWebResponse)
            ResponseStream = WebResponse1.GetResponseStream()

            TotalBytes = CType(WebResponse1.ContentLength, Integer)

            Me.DownloaderLabel2.Text = "다운로드중.."
            Application.DoEvents()

            Threading.Thread.Sleep(500)

            Do ' 아래부터는 데이터를 다운로드 한 뒤, 파일로 저장하는 과정
                ByteRead = ResponseStream.Read(ReadBuffer, 0, 4096) ' 다운로드한 데이터를 버퍼에 담음
                FileStream1.Write(ReadBuffer, 0, ByteRead) ' 버퍼에 담겨진 데이터를 파일에 씀

                TotalByteRead += ByteRead ' 총 다운로드 받은 데이터양 계산
                If TotalBytes > 0 Then
                    Me.ProgressBar.Value = Math.Min(100, CInt(TotalByteRead / TotalBytes * 100))
                End If

                Application.DoEvents() ' 진행도 출력
            Loop While Not ByteRead = 0 ' ByteRead == 0 일 경우는 끝까지 다 읽어들인 경우임

            Me.DownloaderLabel2.Text = "다운로드 완료"
            Threading.Thread.Sleep(500)

            ResponseStream.Close()
            FileStream1.Close()
            Return True
        Catch
            Me.DownloaderLabel2.Text = "다운로드 실패"
            Application.DoEvents()

            Return False

        End Try
    End Function

    Private Sub Label_Title_MouseMove(sender As Object, e As MouseEventArgs) Handles Label_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub

    Private Sub PictureBox_Title_MouseMove(sender As Object, e As MouseEventArgs) Handles PictureBox_Title.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ControlDrag(Me.Handle)
        End If
    End Sub
End Class
