' Stand-in for the Syncfusion control library, written for this project (no licensed code).
' TreeNodeAdv is a WinForms TreeNode with the extra members the program uses (Expanded,
' Background, LeftImageIndices, BringIntoView, typed Nodes/Parent/LastNode); TreeNodeAdvCollection
' wraps a WinForms TreeNodeCollection and hands out TreeNodeAdv items.
Namespace Syncfusion.Windows.Forms.Tools
    Public Class TreeNodeAdv
        Inherits TreeNode

        Private backgroundBrush As Syncfusion.Drawing.BrushInfo
        Private imageIndices As Integer()

        Public Sub New()
        End Sub

        Public Sub New(text As String)
            MyBase.New(text)
        End Sub

        Public Shadows ReadOnly Property Nodes As TreeNodeAdvCollection
            Get
                Return New TreeNodeAdvCollection(MyBase.Nodes)
            End Get
        End Property

        Public Shadows ReadOnly Property Parent As TreeNodeAdv
            Get
                Return TryCast(MyBase.Parent, TreeNodeAdv)
            End Get
        End Property

        Public Shadows ReadOnly Property LastNode As TreeNodeAdv
            Get
                Return TryCast(MyBase.LastNode, TreeNodeAdv)
            End Get
        End Property

        ''' <summary>Expands or collapses this node (collapsing keeps the children's own state).</summary>
        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(value As Boolean)
                If value Then
                    Expand()
                Else
                    Collapse(True)
                End If
            End Set
        End Property

        ''' <summary>Scrolls the tree (expanding ancestors) so this node is on screen.</summary>
        Public Sub BringIntoView()
            EnsureVisible()
        End Sub

        ''' <summary>Background colour of the node's row; Nothing restores the tree's colour.</summary>
        Public Property Background As Syncfusion.Drawing.BrushInfo
            Get
                Return backgroundBrush
            End Get
            Set(value As Syncfusion.Drawing.BrushInfo)
                backgroundBrush = value
                BackColor = If(value Is Nothing, Color.Empty, value.BackColor)
            End Set
        End Property

        ''' <summary>Indices into the tree's LeftImageList; the first one is the node's image.</summary>
        Public Property LeftImageIndices As Integer()
            Get
                Return imageIndices
            End Get
            Set(value As Integer())
                imageIndices = value
                Dim index = If(value Is Nothing OrElse value.Length = 0, -1, value(0))
                ImageIndex = index
                SelectedImageIndex = index
            End Set
        End Property
    End Class

    Public Class TreeNodeAdvCollection
        Implements IEnumerable(Of TreeNodeAdv)

        Private ReadOnly inner As TreeNodeCollection

        Friend Sub New(nodes As TreeNodeCollection)
            inner = nodes
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return inner.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As TreeNodeAdv
            Get
                Return DirectCast(inner(index), TreeNodeAdv)
            End Get
        End Property

        Public Sub Add(node As TreeNodeAdv)
            inner.Add(node)
        End Sub

        Public Sub Insert(index As Integer, node As TreeNodeAdv)
            inner.Insert(index, node)
        End Sub

        Public Sub Clear()
            inner.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of TreeNodeAdv) Implements IEnumerable(Of TreeNodeAdv).GetEnumerator
            Return System.Linq.Enumerable.Cast(Of TreeNodeAdv)(inner).GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class
End Namespace
