Imports Xunit

' Memos: written from the org chart, received, read, listed in the memo box and deleted.
Public Class MemoTests
    Inherits Messenger

    Private Const STX As String = ChrW(2)
    Private Const ETX As String = ChrW(3)

    ' A memo written in the program's memo window to the users picked in the org chart.
    Private Shared Sub WriteMemo(ByVal Window As Form_Main, ByVal Text As String, ByVal ParamArray IDs As String())
        WriteMemo(Window, Text, New String() {}, IDs)
    End Sub

    Private Shared Sub WriteMemo(ByVal Window As Form_Main, ByVal Text As String, ByVal Files As String(), ByVal ParamArray IDs As String())
        PickUsers(Window, IDs)
        Window.PopupMenu_쪽지보내기.PerformClick()
        Dim Memo As Form_MemoSend = UI.OpenForm(Of Form_MemoSend)()
        Memo.MemoText.Text = Text
        Memo.Files.AddRange(Files)
        Memo.SendButton.PerformClick()
    End Sub

    <Fact>
    Public Sub MemoFromSignedInUserArrivesAtOnceAndIsCountedUntilRead()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Bob.Send("AS" & "m-1" & STX & "alice" & ETX & STX & "{\rtf1\ansi lunch at noon\par}" & STX & "돋움" & ETX & "9" & ETX & "0" & ETX & "-16777216" & STX & ETX)
                       Assert.True(UI.WaitFor(Function() UI.OpenForm(Of Form_Popup)() IsNot Nothing))
                       Assert.True(UI.WaitFor(Function() Window.MemoLabel.Text = "(1)"))

                       ChatTests.Raise(Window.MemoLabel, "OnClick", EventArgs.Empty)
                       Dim Box As Form_MemoBox = My.MyProject.Forms.Form_MemoBox
                       Assert.True(UI.WaitFor(Function() Box.ReceiveMemoList.Count = 1 AndAlso Box.ListView.Items.Contains(Box.ReceiveMemoList(0))))
                       Box.ListView.Items(Box.ListView.Items.IndexOf(Box.ReceiveMemoList(0))).Selected = True
                       Assert.Contains("lunch at noon", Box.RichTextBox.Text)
                       Assert.NotNull(Bob.WaitFrame("MSAZ1m-1" & STX & "alice"))
                       Assert.True(UI.WaitFor(Function() Window.MemoLabel.Text = "(0)"))
                       ' A refresh the server refused ("AA0", no count) leaves the count as it is.
                       Window.SocketDataArrivalProcess(Nothing, "MSAA0")
                       Assert.Equal("(0)", Window.MemoLabel.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub MemoToTwoReachesBothAndReadingShowsInTheSentBoxThenDeleteRemovesIt()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Using Bob As New ProtocolClient(Port), Carol As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")
                       Carol.SignIn("carol", "carol1")
                       WriteMemo(Window, "안녕하세요 bob", "bob", "carol")
                       Dim ToBob() As String = Bob.WaitFrame("MSAS1").Split(ChrW(2))
                       ' Read back as the recipient's memo box reads it.
                       Assert.Equal("안녕하세요 bob", New RichTextBox With {.Rtf = Carol.WaitFrame("MSAS1").Split(ChrW(2))(3)}.Text.TrimEnd())

                       ChatTests.Raise(Window.MemoLabel, "OnClick", EventArgs.Empty)
                       Dim Box As Form_MemoBox = My.MyProject.Forms.Form_MemoBox
                       Assert.True(UI.WaitFor(Function() SendMemoList.Count = 2))
                       Box.ListView.Items(Box.ListView.Items.IndexOf(SendMemoList(0))).Selected = True
                       Assert.Equal("안녕하세요 bob", Box.RichTextBox.Text.TrimEnd())
                       Bob.Send("AZ" & Mid(ToBob(0), 6))
                       Assert.True(UI.WaitFor(Function() SendMemoList.Count = 2 AndAlso SendMemoList.Exists(Function(Item) Item.Text = "확인")))

                       AnswerYes()
                       Box.ListView.Items(Box.ListView.Items.IndexOf(SendMemoList(0))).Selected = True
                       Box.DeleteButton.PerformClick()
                       Assert.True(UI.WaitFor(Function() SendMemoList.Count = 0))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AttachedFileTravelsWithTheMemoBothWays()
        UI.Run(Sub()
                   Dim Window As Form_Main = SignIn("alice", "alice1")
                   Dim Content(20000) As Byte
                   Call New Random(5).NextBytes(Content)
                   Dim Attached As String = IO.Path.Combine(IO.Path.GetTempPath(), "budget-" & Guid.NewGuid().ToString("N") & ".xls")
                   IO.File.WriteAllBytes(Attached, Content)
                   Dim Name As String = IO.Path.GetFileName(Attached)
                   Using Bob As New ProtocolClient(Port)
                       Bob.SignIn("bob", "bob1")

                       ' Sent with the memo: Bob fetches it chunk by chunk.
                       WriteMemo(Window, "the numbers", {Attached}, "bob")
                       Dim Memo() As String = Bob.WaitFrame("MSAS1").Split(ChrW(2))
                       Assert.Equal(Name & ETX, Memo(5))
                       Dim Fetched As New List(Of Byte)
                       Do While Fetched.Count < Content.Length
                           Bob.Send("BK" & Mid(Memo(0), 6) & STX & Name & STX & Fetched.Count)
                           Dim Chunk() As String = Bob.WaitFrame("MSBK1", Fetched.Count \ 8192 + 1).Split(ChrW(2))
                           Fetched.AddRange(Convert.FromBase64String(Chunk(3).Split(ChrW(3))(1)))
                       Loop
                       Assert.Equal(Content, Fetched.ToArray())

                       ' Received with a memo: "파일 받기" puts it in the receive folder.
                       Bob.Send("BI" & "m-file" & STX & "plan.bin" & STX & "5" & STX & "0" & ETX & Convert.ToBase64String({1, 2, 3, 4, 5}))
                       Bob.Send("AS" & "m-file" & STX & "alice" & ETX & STX & "{\rtf1\ansi see attached\par}" & STX & "돋움" & ETX & "9" & ETX & "0" & ETX & "0" & STX & "plan.bin" & ETX)
                       ChatTests.Raise(Window.MemoLabel, "OnClick", EventArgs.Empty)
                       Dim Box As Form_MemoBox = My.MyProject.Forms.Form_MemoBox
                       Assert.True(UI.WaitFor(Function() Box.ReceiveMemoList.Count = 1 AndAlso Box.ListView.Items.Contains(Box.ReceiveMemoList(0))))
                       Box.ListView.Items(Box.ListView.Items.IndexOf(Box.ReceiveMemoList(0))).Selected = True
                       ' Over a larger file of that name, which leaves no tail behind.
                       Dim Saved As String = IO.Path.Combine(EnvironmentInfo.FileReceivePath, "plan.bin")
                       IO.File.WriteAllBytes(Saved, New Byte(99) {})
                       Box.FileButton.PerformClick()
                       Assert.True(UI.WaitFor(Function() IO.File.Exists(Saved) AndAlso New IO.FileInfo(Saved).Length = 5))
                       Assert.Equal(New Byte() {1, 2, 3, 4, 5}, IO.File.ReadAllBytes(Saved))
                   End Using
               End Sub)
    End Sub

End Class