' Stand-in for the Syncfusion control library, written for this project (no licensed code).
' BrushInfo carries one solid colour, used to paint a tree node's background; ScrollWindowEventArgs
' is the (empty) argument type of the scroll handlers declared in TreeViewSFForm.vb.
Namespace Syncfusion.Drawing
    Public Class BrushInfo
        Public Sub New(color As Color)
            BackColor = color
        End Sub

        Public ReadOnly Property BackColor As Color
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms
    Public Class ScrollWindowEventArgs
        Inherits EventArgs
    End Class
End Namespace
