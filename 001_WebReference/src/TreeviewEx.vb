Imports System.ComponentModel

''' <summary>
''' TreeView with multi-selection: Ctrl+click adds or removes a node, Shift+click selects the
''' siblings between the last clicked node and this one, a plain click (or setting SelectedNode)
''' selects one node. SelectedNodes holds the selection; SelectedNode stays one of its nodes, and
''' the others are drawn in the selection colours.
''' </summary>
Friend Class ExtensionTreeview
    Inherits System.Windows.Forms.TreeView

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New(container As System.ComponentModel.IContainer)
        ' Chains to the parameterless constructor so InitializeComponent runs before registration.
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        If (container IsNot Nothing) Then
            ' Registration lets the host container dispose this component along with itself; a
            ' Nothing container skips it.
            container.Add(Me)
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Owned components are released only on an explicit Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

    Private m_SelectedNodes As New List(Of TreeNode)
    Private m_NodeColors As New Dictionary(Of TreeNode, Color())
    Private m_LastNode As TreeNode
    Private m_Selecting As Boolean

    Public ReadOnly Property SelectedNodes() As List(Of TreeNode)
        Get
            Return m_SelectedNodes
        End Get
    End Property

    ' A click on the node that is already SelectedNode raises no select event: a Ctrl+click takes it
    ' out of the selection here, a plain click leaves it the only one selected.
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        Dim node As TreeNode = Me.GetNodeAt(e.X, e.Y)

        If e.Button = MouseButtons.Left AndAlso node IsNot Nothing AndAlso node Is Me.SelectedNode AndAlso m_SelectedNodes.Count > 1 Then
            If (Control.ModifierKeys And Keys.Control) = Keys.Control Then
                RemoveSelected(node)
                m_Selecting = True
                Me.SelectedNode = m_SelectedNodes(m_SelectedNodes.Count - 1)
                m_Selecting = False
            ElseIf (Control.ModifierKeys And Keys.Shift) <> Keys.Shift Then
                ClearSelected()
                AddSelected(node)
                m_LastNode = node
            End If
        End If

        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
        If Not m_Selecting AndAlso e.Node IsNot Nothing Then
            Dim node As TreeNode = e.Node

            If (Control.ModifierKeys And Keys.Control) = Keys.Control AndAlso e.Action <> TreeViewAction.Unknown Then
                If m_SelectedNodes.Contains(node) AndAlso m_SelectedNodes.Count > 1 Then
                    ' Ctrl+click on a selected node takes it out; SelectedNode moves to another one.
                    RemoveSelected(node)
                    m_Selecting = True
                    Me.SelectedNode = m_SelectedNodes(m_SelectedNodes.Count - 1)
                    m_Selecting = False
                Else
                    AddSelected(node)
                    m_LastNode = node
                End If
            ElseIf (Control.ModifierKeys And Keys.Shift) = Keys.Shift AndAlso e.Action <> TreeViewAction.Unknown _
                   AndAlso m_LastNode IsNot Nothing AndAlso m_LastNode.TreeView Is Me AndAlso m_LastNode.Parent Is node.Parent Then
                Dim i, first, last As Integer

                ClearSelected()
                first = Math.Min(m_LastNode.Index, node.Index)
                last = Math.Max(m_LastNode.Index, node.Index)
                For i = first To last
                    If node.Parent Is Nothing Then
                        AddSelected(Me.Nodes(i))
                    Else
                        AddSelected(node.Parent.Nodes(i))
                    End If
                Next
                ' The clicked node ends the list, so it is the one SelectedNode holds.
                m_SelectedNodes.Remove(node)
                m_SelectedNodes.Add(node)
            Else
                ClearSelected()
                AddSelected(node)
                m_LastNode = node
            End If
        End If

        MyBase.OnAfterSelect(e)
    End Sub

    Private Sub AddSelected(ByVal node As TreeNode)
        If m_SelectedNodes.Contains(node) Then Exit Sub

        m_SelectedNodes.Add(node)
        m_NodeColors(node) = New Color() {node.BackColor, node.ForeColor}
        node.BackColor = SystemColors.Highlight
        node.ForeColor = SystemColors.HighlightText
    End Sub

    Private Sub RemoveSelected(ByVal node As TreeNode)
        If Not m_SelectedNodes.Contains(node) Then Exit Sub

        m_SelectedNodes.Remove(node)
        If m_NodeColors.ContainsKey(node) Then
            node.BackColor = m_NodeColors(node)(0)
            node.ForeColor = m_NodeColors(node)(1)
            m_NodeColors.Remove(node)
        End If
    End Sub

    Private Sub ClearSelected()
        Dim node As TreeNode

        For Each node In m_SelectedNodes.ToArray()
            RemoveSelected(node)
        Next
    End Sub

End Class
