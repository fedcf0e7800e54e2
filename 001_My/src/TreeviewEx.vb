Imports System.Runtime.InteropServices

Public Class ExtensionTreeview
    Inherits TreeView

#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(ByVal container As System.ComponentModel.IContainer)
        ' Chains to the parameterless constructor so the component container exists before this
        ' instance is registered with the outer one.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If Not (container Is Nothing) Then
            ' Registering with the container makes the container dispose this component along with
            ' its owner.
            container.Add(Me)
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            ' Runs in Finally so base cleanup happens even if disposing the owned components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

#End Region

    ' The selected nodes: SelectedNode and those added with Ctrl (one by one) or Shift (the
    ' siblings in between), marked by their background.
    Private ReadOnly mSelectedNodes As New List(Of TreeNode)

    ' A copy, so callers may remove the nodes from the tree while going through it.
    Public ReadOnly Property SelectedNodes As List(Of TreeNode)
        Get
            mSelectedNodes.RemoveAll(Function(Node) Node.TreeView IsNot Me)
            Return New List(Of TreeNode)(mSelectedNodes)
        End Get
    End Property

    Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
        Dim LastNode As TreeNode = If(mSelectedNodes.Count > 0, mSelectedNodes(mSelectedNodes.Count - 1), Nothing)

        For Each Node As TreeNode In mSelectedNodes
            Node.BackColor = Color.Empty
        Next
        If (ModifierKeys And Keys.Control) = Keys.Control Then
            If Not mSelectedNodes.Remove(e.Node) Then mSelectedNodes.Add(e.Node)
        ElseIf (ModifierKeys And Keys.Shift) = Keys.Shift AndAlso LastNode IsNot Nothing AndAlso LastNode.Parent Is e.Node.Parent Then
            For Index As Integer = Math.Min(LastNode.Index, e.Node.Index) To Math.Max(LastNode.Index, e.Node.Index)
                Dim Node As TreeNode = If(e.Node.Parent Is Nothing, Nodes(Index), e.Node.Parent.Nodes(Index))
                If Not mSelectedNodes.Contains(Node) Then mSelectedNodes.Add(Node)
            Next
        Else
            mSelectedNodes.Clear()
            If e.Node IsNot Nothing Then mSelectedNodes.Add(e.Node)
        End If
        For Each Node As TreeNode In mSelectedNodes
            If Node IsNot e.Node Then Node.BackColor = SystemColors.GradientInactiveCaption
        Next

        MyBase.OnAfterSelect(e)
    End Sub

End Class
