Imports System.Reflection
Imports Xunit

' The private (friend) tree: groups made, renamed and deleted; friends added, removed and moved.
Public Class FriendGroupTests
    Inherits Messenger

    Private Shared Function Group(ByVal Name As String) As TreeNode
        Return PrivateTreeNodeList.Find(Function(Node) Node.Parent Is Nothing AndAlso CType(Node.Tag, UserInfoType).LoginName = Name)
    End Function

    Private Shared Function Members(ByVal Node As TreeNode) As String()
        Return Node.Nodes.Cast(Of TreeNode)().Select(Function(Member) CType(Member.Tag, UserInfoType).LoginID).ToArray()
    End Function

    Private Shared Sub Raise(ByVal Tree As TreeView, ByVal Name As String, ByVal Args As EventArgs)
        GetType(TreeView).GetMethod(Name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Tree, {Args})
    End Sub

    ' Two groups with bob in the first.
    Private Function TwoGroups() As Form_Main
        Dim Window As Form_Main = SignIn("alice", "alice1")
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Window.Picture_Private, {EventArgs.Empty})
        Window.Menu_그룹추가.PerformClick()
        Assert.True(UI.WaitFor(Function() Group("새 그룹 #1") IsNot Nothing))
        Window.Menu_그룹추가.PerformClick()
        Assert.True(UI.WaitFor(Function() Group("새 그룹 #2") IsNot Nothing))
        Window.CompanyTree.SelectedNode = CompanyTreeNodeList("Ubob")
        AnswerYes()
        Window.Menu_친구추가.DropDownItems(0).PerformClick()
        Assert.True(UI.WaitFor(Function() Group("새 그룹 #1").Nodes.Count = 1))
        Return Window
    End Function

    <Fact>
    Public Sub NewGroupsAreNumberedAndOfferedForAddingFriends()
        UI.Run(Sub()
                   Dim Window As Form_Main = TwoGroups()
                   Assert.Equal({"새 그룹 #1", "새 그룹 #2"}, Window.Menu_친구추가.DropDownItems.Cast(Of ToolStripItem)().Select(Function(Item) Item.Text).ToArray())
                   Assert.Equal(2, Window.PopupMenu_친구추가.DropDownItems.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub RenameByLabelEditSticksAndAnEmptyNameIsRefused()
        UI.Run(Sub()
                   Dim Window As Form_Main = TwoGroups()
                   Dim Node As TreeNode = Group("새 그룹 #2")
                   GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Window.Picture_Private, {EventArgs.Empty})
                   Assert.True(Window.PrivateTree.Visible)
                   ' Shown inside its panel, not apart from it.
                   Assert.True(Window.TreePanel.RectangleToScreen(Window.TreePanel.ClientRectangle).Contains(Window.PrivateTree.PointToScreen(Point.Empty)))
                   Pick(Window.PrivateTree, Node)
                   ' The name typed into the tree's edit box, then the edit ended as Enter ends it.
                   Dim Rename = Sub(Name As String)
                                    Window.Menu_그룹이름변경.PerformClick()
                                    Assert.True(UI.WaitFor(Function() Node.IsEditing, 3))
                                    Window.PrivateTree.Controls.OfType(Of TextBox)().First().Text = Name
                                    Node.EndEdit(False)
                                End Sub
                   Rename("")
                   UI.WaitFor(Function() False, 1)
                   Assert.Equal("새 그룹 #2", Node.Text)
                   Rename("팀원")
                   Assert.True(UI.WaitFor(Function() Group("팀원") IsNot Nothing))
                   Assert.Equal("팀원", Node.Text)
                   Assert.Contains("팀원", Window.Menu_친구추가.DropDownItems.Cast(Of ToolStripItem)().Select(Function(Item) Item.Text))
               End Sub)
    End Sub

    <Fact>
    Public Sub ColleaguesAreAddedFromTheOrgChartButNotOneself()
        UI.Run(Sub()
                   Dim Window As Form_Main = TwoGroups()
                   Assert.Equal({"Ubob"}, Members(Group("새 그룹 #1")))
                   Assert.Equal("새 그룹 #1 (0/1)", Group("새 그룹 #1").Text)

                   Window.CompanyTree.SelectedNode = CompanyTreeNodeList("Ualice")
                   Window.Menu_친구추가.DropDownItems(1).PerformClick()
                   Assert.Equal("내 자신은 친구로 추가할 수 없습니다.\n", MessageShown())

                   ' Two at once: one question, both added.
                   PickUsers(Window, "carol", "dave")
                   AnswerYes()
                   Window.Menu_친구추가.DropDownItems(1).PerformClick()
                   Assert.True(UI.WaitFor(Function() Group("새 그룹 #2").Nodes.Count = 2))
                   Assert.Equal({"Ucarol", "Udave"}, Members(Group("새 그룹 #2")))
               End Sub)
    End Sub

    <Fact>
    Public Sub FriendDraggedToAnotherGroupMovesWithBothCounts()
        UI.Run(Sub()
                   Dim Window As Form_Main = TwoGroups()
                   GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Window.Picture_Private, {EventArgs.Empty})
                   Dim Bob As TreeNode = Group("새 그룹 #1").Nodes(0)
                   Dim Target As TreeNode = Group("새 그룹 #2")
                   GetType(Form_Main).GetField("DragTreeNode", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Window, Bob)
                   Dim Drop As Point = Window.PrivateTree.PointToScreen(New Point(Target.Bounds.X + 2, Target.Bounds.Y + 2))
                   Raise(Window.PrivateTree, "OnDragDrop", New DragEventArgs(New DataObject(Bob), 0, Drop.X, Drop.Y, DragDropEffects.Move, DragDropEffects.Move))
                   Assert.Equal({"Ubob"}, Members(Target))
                   Assert.Empty(Members(Group("새 그룹 #1")))
                   Assert.Equal("새 그룹 #1", Group("새 그룹 #1").Text)
                   Assert.Equal("새 그룹 #2 (0/1)", Target.Text)
                   UI.WaitFor(Function() False, 1)
                   Assert.Equal({"Ubob"}, Members(Group("새 그룹 #2")))
               End Sub)
    End Sub

    <Fact>
    Public Sub RemoveAndDeleteAskFirstAndTheTreeIsKeptAcrossSignIns()
        UI.Run(Sub()
                   Dim Window As Form_Main = TwoGroups()
                   Pick(Window.PrivateTree, Group("새 그룹 #1").Nodes(0))
                   AnswerYes()
                   Window.Menu_친구삭제.PerformClick()
                   Assert.True(UI.WaitFor(Function() Group("새 그룹 #1").Nodes.Count = 0))
                   Pick(Window.PrivateTree, Group("새 그룹 #1"))
                   AnswerYes()
                   Window.Menu_그룹삭제.PerformClick()
                   Assert.True(UI.WaitFor(Function() Group("새 그룹 #1") Is Nothing))
                   Window.CompanyTree.SelectedNode = CompanyTreeNodeList("Ucarol")
                   AnswerYes()
                   Window.Menu_친구추가.DropDownItems(0).PerformClick()
                   Assert.True(UI.WaitFor(Function() Group("새 그룹 #2").Nodes.Count = 1))

                   Window.Menu_로그아웃.PerformClick()
                   SignIn("alice", "alice1")
                   Assert.True(UI.WaitFor(Function() Group("새 그룹 #2") IsNot Nothing))
                   Assert.Null(Group("새 그룹 #1"))
                   Assert.Equal({"Ucarol"}, Members(Group("새 그룹 #2")))
               End Sub)
    End Sub

End Class
