Imports QuaneRex.DAL
Imports QuaneRex.BAL

''' <summary>
''' Form that links categories to stores, with store roots in tvStores and the category catalog in
''' tvcat1. On both trees each node's Name holds the database Id as a string, and the drop and click
''' handlers convert it back to Integer, so any node built elsewhere must follow the same rule.
''' </summary>
Public Class frmCategoryStoreMapping
    Dim clsconn As New clsConnStrings
    Dim objCommon As New clsCommon
    ''' <summary>
    ''' Supplies every category list used here: the catalog tree, the children used for cascading,
    ''' and the parent check on a drop.
    ''' </summary>
    Dim BAL_Categories As New BAL.Categories
    Dim BAL_Store_Categories As New BAL.StoreCategories
    Dim svcProduct As New DAL.svcProduct
    Dim svcLookup As New DAL.svcLookup

    ''' <summary>
    ''' Used for the store list, for inserting and deleting mapping rows, and for the
    ''' limited-to-stores flag.
    ''' </summary>
    Dim svcStore As New DAL.svcStores.svcStores
    Dim vwProductManufacturerMap As New DAL.vwProductManufacturerMap


    Dim svcCategory As New BAL.Categories

    ''' <summary>
    ''' Pairs with the Forms.Add in the Load handler so the open-forms collection does not keep a
    ''' closed form.
    ''' </summary>
    Private Sub noP_MaintProductStoreMapping_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormsCollection.Forms.Remove(Me)
    End Sub

    ''' <summary>
    ''' Shows the loading window while both trees are built from the database, then closes it.
    ''' </summary>
    Private Sub ProductStore_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        frmLoading.StartPosition = FormStartPosition.CenterScreen
        frmLoading.FormBorderStyle = FormBorderStyle.FixedToolWindow
        frmLoading.Show()
        frmLoading.lblStatus.Text = "Loading Products and Stores"
        frmLoading.lblStatus.Refresh()


        FormsCollection.Forms.Add(Me) 'adds this form to the collection of open forms

        SetTreeview()
        SetCatTreeview()
        frmLoading.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the store tree with one root per store, whose Name is the store Id. Clearing also
    ''' throws away any category children loaded under a store, which is how the checkbox handler
    ''' resets the view.
    ''' </summary>
    Sub SetTreeview()
        tvStores.Nodes.Clear()

        For Each tmpStore As DAL.Store In svcStore.GetStores
            Dim tn As TreeNode, tn2 As New TreeNode()
            tn2.NodeFont = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
            tn2.Text = String.Empty
            tn2.Text = tmpStore.Name & " (Id=" & tmpStore.Id & ")  "
            tn2.Name = tmpStore.Id
            tvStores.Nodes.Add(tn2)
            tn = tvStores.Nodes(tvStores.Nodes.Count - 1)
        Next
    End Sub


 
    ''' <summary>
    ''' Each category returned by GetDataOrderByName becomes a root, and its descendants are filled
    ''' in recursively with storeId 0, so the full catalog is shown whatever the store mappings are.
    ''' </summary>
    Sub SetCatTreeview()
        tvcat1.Nodes.Clear()

        For Each tmpCat As quaneRex.DAL.Category In BAL_Categories.GetDataOrderByName()
            Dim tn As TreeNode, tn2 As New TreeNode()
            tn2.NodeFont = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
            tn2.Text = String.Empty
            tn2.Text = tmpCat.Name & " (Id=" & tmpCat.Id & ")   "
            tn2.Name = tmpCat.Id
            tvcat1.Nodes.Add(tn2)
            tn = tvcat1.Nodes(tvcat1.Nodes.Count - 1)
            GetCatTreeChildren(tn, tmpCat.Id, 0)
        Next
    End Sub
    ''' <summary>
    ''' Depth-first recursive fill under curnode. With storeId 0 it loads every child of carCatID;
    ''' with any other value it loads only the children mapped to that store. The recursion stops at
    ''' a category whose list comes back empty.
    ''' </summary>
    Sub GetCatTreeChildren(ByVal curnode As TreeNode, ByVal carCatID As Integer, ByVal storeId As Integer)


        Dim tmplist As List(Of quaneRex.DAL.Category) = Nothing
        If storeId = 0 Then
            tmplist = BAL_Categories.GetDataOrderByParentID(carCatID)
        Else
            tmplist = BAL_Categories.GetMappedDataOrderByParentID(carCatID, storeId)
        End If

        For Each tmpCat As quaneRex.DAL.Category In tmplist
            Dim tn As TreeNode, tn2 As New TreeNode()
            tn2.NodeFont = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
            tn2.Text = String.Empty
            tn2.Text = tmpCat.Name & " (Id=" & tmpCat.Id & ")   "
            tn2.Name = tmpCat.Id
            curnode.Nodes.Add(tn2)
            tn = curnode.Nodes(curnode.Nodes.Count - 1)

            GetCatTreeChildren(tn, tmpCat.Id, storeId)
        Next

    End Sub

    ''' <summary>
    ''' Cascades one change down the whole subtree. The children come from the full catalog, not the
    ''' store-mapped list. For example, dropping category 5 with children 7 and 9 onto store 2
    ''' inserts the rows (5,2), (7,2) and (9,2) and sets the flag to True on all three.
    ''' </summary>
    Sub SetLimtedToStoresAndMapOnSubcategories(ByVal CatID As Integer, ByVal blnLimitToStores As Boolean, ByVal tmpStoreId As Integer)
        If blnLimitToStores Then
            SetStoreMappings("add", CatID, tmpStoreId)
        Else
            SetStoreMappings("remove", CatID, tmpStoreId)
        End If
        svcStore.UpdateLimitedToStoresFlagByEntityName("Category", CatID, blnLimitToStores)
        'set again for subcats
        For Each child As quaneRex.DAL.Category In BAL_Categories.GetDataOrderByParentID(CatID)
            SetLimtedToStoresAndMapOnSubcategories(child.Id, blnLimitToStores, tmpStoreId)
        Next


    End Sub
    ''' <summary>
    ''' Only the exact lowercase strings "add" and "remove" have any effect; any other value writes
    ''' nothing.
    ''' </summary>
    Sub SetStoreMappings(ByVal tmpFunction As String, ByVal tmpcatID As Integer, ByVal tmpStoreId As Integer)

        If tmpFunction = "add" Then
            'insert store mapping row
            Dim tmpStoreMap As New quaneRex.DAL.StoreMapping
            tmpStoreMap.EntityId = tmpcatID
            tmpStoreMap.StoreId = tmpStoreId
            tmpStoreMap.EntityName = "Category"
            svcStore.InsertStoreMap(tmpStoreMap)
        ElseIf tmpFunction = "remove" Then
            svcStore.DeleteStoreMapByStoreIdEntityId(tmpStoreId, tmpcatID, "Category")
        End If
    End Sub


    ''' <summary>
    ''' Starts the drag with the node under the mouse as the payload. The drop handler, however,
    ''' acts on the SelectedNodes of the opposite tree, and it uses this payload only to check the
    ''' data format.
    ''' </summary>
    Sub TreeView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvStores.ItemDrag, tvcat1.ItemDrag
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Every drag that enters either tree is offered as a Move, so the checks happen only on drop.
    ''' </summary>
    Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvStores.DragEnter, tvcat1.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvStores.DragDrop, tvcat1.DragDrop

        ' Ignores drops that do not carry a TreeNode.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            Dim targetTreeView As TreeView = CType(sender, TreeView)
            Dim loc As New System.Drawing.Point(e.X, e.Y)
            ' e.X and e.Y are screen coordinates, so they are converted to the target tree's
            ' client coordinates before the hit test.
            Dim nodeOver As TreeNode = targetTreeView.GetNodeAt(targetTreeView.PointToClient(loc))
            Dim nodeMoving As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            'Check for illegal drop targets


            If nodeOver Is Nothing Then
                ' A drop on empty space in either tree ends here, and nothing is saved.
                MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ImportXLS", "lblmsgImportExcel", ""))
                Exit Sub
            End If

            ' lblSourceTree is set by the MouseDown handlers. The comparison ignores case because
            ' one handler stores "tvCat1" while the control is named "tvcat1".
            If LCase(nodeOver.TreeView.Name) = LCase(lblSourceTree.Text) Then
                MsgBox("You cannot drag and drop elements from the tree onto itself")
                Exit Sub
            End If


            If LCase(nodeOver.TreeView.Name) = "tvstores" Then
                'User dropped category into store treeview
                For Each nodeMoving In tvcat1.SelectedNodes

                    ' blnTop becomes True only when the node dropped on has a parent, so
                    ' intParentId takes the Name of its store root. A drop on a store root
                    ' throws on Parent, which leaves blnTop False and takes the store Id from
                    ' the root itself.
                    Dim blnTop As Boolean = False
                    Dim intCatID As Integer = nodeMoving.Name
                    Dim intParentId As Integer
                    Try
                        Dim storeNode As TreeNode = nodeOver.Parent
                        Do While storeNode.Parent IsNot Nothing
                            storeNode = storeNode.Parent
                        Loop
                        intParentId = storeNode.Name
                        blnTop = True
                    Catch ex As Exception
                        intParentId = nodeOver.Name
                    End Try


                    ' Example: a level 1 category dropped straight onto a store root is refused.
                    ' The Exit Sub also skips any selected nodes still to come, although earlier
                    ' ones are already saved.
                    If blnTop = False And nodeMoving.Level > 0 Then
                        MsgBox("You cannot drag a subcategory to a store level as the category has no parent in the hierarchy.  It will never be able to be navigated to in the store.  Please only drag top level categories to the store then delete the unwanted subcategories.", MsgBoxStyle.Critical, "Error")
                        Exit Sub
                    End If


                    ' When the drop lands on a category under a store, the moved category's
                    ' ParentCategoryId must equal the Id of the node it was dropped on.
                    If nodeOver.Level > 0 Then


                        For Each tmpCat As quaneRex.DAL.Category In BAL_Categories.GetDataOrderByCatID(intCatID)
                            If Not tmpCat.ParentCategoryId = nodeOver.Name Then
                                MsgBox("You cannot drag a subcategory to a parent that is different than its order in the hierarchy.  It will never be able to be navigated to in the store.", MsgBoxStyle.Critical, "Error")
                                Exit Sub
                            End If
                        Next

                    End If

                    Try
                        ' Writes the mapping and flag for the category and all its descendants
                        ' before the tree is changed. Any exception in this block is swallowed,
                        ' and the loop moves on to the next selected node.
                        SetLimtedToStoresAndMapOnSubcategories(intCatID, True, intParentId)
                        Try
                            nodeMoving.ForeColor = Color.Black
                            nodeMoving.BackColor = Color.White
                        Catch ex As Exception


                        End Try

                        ' A copy of the category and its subtree is added beside the node dropped
                        ' on, under that node's parent. When the target has no parent the Parent
                        ' access throws, and the copy goes under the store root instead.
                        Try
                            nodeOver.Parent.Nodes.Add(nodeMoving.Clone())
                        Catch ex As Exception
                            nodeOver.Nodes.Add(nodeMoving.Clone())
                        End Try
                        nodeOver.Expand()
                    Catch ex As Exception

                    End Try
                Next

            ElseIf LCase(nodeOver.TreeView.Name) = "tvcat1" Then
                'User dropped store category into the category treeview
                For Each nodeMoving In tvStores.SelectedNodes

                    Dim intCatId As Integer = nodeMoving.Name
                    Dim curNode As New TreeNode
                    curNode = nodeMoving
                    ' Walks up to the root to find the owning store. For example, a category at
                    ' level 2 takes two Parent steps to reach its store node.
                    While (curNode.Level > 0)
                        curNode = curNode.Parent
                    End While
                    Dim intStoreId As Integer = curNode.Name

                    Try

                        ' Deletes the store mapping and clears the flag for the category and every
                        ' catalog descendant. Errors are ignored.
                        SetLimtedToStoresAndMapOnSubcategories(intCatId, False, intStoreId)

                    Catch ex As Exception
                    End Try
                Next

                ' The nodes are removed from a separate list after the mapping loop has finished,
                ' not while SelectedNodes is being enumerated.
                Dim list As New List(Of TreeNode)

                For Each nodeMoving In tvStores.SelectedNodes
                    list.Add(nodeMoving)
                Next


                For Each n As TreeNode In list
                    n.Remove()
                Next

            End If
        End If
    End Sub
    ''' <summary>
    ''' A store root has no parent, so tParent stays empty. In that case lblNode gets the store Id;
    ''' for any deeper node it gets 0. lblPID always gets the clicked node's own Name.
    ''' </summary>
    Private Sub tvstore_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvStores.NodeMouseClick
        Dim intStoreID As Integer = e.Node.Name
        Dim intParentid As Integer = 0
        Dim tParent As String = ""
        Try
            tParent = e.Node.Parent.Name
        Catch ex As Exception

        End Try
        If tParent = "" Then
            intParentid = e.Node.Name
        End If
        lblNode.Text = intParentid
        lblPID.Text = intStoreID
        If chkLoadExistingAssignments.Checked And tParent = "" Then
            Dim tCurNode As TreeNode = tvStores.SelectedNode
            ' SelectedNode was already set to the clicked node by the MouseDown handler.
            GetCategoriesForSelectedStore(tCurNode, lblNode.Text)
        End If

    End Sub

    ''' <summary>
    ''' Replaces the store node's children with the store's top-level categories. Passing StoreID on
    ''' to the recursion limits each level to categories mapped to that store.
    ''' </summary>
    Sub GetCategoriesForSelectedStore(ByVal storeNode As TreeNode, ByVal StoreID As Integer)
        storeNode.Nodes.Clear()
        For Each tmpCat As quaneRex.DAL.Category In BAL_Store_Categories.GetCategoriesForStoreTopLevelOnly(StoreID)
            Dim tn As TreeNode, tn2 As New TreeNode()
            tn2.NodeFont = New Font("Arial", 8, System.Drawing.FontStyle.Regular)
            tn2.Text = String.Empty
            tn2.Text = tmpCat.Name & " (Id=" & tmpCat.Id & ")   "
            tn2.Name = tmpCat.Id
            storeNode.Nodes.Add(tn2)
            tn = storeNode.Nodes(storeNode.Nodes.Count - 1)
            GetCatTreeChildren(tn, tmpCat.Id, StoreID)
        Next

    End Sub

    ''' <summary>
    ''' Runs before ItemDrag, so it records the source tree for the self-drop check and selects the
    ''' node under the mouse. e.X and e.Y are already client coordinates here. A click on empty
    ''' space gives Nothing, and the Parent access error is caught.
    ''' </summary>
    Private Sub tvstores_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvStores.MouseDown
        lblSourceTree.Text = "tvStores"
        Dim loc As New System.Drawing.Point(e.X, e.Y)
        Dim nodeMoving As TreeNode = tvStores.GetNodeAt(loc)
        tvStores.SelectedNode = nodeMoving
        Dim tParent As String = ""
        Try
            tParent = nodeMoving.Parent.Name
        Catch ex As Exception

        End Try
        If tParent = "" Then
            tvStores.SelectedNode = nodeMoving
        End If
    End Sub

    Private Sub tvcat1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvcat1.MouseDown
        ' Marks the category tree as the drag source so that a drop back onto it is refused.
        lblSourceTree.Text = "tvCat1"

    End Sub

    Private Sub chkLoadExistingAssignments_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoadExistingAssignments.CheckedChanged
        If chkLoadExistingAssignments.Checked Then

            ' Only Yes rebuilds the store tree. No or Cancel leave the tree unchanged with the box
            ' still checked.
            Dim result As DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "StoreCatMap1", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "CatMap3", ""), MessageBoxButtons.YesNoCancel)
            If result = DialogResult.Yes Then
                SetTreeview()
            End If
        Else
            ' Unchecking always rebuilds, which removes any loaded store assignments from view.
            SetTreeview()
        End If
    End Sub
End Class
