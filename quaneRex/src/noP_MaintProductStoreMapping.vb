Imports QuaneRex.DAL

''' <summary>
''' Links products to stores, with the stores in tvStores and the products found by the filter in
''' tvProducts. Dragging selected products onto a store writes StoreMapping rows with EntityName
''' "Product" and sets each product's LimitedToStores flag; dragging products from under a store back
''' onto the product tree deletes those rows, and the flag is cleared once no store holds the
''' product. On both trees each node's Name holds the database Id.
''' </summary>
Public Class noP_MaintProductStoreMapping
    Dim svcStore As New DAL.svcStores.svcStores
    ''' <summary>
    ''' Name of the tree the last drag started from, so a drop back onto that tree is refused.
    ''' </summary>
    Dim sourceTree As String = ""

    Private Sub noP_MaintProductStoreMapping_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormsCollection.Forms.Remove(Me)
    End Sub

    Private Sub ProductStore_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormsCollection.Forms.Add(Me)
        ClsLanguages.SetLabels(Me)
        ' Filled after SetLabels, so the drop-down keeps the texts clsProduct compares against.
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchBy.SelectedIndex = 0
        SetTreeview()
    End Sub

    ''' <summary>
    ''' One root per store. Clearing also drops any products loaded under the stores.
    ''' </summary>
    Sub SetTreeview()
        tvStores.Nodes.Clear()
        For Each tmpStore As DAL.Store In svcStore.GetStores
            Dim tn As New TreeNode
            tn.Text = tmpStore.Name & " (Id=" & tmpStore.Id & ")  "
            tn.Name = tmpStore.Id
            tvStores.Nodes.Add(tn)
        Next
    End Sub

    Function NewProductNode(ByVal p As DAL.Product) As TreeNode
        Dim tn As New TreeNode
        tn.Text = p.Name & " (Id=" & p.Id & ")   "
        tn.Name = p.Id
        Return tn
    End Function

    ''' <summary>
    ''' Lists the products that match the filter (limited queries when unlicensed, through
    ''' clsProduct). An empty filter is marked yellow and nothing is searched.
    ''' </summary>
    Sub GetProductTree()
        tvProducts.Nodes.Clear()
        If txtSearchBy.Text.Trim = "" Then
            txtSearchBy.BackColor = Color.Yellow
            Exit Sub
        End If
        txtSearchBy.BackColor = Color.White
        Dim clsProduct As New clsProduct
        Dim products As List(Of Product) = clsProduct.GetProductSelectedEF(cmbSearchBy.SelectedItem, txtSearchBy.Text, False, False, False)
        If products Is Nothing Then
            Exit Sub
        End If
        For Each row As Product In products
            tvProducts.Nodes.Add(NewProductNode(row))
        Next
    End Sub

    ''' <summary>
    ''' Adds or removes the mapping of one product to one store, then sets the product's
    ''' LimitedToStores flag (on removal the DAL clears it only when no mapping is left).
    ''' </summary>
    Sub MapProduct(ByVal productId As Integer, ByVal storeId As Integer, ByVal blnAdd As Boolean)
        If blnAdd Then
            Dim sm As New DAL.StoreMapping
            sm.EntityId = productId
            sm.StoreId = storeId
            sm.EntityName = "Product"
            svcStore.InsertStoreMap(sm)
        Else
            svcStore.DeleteStoreMapByStoreIdEntityId(storeId, productId, "Product")
        End If
        svcStore.UpdateLimitedToStoresFlagByEntityName("Product", productId, blnAdd)
    End Sub

    ''' <summary>
    ''' Replaces the store node's children with the products mapped to that store.
    ''' </summary>
    Sub GetProductsForSelectedStore(ByVal storeNode As TreeNode)
        storeNode.Nodes.Clear()
        For Each p As DAL.Product In svcStore.GetProductsForStore(storeNode.Name)
            storeNode.Nodes.Add(NewProductNode(p))
        Next
        storeNode.Expand()
    End Sub

    Private Sub btnFilterProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterProd.Click
        GetProductTree()
    End Sub

    ''' <summary>
    ''' Records the source tree and selects the node under the mouse when it is not selected yet,
    ''' so the node being dragged is among the tree's SelectedNodes.
    ''' </summary>
    Private Sub TreeView_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvStores.MouseDown, tvProducts.MouseDown
        Dim tv As TreeViewMS.TreeViewMS = CType(sender, TreeViewMS.TreeViewMS)
        sourceTree = tv.Name
        Dim node As TreeNode = tv.GetNodeAt(New Point(e.X, e.Y))
        If node IsNot Nothing AndAlso Not tv.SelectedNodes.Contains(node) Then
            tv.SelectedNode = node
        End If
    End Sub

    Sub TreeView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvStores.ItemDrag, tvProducts.ItemDrag
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvStores.DragEnter, tvProducts.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvStores.DragDrop, tvProducts.DragDrop
        If Not e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            Exit Sub
        End If
        Dim targetTreeView As TreeView = CType(sender, TreeView)
        If LCase(targetTreeView.Name) = LCase(sourceTree) Then
            MsgBox("You cannot drag and drop elements from the tree onto itself")
            Exit Sub
        End If

        If targetTreeView Is tvStores Then
            Dim nodeOver As TreeNode = targetTreeView.GetNodeAt(targetTreeView.PointToClient(New Point(e.X, e.Y)))
            If nodeOver Is Nothing Then
                MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ImportXLS", "lblmsgImportExcel", ""))
                Exit Sub
            End If
            ' A drop on a product under a store counts as a drop on that store.
            Dim storeNode As TreeNode = nodeOver
            While storeNode.Level > 0
                storeNode = storeNode.Parent
            End While
            For Each i As TreeNode In tvProducts.SelectedNodes
                Try
                    MapProduct(i.Name, storeNode.Name, True)
                    If Not storeNode.Nodes.ContainsKey(i.Name) Then
                        storeNode.Nodes.Add(CType(i.Clone, TreeNode))
                    End If
                Catch ex As Exception
                End Try
            Next
            storeNode.Expand()
        Else
            ' Only products shown under a store carry a mapping; store roots are left alone. The
            ' selection is copied first, because removing nodes changes it.
            Dim nodelist As New List(Of TreeNode)
            For Each i As TreeNode In tvStores.SelectedNodes
                If i.Level > 0 Then
                    nodelist.Add(i)
                End If
            Next
            For Each i As TreeNode In nodelist
                Try
                    MapProduct(i.Name, i.Parent.Name, False)
                    i.Remove()
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    Private Sub tvStores_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvStores.NodeMouseClick
        If chkLoadExistingAssignments.Checked And e.Node.Level = 0 Then
            GetProductsForSelectedStore(e.Node)
        End If
    End Sub

    Private Sub chkLoadExistingAssignments_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLoadExistingAssignments.CheckedChanged
        ' Rebuilding clears the products shown under the stores either way.
        SetTreeview()
    End Sub
End Class
