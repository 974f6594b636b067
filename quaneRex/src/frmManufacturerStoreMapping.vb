Imports System.Runtime.InteropServices
Imports System.Data.SqlServerCe
Imports System.Data.SqlClient
''' <summary>
''' Lists stores and active manufacturers side by side and turns drag and drop between them into
''' store-mapping rows. Tree nodes carry entity ids in their Name, and hidden labels hold which tree
''' was last pressed and which node was last clicked.
''' </summary>
Public Class frmManufacturerStoreMapping
    Inherits frmCommon
#Region "Declarations"
    Dim clsconn As New clsConnStrings
    Dim a As New clsCommon
    Private BAL_Categories As New BAL.Categories
    Private BAL_Store_Categories As New BAL.StoreCategories

    Dim svcProduct As New DAL.svcProduct
    ''' <summary>
    ''' Supplies the manufacturer tree, which shows only active manufacturers.
    ''' </summary>
    Dim svcLookup As New DAL.svcLookup
    ''' <summary>
    ''' Used for the store list and for every mapping insert, delete and limited-to-stores flag
    ''' update on this form.
    ''' </summary>
    Dim svcStore As New DAL.svcStores.svcStores
    Dim vwProductManufacturerMap As New DAL.vwProductManufacturerMap
    Dim svcCategory As New BAL.Categories
#End Region

#Region "Form Methods"
    Private Sub noP_MaintProductStoreMapping_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Unregisters the form that the Load handler added to FormsCollection.
        FormsCollection.Forms.Remove(Me)
    End Sub
    Private Sub ProductStore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'loading box
        frmLoading.StartPosition = FormStartPosition.CenterScreen
        frmLoading.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        ' The loading window stays up while both trees fill, and closes once they are done.
        frmLoading.Show()
        frmLoading.lblStatus.Text = "Loading Products and Stores"
        frmLoading.lblStatus.Refresh()
        FormsCollection.Forms.Add(Me)
        SetTreeview()
        SetCatTreeview()
        frmLoading.Close()

    End Sub
     
#End Region

#Region "Custom Methods"
    Sub SetTreeview()
        ' Clearing first makes this a full reload, which also drops any manufacturer child nodes
        ' shown under the stores.
        tvStores.Nodes.Clear()
        Dim lstStores As List(Of DAL.Store) = svcStore.GetStores
        Dim tn As TreeNode


        For Each i As DAL.Store In lstStores
            tn = New TreeNode
            tn.NodeFont = New Font("Arial", 8, FontStyle.Regular)
            tn.Text = String.Empty
            tn.Text = i.Name & " (Id=" & i.Id & ")  "
            ' The store id goes in Name so drop and click handlers can read it back as an Integer,
            ' for example a node with text "Main (Id=1)" has Name "1".
            tn.Name = i.Id
            tvStores.Nodes.Add(tn)
            tn = tvStores.Nodes(tvStores.Nodes.Count - 1)


        Next


    End Sub
    Sub SetCatTreeview()
        tvman.Nodes.Clear()
        ' Inactive manufacturers never appear here, so they cannot be dragged.
        Dim lstMan As List(Of DAL.Manufacturer) = svcLookup.GetManufacturerActiveOnly
        Dim tn As TreeNode


        For Each i As DAL.Manufacturer In lstMan
            tn = New TreeNode
            tn.NodeFont = New Font("Arial", 8, FontStyle.Regular)
            tn.Text = String.Empty
            tn.Text = i.Name & " (Id=" & i.Id & ")   "
            tn.Name = i.Id
            tvman.Nodes.Add(tn)
        Next


    End Sub

    ''' <summary>
    ''' The "add" action inserts a StoreMapping tagged "Manufacturer", and "remove" deletes that
    ''' store and entity pair. Any other action string does nothing.
    ''' </summary>
    Sub SetStoreMappings(ByVal tmpFunction As String, ByVal tmpcatID As Integer, ByVal tmpStoreId As Integer)
        If tmpFunction = "add" Then
            Dim m As New DAL.StoreMapping
            m.EntityId = tmpcatID
            m.StoreId = tmpStoreId
            m.EntityName = "Manufacturer"
            svcStore.InsertStoreMap(m)

        ElseIf tmpFunction = "remove" Then
            svcStore.DeleteStoreMapByStoreIdEntityId(tmpStoreId, tmpcatID, "Manufacturer")
        End If


    End Sub

    Sub TreeView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvman.ItemDrag, tvStores.ItemDrag
        ' Starts a move drag carrying the pressed node, but the drop handler acts on the selected
        ' nodes of the other tree, not on this node.
        DoDragDrop(e.Item, DragDropEffects.Move)


    End Sub

    Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvman.DragEnter, tvStores.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub
    Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvman.DragDrop, tvStores.DragDrop

        ' Any drop that does not carry a TreeNode is ignored.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then

            'Get the TreeView raising the event (incase multiple on form)
            Dim selectedTreeview As TreeView = CType(sender, TreeView)

            'Find the node under the drop point
            Dim pt As Point = selectedTreeview.PointToClient(New Point(e.X, e.Y))
            Dim targetNode As TreeNode = CType(sender, TreeView).GetNodeAt(pt)

            ' Retrieve the node that was dragged.
            Dim draggedNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            ' A drop onto empty space in either tree has no target, so nothing is changed.
            If targetNode Is Nothing Then
                MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ImportXLS", "lblmsgImportExcel", ""))
                Exit Sub
            End If
            ' lblSourceTree holds the name of the tree last pressed, so a drop back onto that same
            ' tree is refused.
            If LCase(targetNode.TreeView.Name) = LCase(lblSourceTree.Text) Then
                MsgBox("You cannot drag and drop elements from the tree onto itself")
                Exit Sub
            End If
            'lblSourceTree.Text is the last tree selected with a click (always set by MouseDown Event)
            If LCase(targetNode.TreeView.Name) = "tvstores" Then

                For Each i As TreeNode In tvman.SelectedNodes
                    Dim tmpManId As Integer = i.Name
                    Dim tmpStoreId As Integer
                    Try
                        ' A root store node has no Parent, so this throws and the store id is
                        ' taken from the node itself. A drop onto a manufacturer shown under a
                        ' store resolves to that store.
                        tmpStoreId = targetNode.Parent.Name
                    Catch ex As Exception
                        tmpStoreId = targetNode.Name
                    End Try
                    Try
                        SetStoreMappings("add", tmpManId, tmpStoreId)
                        ' Marks the manufacturer as limited to stores once its mapping row is
                        ' written.
                        svcStore.UpdateLimitedToStoresFlagByEntityName("Manufacturer", tmpManId, True)

                        Try
                            i.ForeColor = Color.Black
                            i.BackColor = Color.White
                        Catch ex As Exception

                        End Try


                        'add node
                        Try
                            ' The copy goes under the store node, whether the drop hit the store
                            ' itself or one of its children. If the insert above fails, no copy is
                            ' added.
                            targetNode.Parent.Nodes.Add(i.Clone)
                        Catch ex As Exception
                            targetNode.Nodes.Add(i.Clone)
                        End Try
                        targetNode.Expand()
                    Catch ex As Exception

                    End Try
                Next

            ElseIf LCase(targetNode.TreeView.Name) = "tvman" Then

                'remove node

                For Each i As TreeNode In tvStores.SelectedNodes

                    Dim tmpManId As Integer = i.Name
                    Dim tmpStoreId As Integer
                    ' Assumes each selected store-tree node is a manufacturer child, whose
                    ' parent's Name is the store id.
                    Try
                        tmpStoreId = i.Parent.Name
                        SetStoreMappings("remove", tmpManId, tmpStoreId)
                        ' Clears the manufacturer's limited-to-stores flag after each removal.
                        svcStore.UpdateLimitedToStoresFlagByEntityName("Manufacturer", tmpManId, False)
                    Catch ex As Exception

                    End Try
                Next


                ' Copies the selection into a new list before removing nodes, so the removal loop
                ' does not walk a collection it is changing.
                Dim nodelist As New List(Of TreeNode)
                For Each i As TreeNode In tvStores.SelectedNodes
                    nodelist.Add(i)
                Next

                For Each node In nodelist
                    node.Remove()
                Next
            End If
        End If


    End Sub

    Private Sub tvstore_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvStores.NodeMouseClick


        Dim iPID As Integer
        Dim iNode As Integer
        ' For a store node this is the store id, and for a manufacturer child it is the
        ' manufacturer id.
        iPID = e.Node.Name
        iNode = 0

        Dim tmpTargetParent As String = ""
        Try
            tmpTargetParent = e.Node.Parent.Name
        Catch ex As Exception
        End Try
        ' iNode is set only for a root store node and stays 0 for children, so lblNode holds the
        ' store id or 0.
        If tmpTargetParent = "" Then iNode = e.Node.Name
        lblNode.Text = iNode
        lblPID.Text = iPID
        'load the manufacturers currently assigned to this store under its node
        If chkLoadExistingAssignments.Checked And tmpTargetParent = "" Then
            Dim tmpNode As TreeNode
            tmpNode = tvStores.SelectedNode
            ' Runs only when a root store is clicked with the checkbox on. lblNode.Text is
            ' converted back to the store id.
            GetCategoriesForSelectedStore(tmpNode, lblNode.Text)

        End If


    End Sub
     
    Sub GetCategoriesForSelectedStore(ByVal storeNode As TreeNode, ByVal StoreID As Integer)
        ' Clearing first means clicking the same store again does not duplicate its children.
        storeNode.Nodes.Clear()
        Dim lstMan As List(Of DAL.Manufacturer) = svcStore.GetManufacturersForStore(StoreID)
        Dim tn As TreeNode


        For Each i As DAL.Manufacturer In lstMan
            tn = New TreeNode
            tn.NodeFont = New Font("Arial", 8, FontStyle.Regular)
            tn.Text = String.Empty
            tn.Text = i.Name & " (Id=" & i.Id & ")   "
            tn.Name = i.Id
            storeNode.Nodes.Add(tn)
        Next
    End Sub

    Private Sub tvstores_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvStores.MouseDown
        lblSourceTree.Text = "tvStores"
        Dim iTargetNode As TreeNode
        Dim tmpTargetParent As String
        Dim pt As Point = New Point(e.X, e.Y)

        ' GetNodeAt returns Nothing over empty space, so the selection is cleared in that case.
        iTargetNode = CType(tvStores.GetNodeAt(pt), TreeNode)
        tvStores.SelectedNode = iTargetNode

        'check node is a target node
        tmpTargetParent = ""
        Try
            ' When no node is under the cursor, this throws and tmpTargetParent stays empty.
            tmpTargetParent = iTargetNode.Parent.Name
        Catch ex As Exception
        End Try

        If tmpTargetParent = "" Then
            tvStores.SelectedNode = iTargetNode
        End If


    End Sub

    Private Sub tvcat1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvman.MouseDown
        'remember that the manufacturer tree is the drag source
        lblSourceTree.Text = "tvman"

    End Sub

    Private Sub chkLoadExistingAssignments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoadExistingAssignments.CheckedChanged
        If chkLoadExistingAssignments.Checked Then
            ' Only Yes reloads the store tree. No or Cancel leave the box checked without
            ' reloading.
            Dim result As DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "StoreManMap1", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "CatMap3", ""), MessageBoxButtons.YesNoCancel)
            If result = Windows.Forms.DialogResult.Yes Then
                SetTreeview()
            End If
        Else
            ' Unchecking reloads the store tree, which removes any manufacturer nodes shown under
            ' the stores.
            SetTreeview()
        End If
    End Sub


#End Region


    
End Class
