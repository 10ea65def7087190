''' <summary>
''' Drives the achievement tree view that lives on MainForm: loading this form sets the tree's
''' vertical scroll step, the button sets the searchTVAdv flag and reloads the achievements, and a
''' left click opens or closes the node under the cursor.
''' </summary>
Public Class TreeViewSFform
    Private Sub TreeViewSFForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Using the number of visible rows as the increment makes one scroll step move a whole
        ' page, so with 20 visible rows each step moves 20 rows.
        MainForm.AchTreeViewAdv.VScrollIncrement = MainForm.AchTreeViewAdv.VisibleCount


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The flag is set before the load call, so it is already True when
        ' LoadTreeViewSFAchievements runs.
        searchTVAdv = True
        LoadTreeViewSFAchievements()
    End Sub

    Private Sub AchTreeViewAdv_MouseClick(sender As Object, e As MouseEventArgs)

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Dim myNode As Syncfusion.Windows.Forms.Tools.TreeNodeAdv = MainForm.AchTreeViewAdv.GetNodeAtPoint(e.Location)
                ' Inverting Expanded toggles the node: a collapsed node opens and an open one
                ' collapses.
                myNode.Expanded = Not myNode.Expanded


        End Select

    End Sub
    Private Sub AchTreeViewAdv_MouseWheel(sender As Object, e As MouseEventArgs)

    End Sub
    Private Sub AchTreeViewAdv_WindowScrolling(sender As Object, e As Syncfusion.Windows.Forms.ScrollWindowEventArgs)


    End Sub
    Private Sub AchTreeViewAdv_WindowScrolled(sender As Object, e As Syncfusion.Windows.Forms.ScrollWindowEventArgs)


    End Sub

    Private Sub AchTreeViewAdv_VerticalScroll(sender As Object, e As ScrollEventArgs)
    End Sub
End Class
