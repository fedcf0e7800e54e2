Imports System.Diagnostics
Imports Xunit
Imports System.IO
Imports System.Net.Sockets
Imports System.Text

' A test against the server stand-in: each test starts its own server on a free port and signs
' the program's own main window in through it.
Public MustInherit Class Messenger
    Implements IDisposable

    Protected Const Key As String = "Software\Brinotia\Tax Talk Messenger"
    Protected Server As Process
    Protected Port As Integer

    Protected Sub New()
        StartServer()
        UI.Run(Sub()
                   WriteRegKey(Key, "IsFirst", False)
                   WriteRegKey(Key, "Today", Format(Now, "yyyyMMdd"))
               End Sub)
    End Sub

    Protected Sub StartServer()
        If Port = 0 Then Port = GetPortNo()
        Dim Start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Server.exe") & """ " & Port) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Server = Process.Start(Start)
        Server.StandardOutput.ReadLine()
    End Sub

    Protected Sub StopServer()
        Server.Kill()
        Server.WaitForExit()
    End Sub

    ' The main window, shown and pointed at this test's server.
    Protected Function Main() As Form_Main
        Dim Window As Form_Main = My.MyProject.Forms.Form_Main
        If Not Window.Visible Then Window.Show()
        MessengerServerIP = "127.0.0.1"
        MessengerServerPortNo = Port
        Return Window
    End Function

    Protected Function SignIn(ByVal ID As String, ByVal Password As String) As Form_Main
        Dim Window As Form_Main = Main()
        Window.LoginID.Text = ID
        Window.LoginPassword.Text = Password
        Window.Button_Login.PerformClick()
        Assert.True(UI.WaitFor(Function() Window.Panel_Main.Visible AndAlso CompanyTreeNodeList.ContainsKey("U" & Trim(ID).ToLower())), "not signed in")
        Return Window
    End Function

    ' A node clicked in its tree: selected, and the menus set for it.
    Protected Shared Sub Pick(ByVal Tree As TreeView, ByVal Node As TreeNode)
        Tree.SelectedNode = Node
        ChatTests.Raise(Tree, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    ' Users of the org chart picked together, as Ctrl-clicks pick them: the first is the selected node.
    Protected Shared Sub PickUsers(ByVal Window As Form_Main, ByVal ParamArray IDs As String())
        ChatTests.Raise(Window.Picture_Company, "OnClick", EventArgs.Empty)
        Window.CompanyTree.SelectedNode = CompanyTreeNodeList("U" & IDs(0))
        Dim Selected As List(Of TreeNode) = GetType(ExtensionTreeview).GetField("mSelectedNodes", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Window.CompanyTree)
        For Each ID As String In IDs.Skip(1)
            Selected.Add(CompanyTreeNodeList("U" & ID))
        Next
        Pick(Window.CompanyTree, Window.CompanyTree.SelectedNode)
    End Sub

    ' Answers the next question with OK, as its button would.
    Protected Shared Sub AnswerYes()
        MainWindowTests.WhenShown(Of Form_QuetionBox)(Sub(Box)
                                                          Box.Result = True
                                                          Box.Close()
                                                      End Sub)
    End Sub

    ' The text of the newest message box.
    Protected Function MessageShown() As String
        UI.WaitFor(Function() UI.OpenForm(Of Form_MessageBox)() IsNot Nothing)
        Dim Box As Form_MessageBox = UI.OpenForm(Of Form_MessageBox)()
        Return If(Box Is Nothing, "", Box.Description_Label1.Text & "\n" & Box.Description_Label2.Text)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        UI.Run(Sub()
                   If Main().Panel_Main.Visible Then Main().Menu_로그아웃.PerformClick()
                   ReLoginFlag = False
                   Main().ReLoginTimer.Enabled = False
                   For Each Open As Form In Application.OpenForms.Cast(Of Form)().ToList()
                       If TypeOf Open IsNot Form_Main Then Open.Dispose()
                   Next
               End Sub)
        If Not Server.HasExited Then StopServer()
    End Sub

End Class

' A second messenger, scripted: it speaks the protocol over its own connection.
Public Class ProtocolClient
    Implements IDisposable

    Private ReadOnly Connection As TcpClient
    Private ReadOnly Pending As New List(Of Byte)
    Public ReadOnly Frames As New List(Of String)

    Public Sub New(ByVal Port As Integer)
        Connection = New TcpClient()
        Connection.Connect("127.0.0.1", Port)
    End Sub

    ' A connection another messenger made to this one.
    Public Sub New(ByVal Accepted As TcpClient)
        Connection = Accepted
    End Sub

    Public Sub Send(ByVal Payload As String)
        Dim Bytes As New List(Of Byte)(Encoding.UTF8.GetBytes("MC" & Payload))
        Bytes.Add(&H7F)
        Connection.GetStream().Write(Bytes.ToArray(), 0, Bytes.Count)
    End Sub

    Public Sub SignIn(ByVal ID As String, ByVal Password As String, Optional ByVal PeerPort As Integer = 1)
        Send("AB" & ID & ChrW(2) & MD5Encode(Password) & ChrW(2) & "127.0.0.1" & ChrW(2) & PeerPort)
        Assert.NotNull(WaitFrame("MSAG4"))
        ' Seen online by the program's main window, when that is signed in as someone else.
        If MyInfo.LoginFlag AndAlso ID <> MyInfo.LoginID Then UI.WaitFor(Function() GetUserInfo(ID).LoginState = 1)
    End Sub

    ' The Count-th frame received that starts with Prefix, waiting up to 10 seconds.
    Public Function WaitFrame(ByVal Prefix As String, Optional ByVal Count As Integer = 1) As String
        Dim Limit As Date = Now.AddSeconds(10)
        Do
            Dim Found As String = Frames.Where(Function(Frame) Frame.StartsWith(Prefix)).Skip(Count - 1).FirstOrDefault()
            If Found IsNot Nothing OrElse Now > Limit Then Return Found
            Dim Stream As NetworkStream = Connection.GetStream()
            If Stream.DataAvailable Then
                Dim Buffer(65535) As Byte
                Dim Size As Integer = Stream.Read(Buffer, 0, Buffer.Length)
                For I As Integer = 0 To Size - 1
                    If Buffer(I) = &H7F Then
                        Frames.Add(Encoding.UTF8.GetString(Pending.ToArray()))
                        Pending.Clear()
                    Else
                        Pending.Add(Buffer(I))
                    End If
                Next
            Else
                ' The program's own window runs on this thread: it goes on while this waits.
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            End If
        Loop
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Connection.Close()
    End Sub

End Class
