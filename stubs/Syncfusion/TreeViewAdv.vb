' Stand-in for the Syncfusion control library, written for this project (no licensed code).
' TreeViewAdv is a WinForms TreeView that shows the achievements tree. It adds typed node access,
' a simple selection list, hit testing and LeftImageList; the designer's style and theme settings
' are kept as plain properties that do not change how the tree is drawn.
Namespace Syncfusion.Windows.Forms.Tools
    Public Class TreeViewAdv
        Inherits TreeView
        Implements System.ComponentModel.ISupportInitialize

        Public Sub New()
            Root = New TreeViewAdvRoot(New TreeNodeAdvCollection(MyBase.Nodes))
            SelectedNodes = New SelectedNodesList(Me)
        End Sub

        ''' <summary>Top-level nodes (the same collection as Root.Nodes).</summary>
        Public Shadows ReadOnly Property Nodes As TreeNodeAdvCollection
            Get
                Return Root.Nodes
            End Get
        End Property

        Public ReadOnly Property Root As TreeViewAdvRoot
        Public ReadOnly Property SelectedNodes As SelectedNodesList

        Public Shadows Property SelectedNode As TreeNodeAdv
            Get
                Return TryCast(MyBase.SelectedNode, TreeNodeAdv)
            End Get
            Set(value As TreeNodeAdv)
                MyBase.SelectedNode = value
            End Set
        End Property

        ''' <summary>Node last made active by the program; setting it leaves the selection alone.</summary>
        Public Property ActiveNode As TreeNodeAdv

        Public Sub ExtendSelectionTo(node As TreeNodeAdv)
            SelectedNodes.Add(node)
        End Sub

        ''' <summary>Node on the row at the point, or Nothing. The plus/minus glyph counts as no
        ''' node: the TreeView toggles that node itself, so a caller's toggle would undo it.</summary>
        Public Function GetNodeAtPoint(pt As Point) As TreeNodeAdv
            Dim hit = HitTest(pt)
            If hit.Location = TreeViewHitTestLocations.PlusMinus Then Return Nothing
            Return TryCast(hit.Node, TreeNodeAdv)
        End Function

        ''' <summary>Images for the nodes' LeftImageIndices (it is the TreeView's ImageList).</summary>
        Public Property LeftImageList As ImageList
            Get
                Return ImageList
            End Get
            Set(value As ImageList)
                ImageList = value
            End Set
        End Property

        ' Plain settings: stored, not acted on.
        Public Property VScrollIncrement As Integer
        Public ReadOnly Property BaseStylePairs As New List(Of StyleNamePair)
        Public Property BeforeTouchSize As Size
        Public Property Border3DStyle As Border3DStyle
        Public Property GutterSpace As Integer
        Public ReadOnly Property HelpTextControl As New TipControlSettings
        Public ReadOnly Property ToolTipControl As New TipControlSettings
        Public Property InactiveSelectedNodeForeColor As Color
        Public Property MetroColor As Color
        Public Property MetroScrollBars As Boolean
        Public Property MouseWheelScrollLines As Integer
        Public Property OwnerDrawNodesBackground As Boolean
        Public Property SelectedNodeBackground As Syncfusion.Drawing.BrushInfo
        Public Property SelectedNodeForeColor As Color
        Public Property SelectionMode As TreeSelectionMode
        Public Property ShowDragNodeCue As Boolean
        Public Property ShowFocusRect As Boolean
        Public Property ShowToolTip As Boolean
        Public Property Style As TreeStyle
        Public Property SuspendExpandRecalculate As Boolean
        Public Property ThemeName As String
        Public ReadOnly Property ThemeStyle As New TreeViewAdvThemeStyle

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TreeViewAdvRoot
        Friend Sub New(nodes As TreeNodeAdvCollection)
            Me.Nodes = nodes
        End Sub

        Public ReadOnly Property Nodes As TreeNodeAdvCollection
    End Class

    ''' <summary>Nodes the program has marked as selected. A WinForms TreeView highlights one node,
    ''' so Add also makes the added node the tree's SelectedNode.</summary>
    Public Class SelectedNodesList
        Inherits List(Of TreeNodeAdv)

        Private ReadOnly tree As TreeViewAdv

        Friend Sub New(owner As TreeViewAdv)
            tree = owner
        End Sub

        Public Shadows Sub Add(node As TreeNodeAdv)
            MyBase.Add(node)
            tree.SelectedNode = node
        End Sub
    End Class

    ''' <summary>Settings the designer writes for the help-text and tool-tip pop-ups.</summary>
    Public Class TipControlSettings
        Public Property BackColor As Color
        Public Property BaseThemeName As String
        Public Property BorderStyle As BorderStyle
        Public Property Location As Point
        Public Property Name As String
        Public Property Size As Size
        Public Property TabIndex As Integer
        Public Property Visible As Boolean
    End Class

    Public Class TreeViewAdvThemeStyle
        Public ReadOnly Property TreeNodeAdvStyle As New TreeNodeAdvStyleInfo
    End Class
End Namespace
