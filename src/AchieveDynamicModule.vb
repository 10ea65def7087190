''' <summary>
''' Turns achievement text lines into rows of AchieveDataTable and fills
''' MainForm.AchievementsTreeView from tables in several ways. AchieveDynamicLoad rebuilds the table
''' with ID, NAME, PARENT and LEVEL columns, where PARENT holds the ID of another row or stays
''' empty. CreateTree then places rows level by level under the node whose key equals that PARENT,
''' and FindLevel counts the PARENT links above one ID. InitialDynamicTree and LoadAchieveTreeChild
''' instead read PATH and COMPLETED columns: they add top-level nodes first and then the children of
''' whichever node is selected. DynamicTreeLoad builds nodes from a fixed table through the generic
''' GetTreeNodes and ConvertEntityToTreeNode pair, which recurse from root rows through a child
''' selector.
''' </summary>
Public Module AchieveDynamicModule

    Public Sub AchieveDynamicLoad()

        ' With an empty list the table is left as it was and only the tree is cleared, so the
        ' listing at the end shows rows from any earlier load.
        If AchievementsList.Count = 0 Then
            MainForm.AchievementsTreeView.Nodes.Clear()
        Else
            ' The dialog is shown modeless so the load continues, and it is closed once the loop
            ' finishes or throws.
            DialogLoading.Show()
            DialogLoading.LoadingProgressBar.Value = 10

            Try
                AchieveDataTable.Clear()

                ' Clear removes rows but keeps columns, so the columns are removed too before
                ' they are added again.
                AchieveDataTable.Columns.Clear()
                AchieveDataTable.Columns.Add("ID", GetType(String))
                AchieveDataTable.Columns.Add("NAME", GetType(String))
                AchieveDataTable.Columns.Add("PARENT", GetType(String))
                AchieveDataTable.Columns.Add("LEVEL", GetType(Integer))

                DialogLoading.LoadingProgressBar.Value = 20

                'add header names

                Dim criteria As String = ""
                Dim achevement As String = ""
                Dim Index As Integer = 0
                Dim firstname As String = "firstword"
                Dim secondname As String = "secondword"
                Dim prefirstname As String = "prefirstword"
                Dim presecondname As String = "presecondword"
                Dim multilevel As Boolean = False
                Dim counter As Integer = 0
                Dim select_level As Integer = 0
                DialogLoading.LoadingProgressBar.Value = 30

                ' Each entry needs at least three characters, and a header line needs a colon;
                ' otherwise Substring throws, the Finally closes the dialog and the exception
                ' leaves this method.
                For AchieveCounter As Integer = 0 To AchievementsList.Count - 1

                    criteria = AchievementsList(AchieveCounter).Substring(0, 2)
                    achevement = AchievementsList(AchieveCounter).Substring(0, 3)

                    ' Example: "General: Advancement" gives Index 7, firstname "General" and
                    ' secondname "Advancement", since Substring(Index + 2) skips the colon and the
                    ' character after it.
                    If criteria <> "C" & vbTab And criteria <> "I" & vbTab And criteria <> "L" & vbTab Then
                        Index = AchievementsList(AchieveCounter).IndexOf(":")
                        firstname = AchievementsList(AchieveCounter).Substring(0, Index)
                        secondname = AchievementsList(AchieveCounter).Substring(Index + 2)
                        Index = 0

                        ' Only a change from the previous header's first word adds a row, so a
                        ' first word that returns after a different one is added again; PARENT and
                        ' LEVEL stay DBNull.
                        If firstname <> prefirstname Then
                            prefirstname = firstname
                            AchieveDataTable.Rows.Add(firstname.Trim, firstname.Trim)
                        End If

                        ' Only a change from the previous header's second word adds a row,
                        ' whatever the first word is; its PARENT is the trimmed first word and its
                        ' LEVEL stays DBNull.
                        If secondname <> presecondname Then
                            presecondname = secondname
                            Dim pathname As String = firstname & " > " & secondname
                            AchieveDataTable.Rows.Add(pathname, secondname.Trim, firstname.Trim)
                        End If

                    Else

                        If criteria = "C" & vbTab Then

                            select_level = 2
                        ElseIf criteria = "I" & vbTab Then
                            select_level = 3
                        ElseIf criteria = "L" & vbTab Then

                            select_level = 4
                        End If

                        ' criteria & vbTab is the letter and two tabs, so a line like "C" & vbTab
                        ' & "Foo" is added while "C" & vbTab & vbTab & "Bar" is skipped.
                        If criteria & vbTab <> achevement Then
                            ' Detail rows go under the row of the latest header line, whose ID is
                            ' firstname & " > " & secondname. Before any header they still hold
                            ' "firstword" and "secondword".
                            Dim entry As String = AchievementsList(AchieveCounter).Remove(0, 1).Trim()
                            AchieveDataTable.Rows.Add(firstname & " > " & secondname & " > " & entry,
                                                              entry, firstname & " > " & secondname, select_level)
                            multilevel = False
                            counter += 1
                        End If
                    End If
                Next
            Finally
                DialogLoading.Close()
            End Try
        End If

        ' Math.Min caps the listing at indices 0 to 20, at most 21 IDs, and with no rows the range
        ' 0 To -1 makes no pass.
        For i As Integer = 0 To Math.Min(20, AchieveDataTable.Rows.Count - 1)
            Dim text1 As String = AchieveDataTable.Rows.Item(i).Item(0).ToString
            MainForm.AchievementsSearchResultsTextBox.Text &= "row 0 0: " & text1 & vbCrLf
        Next
    End Sub

    ''' <summary>
    ''' Builds one node and then, depth first, a subtree for each child that getChilds picks from
    ''' the whole source. Nothing tracks visited items, so an item that is its own descendant
    ''' recurses until the stack runs out.
    ''' </summary>
    Private Function ConvertEntityToTreeNode(Of T)(entity As T, source As IEnumerable(Of T),
                                                   getChilds As Func(Of T, IEnumerable(Of T), IEnumerable(Of T)),
                                                   getItem As Func(Of T, TreeNode)) As TreeNode

        Dim node = getItem(entity)

        Dim childs = getChilds(entity, source)

        For Each item In childs
            node.Nodes.Add(ConvertEntityToTreeNode(item, source, getChilds, getItem))
        Next

        Return node
    End Function

    Public Sub DynamicTreeLoad()
        MainForm.AchievementsTreeView.Nodes.Clear()
        Dim table As New DataTable
        table.Columns.Add("ID", GetType(String))
        table.Columns.Add("Type", GetType(String))
        table.Columns.Add("Major", GetType(String))
        table.Columns.Add("Subordinate", GetType(String))

        table.Rows.Add("XGeneralX", "", "", "")
        table.Rows.Add("XGeneralX", "XAdvancementX", "", "")
        table.Rows.Add("XGeneralX", "XAdvancementX", "X5 Alternate Advancement PointsX", "")
        table.Rows.Add("XTradeskillX", "", "", "")


        Dim query = table.AsEnumerable
        ' A row is a root when its Type is empty, which holds for the XGeneralX row added first
        ' and for the XTradeskillX row.
        Dim isroot As Func(Of DataRow, String) = Function(r As DataRow) r.Field(Of String)("Type") = ""

        ' The children of r are the rows whose ID equals r's Type, searched over the whole table
        ' on every call.
        Dim getChilds As Func(Of DataRow, IEnumerable(Of DataRow), IEnumerable(Of DataRow)) =
            Function(r As DataRow, s As IEnumerable(Of DataRow)) From c In s Where r("Type").Equals(c("ID"))

        Dim getItem As Func(Of DataRow, TreeNode) = Function(r As DataRow) New TreeNode With {.Text = r.Field(Of String)("ID")}

        ' GetTreeNodes yields lazily, so the subtrees are built only when ToArray runs on the next
        ' line.
        Dim treeNodes = GetTreeNodes(query, isroot, getChilds, getItem)

        MainForm.AchievementsTreeView.Nodes.AddRange(treeNodes.ToArray)

    End Sub

    ''' <summary>
    ''' Returns a standalone eight-row sample of Country and City values, one with an empty city;
    ''' columns added by name alone take the String type.
    ''' </summary>
    Public Function CreateDataTable() As DataTable

        Dim dt As New DataTable
        dt.Columns.Add("Country")
        dt.Columns.Add("City")
        dt.Rows.Add("India", "New Delhi")
        dt.Rows.Add("India", "Mumbai")
        dt.Rows.Add("India", "Kolkata")
        dt.Rows.Add("India", "Noida")
        dt.Rows.Add("USA", "New York")
        dt.Rows.Add("USA", "Washington")
        dt.Rows.Add("USA", "")
        dt.Rows.Add("USA", "India")

        Return dt
    End Function

    ''' <summary>
    ''' Appends six rows with equal ID and NAME, three of them with a PARENT, to whatever
    ''' AchieveDataTable already holds. LEVEL is left DBNull, and the table must already have at
    ''' least three columns.
    ''' </summary>
    Public Sub FillTestTable()

        AchieveDataTable.Rows.Add("Alpha", "Alpha")
        AchieveDataTable.Rows.Add("Bravo", "Bravo", "Alpha")
        AchieveDataTable.Rows.Add("Charlie", "Charlie")
        AchieveDataTable.Rows.Add("Delta", "Delta")
        AchieveDataTable.Rows.Add("Echotest", "Echotest", "Delta")
        AchieveDataTable.Rows.Add("Echotest2", "Echotest2", "Foxtrot")

    End Sub
    ''' <summary>
    ''' Walks up the PARENT links from ID, adding one to Level per link through the ByRef argument,
    ''' so the recursive call's return value is not needed. With FillTestTable's rows,
    ''' FindLevel("Bravo", 0) finds parent Alpha, raises Level to 1 and recurses, and Alpha's empty
    ''' PARENT ends the chain at 1. A DBNull PARENT reads as an empty string, and a PARENT cycle
    ''' never ends.
    ''' </summary>
    Private Function FindLevel(ID As String, ByRef Level As Integer) As Integer

        For Index As Integer = 0 To AchieveDataTable.Rows.Count - 1

            Dim celltest As String = AchieveDataTable.Rows.Item(Index)("ID").ToString
            Dim celltest1 As String = AchieveDataTable.Rows.Item(Index)("PARENT").ToString

            If ID = celltest Then
                If celltest1 = "" Then
                    Return Level
                Else
                    Level += 1
                    FindLevel(celltest1, Level)
                End If
            End If
        Next
        Return Level
    End Function
    ''' <summary>
    ''' Rows are placed in LEVEL order so that a parent node is in the tree before its children look
    ''' it up. A row whose parent key is not found is dropped, and rows with a DBNull LEVEL match no
    ''' filter.
    ''' </summary>
    Public Sub CreateTree()

        MainForm.AchievementsTreeView.Nodes.Clear()

        ' If no row has a LEVEL, Compute returns DBNull and CInt throws.
        Dim Max_Level As Integer = CInt(AchieveDataTable.Compute("MAX(LEVEL)", ""))


        For Level As Integer = 0 To Max_Level
            Dim found_rows As DataRow() = AchieveDataTable.Select("LEVEL = " & Level)
            For Index As Integer = 0 To found_rows.Count - 1
                Dim ID As String = found_rows(Index).Item("ID").ToString
                Dim Name As String = found_rows(Index).Item("NAME").ToString
                Dim Parent As String = found_rows(Index).Item("PARENT").ToString
                If Parent = "" Then
                    MainForm.AchievementsTreeView.Nodes.Add(ID, Name)
                Else
                    ' Find with searchAllChildren True matches node keys at any depth, and only
                    ' the first match gets the child.
                    Dim mynode() As TreeNode = MainForm.AchievementsTreeView.Nodes.Find(Parent, True)
                    If mynode.Length > 0 Then
                        mynode(0).Nodes.Add(ID, Name)
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Needs a PATH column. Each row whose PATH has no "&gt;" becomes a top-level node with that
    ''' PATH as both key and text, and LoadAchieveTreeChild adds the deeper rows later.
    ''' </summary>
    Public Sub InitialDynamicTree()
        'initialize tree new

        Dim i As Integer
        MainForm.AchievementsTreeView.Nodes.Clear()

        For i = 0 To AchieveDataTable.Rows.Count - 1
            Dim getPath As String = AchieveDataTable.Rows.Item(i)("PATH").ToString
            If Not getPath.Contains(">") Then
                MainForm.AchievementsTreeView.Nodes.Add(getPath, getPath)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Adds children to the selected node, choosing the rule by the node's depth. SelectedNode must
    ''' be set, and the node's children are not cleared first, so calling again for the same node
    ''' adds the rows a second time.
    ''' </summary>
    Public Sub LoadAchieveTreeChild()

        Dim index As Integer
        Dim parentNode As TreeNode
        Dim pathlength As Integer
        Dim headname As String
        Dim first_count As Integer
        Dim second_count As Integer
        Dim switch As Integer
        MainForm.AchievementsSearchResultsTextBox.Text &= "LoadAchieveTreeChild selectednode.fullpath: " &
                                                  MainForm.AchievementsTreeView.SelectedNode.FullPath & vbCrLf
        index = 0
        parentNode = MainForm.AchievementsTreeView.SelectedNode
        pathlength = 0

        headname = ""
        first_count = 0
        second_count = 0

        ' With the TreeView's default "\" path separator, this count is the node's depth, 0 for a
        ' top-level node.
        switch = (From c As Char In MainForm.AchievementsTreeView.SelectedNode.FullPath Where c = "\"c).Count 'counts number of backslashes in string

        Select Case switch
            Case 0
                For index = 0 To AchieveDataTable.Rows.Count - 1
                    Dim dataID As String = AchieveDataTable.Rows.Item(index)("NAME").ToString
                    Dim second As Integer = (From c As Char In AchieveDataTable.Rows.Item(index)("PATH").ToString Where c = ">"c).Count 'counts number ">" signs in data

                    Select Case second
                        Case 0
                        Case 1
                            Dim datapath2 As String = AchieveDataTable.Rows.Item(index)("PATH").ToString
                            pathlength = Len(datapath2)
                            ' For PATH "General > Advancement", InStr gives 9, Left keeps "General
                            ' >" of length 9, and LSet to 7 leaves "General", which is compared
                            ' with the selected node's text.
                            Dim location As Integer = InStr(datapath2, ">")
                            headname = Left(datapath2, location)
                            first_count = Len(headname)
                            If first_count > 2 Then
                                headname = LSet(headname, first_count - 2)
                            End If

                            If headname = MainForm.AchievementsTreeView.SelectedNode.Text Then
                                ' The child key is rebuilt as "head > name" from the NAME column,
                                ' and the child's text is NAME.
                                parentNode.Nodes.Add(headname & " > " & dataID, dataID)
                            End If
                        Case 2
                        Case 3
                    End Select
                Next

            Case 1
                ' NodePathWords runs once on the selected path before the loop and
                ' AchieveDataTableWords runs once per row, both before the comparison reads the
                ' Node*Word and AchPath*Word values. Rows that match the first two words and have
                ' a non-empty third word are added.
                NodePathWords(MainForm.AchievementsTreeView.SelectedNode.FullPath)
                For index = 0 To AchieveDataTable.Rows.Count - 1
                    AchieveDataTableWords(AchieveDataTable.Rows.Item(index)("PATH").ToString)
                    If NodeFirstWord = AchPathFirstWord And NodeSecondWord = AchPathSecondWord And AchPathThirdWord <> "" Then
                        ' The third argument, an Object holding the COMPLETED text, binds at run time to the imageKey overload.
                        parentNode.Nodes.Add(NodeFirstWord & " > " & NodeSecondWord & " > " & AchPathThirdWord, AchPathThirdWord & " test",
                                             AchieveDataTable.Rows.Item(index)("COMPLETED"))
                    End If
                Next

            Case 2

                NodePathWords(MainForm.AchievementsTreeView.SelectedNode.FullPath)
                For index = 0 To AchieveDataTable.Rows.Count - 1
                    AchieveDataTableWords(AchieveDataTable.Rows.Item(index)("PATH").ToString)
                    ' Here the third words must match as well, and a row with a non-empty fourth
                    ' word adds that word as the child.
                    If NodeFirstWord = AchPathFirstWord And NodeSecondWord = AchPathSecondWord And NodeThirdWord =
                        AchPathThirdWord And AchPathFourthWord <> "" Then

                        parentNode.Nodes.Add(NodeFirstWord & " > " & NodeSecondWord & " > " & NodeThirdWord & ">" &
                                             AchPathFourthWord, AchPathFourthWord, AchieveDataTable.Rows.Item(index)("COMPLETED"))
                    End If
                Next

            ' Nodes at depth 3 or deeper get no children.
            Case 3

        End Select

    End Sub

    ''' <summary>
    ''' Yields one finished subtree per root, in source order, each built by ConvertEntityToTreeNode
    ''' from the full source.
    ''' </summary>
    Private Iterator Function GetTreeNodes(Of T)(source As IEnumerable(Of T), isRoot As Func(Of T, String),
                                        getChilds As Func(Of T, IEnumerable(Of T), IEnumerable(Of T)),
                                        getItem As Func(Of T, TreeNode)) As IEnumerable(Of TreeNode)

        For Each item In From x In source Where isRoot(x)
            Yield ConvertEntityToTreeNode(item, source, getChilds, getItem)
        Next

    End Function

End Module
