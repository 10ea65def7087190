' Stand-in for the Syncfusion control library, written for this project (no licensed code).
' Enumerations, style holders, event argument types and a small text finder used by the
' program's TreeViewAdv code.
Namespace Syncfusion.Windows.Forms.Tools
    Public Enum TreeSelectionMode
        [Single]
        MultiSelectAll
    End Enum

    Public Enum TreeStyle
        [Default]
        Metro
    End Enum

    Public Enum TreeViewSearchOption
        MatchWholeText
        MatchPartialText
    End Enum

    Public Enum TreeViewSearchRange
        TreeView
    End Enum

    ''' <summary>Node style settings from the designer; stored, not acted on.</summary>
    Public Class TreeNodeAdvStyleInfo
        Public Property CheckBoxTickThickness As Integer
        Public Property CheckColor As Color
        Public Property EnsureDefaultOptionedChild As Boolean
        Public Property Font As Font
        Public Property IntermediateCheckColor As Color
        Public Property OptionButtonColor As Color
        Public Property SelectedOptionButtonColor As Color
        Public Property ShowOptionButton As Boolean
        Public Property ShowPlusMinus As Boolean
        Public Property TextColor As Color
    End Class

    Public Class StyleNamePair
        Public Sub New(name As String, style As TreeNodeAdvStyleInfo)
            Me.Name = name
            Me.Style = style
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Style As TreeNodeAdvStyleInfo
    End Class

    ' Argument types of two handlers in TreeViewAdvModule.vb; nothing here raises them.
    Public Class TreeNodeAdvBeforeFindArgs
        Inherits EventArgs
        Public Property Node As TreeNodeAdv
        Public Property SearchText As String
        Public Property Cancel As Boolean
    End Class

    Public Class TreeNodeAdvPaintBackgroundEventArgs
        Inherits EventArgs
        Public Property Node As TreeNodeAdv
        Public Property BrushInfo As Syncfusion.Drawing.BrushInfo
    End Class

    ''' <summary>Finds nodes by text, ignoring case, over the whole tree in display order. It
    ''' shows no dialog.</summary>
    Public Class TreeViewAdvFindReplaceDialog
        Private ReadOnly tree As TreeViewAdv

        Public Sub New(treeView As TreeViewAdv)
            tree = treeView
        End Sub

        ''' <summary>Selects and shows the next match after the selected node, wrapping round.
        ''' Returns False when nothing matches.</summary>
        Public Function Find(text As String, options As TreeViewSearchOption, range As TreeViewSearchRange) As Boolean
            Dim matches = Matching(tree.Nodes, text, options)
            If matches.Count = 0 Then Return False
            Dim found = matches((matches.IndexOf(tree.SelectedNode) + 1) Mod matches.Count)
            tree.SelectedNode = found
            found.BringIntoView()
            Return True
        End Function

        ''' <summary>Adds every match to the tree's SelectedNodes and returns the matches.</summary>
        Public Function FindAll(text As String, options As TreeViewSearchOption, range As TreeViewSearchRange) As TreeNodeAdv()
            Dim matches = Matching(tree.Nodes, text, options)
            matches.ForEach(AddressOf tree.SelectedNodes.Add)
            Return matches.ToArray()
        End Function

        Private Shared Function Matching(nodes As TreeNodeAdvCollection, text As String, options As TreeViewSearchOption) As List(Of TreeNodeAdv)
            Dim result As New List(Of TreeNodeAdv)
            For Each node In nodes
                Dim position = node.Text.IndexOf(text, StringComparison.OrdinalIgnoreCase)
                If position >= 0 AndAlso (options <> TreeViewSearchOption.MatchWholeText OrElse node.Text.Length = text.Length) Then result.Add(node)
                result.AddRange(Matching(node.Nodes, text, options))
            Next
            Return result
        End Function
    End Class
End Namespace
