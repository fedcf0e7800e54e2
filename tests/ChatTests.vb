Imports System.Reflection
Imports Xunit

' Chats: the chat window, sending and receiving, quick replies, group chats, typing, saving.
Public Class ChatTests
    Inherits Messenger

    Private Const STX As String = ChrW(2)
    Private Const ETX As String = ChrW(3)

    Friend Shared Sub Raise(ByVal Target As Control, ByVal Name As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing).Invoke(Target, {Args})
    End Sub

    ' The chat window opened from the org chart's menu with the given users selected.
    Friend Shared Function OpenChat(ByVal Window As Form_Main, ByVal ParamArray IDs As String()) As Form_Dialog
        PickUsers(Window, IDs)
        Assert.True(Window.CompanyTree.Visible)
        Window.PopupMenu_대화하기.PerformClick()
        Assert.True(UI.WaitFor(Function() UserDialogList.Count = 1))
        Return UserDialogList.Values.First()
    End Function

    Private Shared Sub Type(ByVal Dialog As Form_Dialog, ByVal Text As String)
        Dialog.TextBox.Text = Text
        Raise(Dialog.SendButton, "OnClick", EventArgs.Empty)
    End Sub

    ' The window of a common dialog (font, file) under Mono.
    Friend Shared ReadOnly CommonDialog As Func(Of Form, Boolean) = Function(Open) Open.GetType().Name = "DialogForm"

    ' The text of a relayed chat frame: its fifth field.
    Private Shared Function Said(ByVal Frame As String) As String
        Return If(Frame Is Nothing, Nothing, Frame.Split(ChrW(2))(4))
    End Function

    <Fact>
    Public Sub OneToOneLineGoesOverAndTheReplyComesBackWithAToast()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Dim Dialog As Form_Dialog = OpenChat(Window, "bob")
                       Assert.Equal("bob", Dialog.DestinationID)
                       Type(Dialog, "안녕하세요")
                       Dim Frame As String = Bob.WaitFrame("MSAQ1" & Dialog.DialogGuid)
                       Assert.Equal("안녕하세요", Said(Frame))
                       Assert.Contains("안녕하세요", Dialog.RichTextBox.Text)

                       Window.Activate()
                       Bob.Send("AQ" & Dialog.DialogGuid & STX & "bob" & STX & "alice" & ETX & "bob" & ETX & STX & "돋움" & ETX & "9" & ETX & "0" & ETX & "-16777216" & STX & "반가워요")
                       Assert.True(UI.WaitFor(Function() Dialog.RichTextBox.Text.Contains("반가워요")))
                       Assert.Single(UserDialogList)
                       Assert.True(UI.WaitFor(Function() UI.OpenForm(Of Form_Popup)() IsNot Nothing))
                       Assert.Equal("반가워요", UI.OpenForm(Of Form_Popup)().PromptLabel.Text)
                   End Using
               End Sub)
    End Sub

    ' The chat window's font dialog and its copy and paste menus.
    <Fact>
    Public Sub ChosenFontStaysAfterTheDialogIsCancelledAndCopyAndPasteKeepTheText()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Dim Dialog As Form_Dialog = OpenChat(Window, "bob")
                       ' Ctrl+C in an empty conversation copies nothing and goes on.
                       Dialog.RichTextBox.Clear()
                       Raise(Dialog.RichTextBox, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.C))
                       ' Size 12 chosen with OK; then size 14 looked at and the dialog cancelled.
                       For Each Answer As DialogResult In {DialogResult.OK, DialogResult.Cancel}
                           MainWindowTests.WhenShown(CommonDialog, Sub(Shown)
                                                                       Shown.Controls.OfType(Of ListBox)().First(Function(List) List.Items.Contains("14")).SelectedItem = If(Answer = DialogResult.OK, "12", "14")
                                                                       Shown.DialogResult = Answer
                                                                   End Sub)
                           Raise(Dialog.PictureBox_글꼴, "OnClick", EventArgs.Empty)
                       Next
                       Type(Dialog, "안녕하세요")
                       Assert.Contains(ETX & "12" & ETX, Bob.WaitFrame("MSAQ1" & Dialog.DialogGuid))

                       Dialog.PopupMenu_대화내용모두선택.PerformClick()
                       Dialog.PopupMenu_대화내용복사.PerformClick()
                       Assert.Equal(Dialog.RichTextBox.Text, Clipboard.GetText())
                       ' Pasted into the input box as it was copied.
                       Dialog.TextBox.Text = ""
                       Dialog.MiniPopupMenu_붙여넣기.PerformClick()
                       Assert.Contains("안녕하세요", Dialog.TextBox.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub QuickRepliesGoByAltKeyAndByClickAndAnEditIsKept()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       EnvironmentInfo.AutoMsg1 = "잠시만요"
                       Dim Dialog As Form_Dialog = OpenChat(Window, "bob")
                       Raise(Dialog, "OnKeyDown", New KeyEventArgs(Keys.Alt Or Keys.D1))
                       Assert.Equal("잠시만요", Said(Bob.WaitFrame("MSAQ1")))

                       Raise(Dialog.PictureBox_매크로, "OnClick", EventArgs.Empty)
                       Assert.True(Dialog.Panel4.Visible)
                       Dialog.TextBox2.Text = "회의 중입니다"
                       Raise(Dialog.TextBox2, "OnLostFocus", EventArgs.Empty)
                       Assert.Equal("회의 중입니다", EnvironmentInfo.AutoMsg2)
                       Assert.Equal("회의 중입니다", ReadRegKey(Key, "AutoMsg2", ""))
                       Raise(Dialog.Label_2, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                       Assert.Equal("회의 중입니다", Said(Bob.WaitFrame("MSAQ1", 2)))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub GroupChatCarriesEachLineToBothAndShowsWhoLeftAndWhoTypes()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port), Carol As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Carol.SignIn("carol", "carol1")
                       Dim Dialog As Form_Dialog = OpenChat(Window, "bob", "carol")
                       Assert.Equal(1, Dialog.DialogType)
                       Assert.Equal("3명", Dialog.Label4.Text)
                       Type(Dialog, "모두 안녕")
                       Assert.Equal("모두 안녕", Said(Bob.WaitFrame("MSAQ1" & Dialog.DialogGuid)))
                       Assert.Equal("모두 안녕", Said(Carol.WaitFrame("MSAQ1" & Dialog.DialogGuid)))

                       Bob.Send("BF" & Dialog.DialogGuid & STX & "1" & STX & "alice" & ETX & "carol" & ETX)
                       Assert.True(UI.WaitFor(Function() Dialog.InfoLabel.Text = "[과장] 이준호 님이 메시지를 입력하고 있습니다."))
                       Bob.Send("BF" & Dialog.DialogGuid & STX & "0" & STX & "alice" & ETX & "carol" & ETX)
                       Assert.True(UI.WaitFor(Function() Dialog.InfoLabel.Text.StartsWith("마지막 메시지를 받은 시간")))

                       Bob.Send("BE" & Dialog.DialogGuid & STX & "alice" & ETX & "bob" & ETX & "carol" & ETX)
                       Assert.True(UI.WaitFor(Function() Dialog.RichTextBox.Text.Contains("[과장] 이준호 님이 대화방을 나갔습니다.")))
                       Assert.Equal("2명", Dialog.Label4.Text)
                   End Using
               End Sub)
    End Sub

    ' A conversation with these users, closed with "save".
    Private Sub SaveChat(ByVal Window As Form_Main, ByVal Partner As ProtocolClient, ByVal Line As String, ByVal ParamArray IDs As String())
        Dim Dialog As Form_Dialog = OpenChat(Window, IDs)
        Type(Dialog, Line)
        Partner.WaitFrame("MSAQ1" & Dialog.DialogGuid)
        AnswerYes()
        Dialog.Close()
    End Sub

    <Fact>
    Public Sub PastConversationsOpenSearchReorderContinueAndDelete()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port), Carol As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Carol.SignIn("carol", "carol1")
                       SaveChat(Window, Bob, "밥과 처음", "bob")
                       SaveChat(Window, Carol, "캐롤과 점심", "carol")
                       Assert.Empty(UserDialogList)
                       If Window.Panel5.Visible Then Raise(Window.Picture_Q11, "OnClick", EventArgs.Empty)
                       Raise(Window.Picture_Q11, "OnClick", EventArgs.Empty)
                       Assert.True(UI.WaitFor(Function() DialogList.Count = 2))
                       Assert.Equal("bob", DialogList(0).DialogUserID.Split(ChrW(3)).First(Function(ID) ID <> "alice"))
                       Dim First As String = DialogList(0).DialogID

                       ' Opened in the past-conversation window.
                       Raise(Window.Data_A01, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 0))
                       Dim Past As Form_PreDialog = My.MyProject.Forms.Form_PreDialog
                       Assert.True(Past.Visible)
                       Assert.Contains("밥과 처음", Past.RichTextBox.Text)

                       ' Reordered, then searched by content.
                       Raise(Window.Picture_X02, "OnClick", EventArgs.Empty)
                       Assert.Equal(First, DialogList(1).DialogID)
                       Window.Combo_X01.SelectedIndex = 1
                       Window.Text_X01.Text = "점심"
                       Raise(Window.Picture_X01, "OnClick", EventArgs.Empty)
                       Assert.Single(DialogList)
                       Assert.NotEqual(First, DialogList(0).DialogID)

                       ' Continued: the window for that conversation opens.
                       Raise(Past.Icon_01, "OnClick", EventArgs.Empty)
                       Assert.True(UI.WaitFor(Function() UserDialogList.Values.Any(Function(Dialog) Dialog.DestinationID = "bob")))

                       ' Deleted after a question.
                       AnswerYes()
                       Raise(Past.Icon_03, "OnClick", EventArgs.Empty)
                       Assert.True(UI.WaitFor(Function() DialogList.Count = 1))
                       Assert.NotEqual(First, DialogList(0).DialogID)
                   End Using
               End Sub)
    End Sub

    ' A past group conversation lists its other participants, whose profile a double-click opens.
    <Fact>
    Public Sub PastGroupConversationListsItsParticipantsAndOpensTheirProfile()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port), Carol As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Carol.SignIn("carol", "carol1")
                       SaveChat(Window, Bob, "group line", "bob", "carol")
                       If Window.Panel5.Visible Then Raise(Window.Picture_Q11, "OnClick", EventArgs.Empty)
                       Raise(Window.Picture_Q11, "OnClick", EventArgs.Empty)
                       Assert.True(UI.WaitFor(Function() DialogList.Count = 1))
                       Raise(Window.Data_A01, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 0))
                       Dim Past As Form_PreDialog = My.MyProject.Forms.Form_PreDialog
                       Raise(Past.Icon_02, "OnClick", EventArgs.Empty)
                       Assert.Equal(2, Past.Data_A01.Rows.Count)
                       ' Only its picture and name columns, the name painted at the width it fills.
                       Assert.Equal(2, Past.Data_A01.Columns.Count)
                       Using Picture As New Bitmap(Past.Data_A01.Width, Past.Data_A01.Height)
                           Past.Data_A01.DrawToBitmap(Picture, New Rectangle(Point.Empty, Picture.Size))
                       End Using
                       Raise(Past.Data_A01, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, 1))
                       Assert.Contains("박서연", MessageShown())
                   End Using
               End Sub)
    End Sub

    ' Bob invites Carol into Alice's 1:1 chat, then Alice invites Dave from the user list.
    <Fact>
    Public Sub InvitationsFromEitherSideTurnTheChatIntoAGroupChat()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port), Carol As New ProtocolClient(Port), Dave As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Carol.SignIn("carol", "carol1")
                       Dave.SignIn("dave", "dave1")
                       Dim Dialog As Form_Dialog = OpenChat(Window, "bob")
                       Bob.Send("AV" & Dialog.DialogGuid & STX & "bob" & STX & "alice" & ETX & "bob" & ETX & "carol" & ETX & STX & "돋움" & ETX & "9" & ETX & "0" & ETX & "-16777216" & STX & "[사원] 박서연 님을 대화에 초대 했습니다.")
                       Assert.True(UI.WaitFor(Function() Dialog.Label4.Text = "3명"))
                       Assert.True(Dialog.Panel5.Visible)

                       MainWindowTests.WhenShown(Of Form_UserList)(Sub(List)
                                                                       List.SearchText.Text = "최영수"
                                                                       Raise(List.SearchButton, "OnClick", EventArgs.Empty)
                                                                       List.CompanyTree.SelectedNode.Checked = True
                                                                       Raise(List.Ok_Button, "OnClick", EventArgs.Empty)
                                                                   End Sub)
                       Dialog.MainMenu_초대하기.PerformClick()
                       Assert.Equal("4명", Dialog.Label4.Text)
                       Assert.NotNull(Dave.WaitFrame("MSAV1" & Dialog.DialogGuid))
                       Type(Dialog, "welcome")
                       For Each Other As ProtocolClient In {Bob, Carol, Dave}
                           Assert.Equal("welcome", Said(Other.WaitFrame("MSAQ1" & Dialog.DialogGuid)))
                       Next
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub PastConversationsFromTheChatWindowListTheSavedOnes()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       SaveChat(Window, Bob, "saved before", "bob")
                       Dim Dialog As Form_Dialog = OpenChat(Window, "bob")
                       Dialog.MainMenu_지난대화보기.PerformClick()
                       Dim Box As Form_MemoBox = My.MyProject.Forms.Form_MemoBox
                       Assert.True(Box.UserListView.Visible)
                       Assert.True(UI.WaitFor(Function() Box.UserListView.Items.Count = 1))
                   End Using
               End Sub)
    End Sub

End Class