Imports System.IO
Imports Xunit

' The quick bar's tools: the screen capture window and the tools that are not installed here.
Public Class ToolsTests
    Inherits Messenger

    ' The first open window of a type the program does not name (the system's dialogs), once shown.
    Private Shared Sub WhenDialogShown(ByVal TypeName As String, ByVal Action As Action(Of Form))
        Dim Poll As New Timer With {.Interval = 100}
        AddHandler Poll.Tick, Sub()
                                  Dim Shown As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(Open) Open.GetType().Name = TypeName AndAlso Open.Visible)
                                  If Shown Is Nothing Then Return
                                  Poll.Stop()
                                  Action(Shown)
                              End Sub
        Poll.Start()
    End Sub

    Private Shared Function Descendants(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(Child) {Child}.Concat(Descendants(Child)))
    End Function

    <Fact>
    Public Sub ScreenCaptureIsSavedAsTheChosenType()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   ChatTests.Raise(Window.Picture_Q09, "OnClick", EventArgs.Empty)
                   Dim Capture As Form_cap = UI.OpenForm(Of Form_cap)()
                   Assert.NotNull(Capture)

                   ' Saved through the save dialog as a bitmap: the second type in its list.
                   Dim Saved As String = Path.Combine(Path.GetTempPath(), "capture-" & Guid.NewGuid().ToString("N") & ".bmp")
                   Dim SaveAs = Sub(Target As String) WhenDialogShown("DialogForm", Sub(Dialog)
                                                                        Dim Boxes As List(Of ComboBox) = Descendants(Dialog).OfType(Of ComboBox)().ToList()
                                                                        Boxes.First(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDownList).SelectedIndex = 1
                                                                        Boxes.First(Function(Box) Box.DropDownStyle = ComboBoxStyle.DropDown).Text = Target
                                                                        Descendants(Dialog).OfType(Of Button)().First(Function(Button) Button.Text.Contains("Save")).PerformClick()
                                                                    End Sub)
                   SaveAs(Saved)
                   Capture.btnSaveAs.PerformClick()
                   Assert.True(File.Exists(Saved))
                   Using Picture As Image = Image.FromFile(Saved)
                       Assert.Equal(Imaging.ImageFormat.Bmp, Picture.RawFormat)
                       Assert.Equal(Capture.pic.Width, Picture.Width)
                   End Using

                   ' Saved with no picture shown (moved, then the size locked): the user is told.
                   Capture.chkHold.Checked = False
                   Capture.Left += 10
                   Capture.chkHold.Checked = True
                   Dim Said As String = Nothing
                   SaveAs(Saved.Replace(".bmp", "-none.bmp"))
                   WhenDialogShown("MessageBoxForm", Sub(Box)
                                                         Said = Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)
                                                         Box.Close()
                                                     End Sub)
                   Capture.btnSaveAs.PerformClick()
                   Assert.StartsWith("그림을 저장하지 못했습니다.", Said)
               End Sub)
    End Sub

    <Fact>
    Public Sub ToolsNotInstalledHereSayWhatIsMissingAndProgramInfoShowsTheVersion()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Dim Said As New List(Of String)
                   For Each Tool As PictureBox In {Window.Picture_Q03, Window.Picture_Q04}
                       WhenDialogShown("MessageBoxForm", Sub(Box)
                                                             Said.Add(Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box))
                                                             Box.Close()
                                                         End Sub)
                       ChatTests.Raise(Tool, "OnClick", EventArgs.Empty)
                   Next
                   Assert.Equal({"메모 프로그램을 설치하지 않았거나 찾을 수 없습니다.", "옵션을 추가 하세요.옵션문의 000-000-0000"}, Said)

                   Dim Version As String = Nothing
                   MainWindowTests.WhenShown(Of Form_ProgramInfo)(Sub(Info)
                                                                      Version = Info.Label3.Text
                                                                      Info.Close()
                                                                  End Sub)
                   Window.Menu_메신저정보.PerformClick()
                   Assert.Equal(MessengerVersion, Version)
               End Sub)
    End Sub

End Class
