Imports Xunit

' The program's own main window up to its login panel (the messenger compiles and starts).
Public Class MainWindowTests
    Inherits Messenger

    ' Runs Action on the window that a modal dialog shows, once it is up.
    Friend Shared Sub WhenShown(Of T As Form)(ByVal Action As Action(Of T))
        WhenShown(Function(Open) TypeOf Open Is T, Sub(Shown) Action(Shown))
    End Sub

    ' The same for the window Which picks, such as a common dialog's (of type DialogForm here).
    Friend Shared Sub WhenShown(ByVal Which As Func(Of Form, Boolean), ByVal Action As Action(Of Form))
        Dim Poll As New Timer With {.Interval = 100}
        AddHandler Poll.Tick, Sub()
                                  Dim Shown As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Which)
                                  If Shown Is Nothing OrElse Not Shown.Visible Then Return
                                  Poll.Stop()
                                  Action(Shown)
                              End Sub
        Poll.Start()
    End Sub

    <Fact>
    Public Sub FirstStartAsksForTheServerAndKeepsIt()
        UI.Run(Sub()
                   WriteRegKey(Key, "IsFirst", True)
                   WhenShown(Of Form_ServerInfo)(Sub(Dialog)
                                                      Dialog.Text_01.Text = "127.0.0.1"
                                                      Dialog.Text_02.Text = "7123"
                                                      Dialog.Button_01.PerformClick()
                                                  End Sub)
                   My.MyProject.Forms.Form_Main = Nothing
                   Dim Window As Form_Main = My.MyProject.Forms.Form_Main
                   Window.Show()
                   Assert.True(Window.LoginPanel.Visible)
                   Assert.Equal("127.0.0.1", ReadRegKey(Key, "MessengerServerIP", ""))
                   Assert.Equal(7123, CInt(ReadRegKey(Key, "MessengerServerPortNo", 0)))
                   Assert.False(CBool(ReadRegKey(Key, "IsFirst", True)))
               End Sub)
    End Sub

    <Fact>
    Public Sub EmptyLoginIDOrPasswordGivesItsMessage()
        UI.Run(Sub()
                   Dim Window As Form_Main = Main()
                   Window.LoginID.Text = ""
                   Window.Button_Login.PerformClick()
                   Assert.Equal("로그인 아이디를 입력해 주세요.\n", MessageShown())
                   UI.OpenForm(Of Form_MessageBox)().Dispose()
                   Window.LoginID.Text = "alice"
                   Window.LoginPassword.Text = " "
                   Window.Button_Login.PerformClick()
                   Assert.Equal("로그인 비밀번호를 입력해 주세요.\n", MessageShown())
                   Assert.False(Window.LoggingPanel.Visible)
               End Sub)
    End Sub

    ' The labels sized for Windows' 돋움 draw their text: the login window's check boxes and a message
    ' box's title and lines (a label that its line does not fit stays blank).
    <Fact>
    Public Sub LabelsShowTheirText()
        UI.Run(Sub()
                   Dim Window As Form_Main = Main()
                   Window.LoginID.Text = ""
                   Window.Button_Login.PerformClick()
                   MessageShown()
                   Dim Box As Form_MessageBox = UI.OpenForm(Of Form_MessageBox)()
                   For Each Label As Label In {Window.IDSaveCheckBox.Label_01, Window.AutoLoginCheckBox.Label_01, Box.Label_Title, Box.Description_Label1}
                       Using Picture As New Bitmap(Label.Width, Label.Height)
                           Label.DrawToBitmap(Picture, New Rectangle(Point.Empty, Label.Size))
                           Dim Colours As Integer = Enumerable.Range(0, Label.Width * Label.Height).Select(Function(I) Picture.GetPixel(I Mod Label.Width, I \ Label.Width).ToArgb()).Distinct().Count()
                           Assert.True(Colours > 1, Label.Text)
                       End Using
                   Next
               End Sub)
    End Sub

    ' The crash report's window saves the report in Exception beside the program.
    <Fact>
    Public Sub CrashReportIsSavedInTheExceptionFolder()
        UI.Run(Sub()
                   Dim Folder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Exception")
                   Dim Report As New Form_Exception With {.ExceptionMessage = "System.Exception: crash"}
                   Report.Show()
                   ' Closing it would end the program.
                   Report.Dispose()
                   Try
                       Assert.Equal("System.Exception: crash", IO.File.ReadAllText(IO.Directory.GetFiles(Folder, "exc.*.Txt").Max()))
                   Finally
                       IO.Directory.Delete(Folder, True)
                   End Try
               End Sub)
    End Sub

End Class
