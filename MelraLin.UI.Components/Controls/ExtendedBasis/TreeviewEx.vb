' A tree view with helpers that collect nodes depth-first in display order, and a right-click
' handler that selects the node under the pointer so later actions apply to it.
Imports System.Windows.Forms

Namespace Controls.ExtendedBasis
    Public Class TreeviewEx

        Inherits System.Windows.Forms.TreeView
        Public Sub New()
            MyBase.New()

        End Sub

        Public Function GetExpandedNodes() As IEnumerable(Of TreeNode)

            Return GetExpandedNodes(Me.Nodes)

        End Function

        ''' <summary>
        ''' Recurses into every child collection whatever the parent's state, so an expanded node
        ''' under a collapsed parent is still returned.
        ''' </summary>
        Private Function GetExpandedNodes(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)

            Dim expandedNodes As New List(Of TreeNode)()
            For Each node As TreeNode In nodes

                If node.IsExpanded Then
                    expandedNodes.Add(node)

                End If
                ' Count converts to Boolean here, which is true for any nonzero count.
                If node.Nodes.Count Then
                    expandedNodes.AddRange(GetExpandedNodes(node.Nodes))

                End If

            Next

            Return expandedNodes

        End Function
        Public Function ListAll() As List(Of TreeNode)
            Return ListAll(Me.Nodes)
        End Function

        ''' <summary>
        ''' Children are added only below expanded nodes, which gives the nodes a user can reach by
        ''' scrolling, with each parent before its children.
        ''' </summary>
        Private Function ListAll(ParentNode As TreeNodeCollection) As List(Of TreeNode)

            Dim returnvar As New List(Of TreeNode)


            For Each node As TreeNode In ParentNode
                returnvar.Add(node)
                If node.IsExpanded AndAlso node.Nodes.Count > 0 Then
                    returnvar.AddRange(ListAll(node.Nodes))
                End If
            Next
            Return returnvar
        End Function

        Private Sub GroupTreeview_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
            Dim node As TreeNode = GetNodeAt(e.X, e.Y)

            If Not node Is Nothing Then
                If (e.Button = System.Windows.Forms.MouseButtons.Right) Then
                    SelectedNode = node
                End If
            End If
        End Sub

    End Class
End Namespace
