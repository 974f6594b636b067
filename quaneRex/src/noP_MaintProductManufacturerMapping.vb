' Provides a screen for linking products to manufacturers by dragging nodes between two trees. On
' load, tvcat1 is filled with active manufacturers, each optionally carrying its already mapped
' products as child nodes, and cmbSearchBy is filled with five localized search modes. The user
' picks a mode, types text or chooses a category or manufacturer, and btnLoadProducts fills
' tvProducts with the matching products. Dropping selected products onto tvcat1 inserts mapping
' rows and copies the nodes under the manufacturer, while dropping selected child nodes of tvcat1
' onto tvProducts deletes those mappings and removes the nodes. The form adds itself to
' FormsCollection.Forms on load and removes itself on close.
Imports BusinessEntity.Utility
Imports BusinessEntity.Catalog
Imports QuaneRex.BAL
Imports QuaneRex.DAL

Public Class noP_MaintProductManufacturerMapping
    Dim clsconn As New clsConnStrings
    Dim common As New clsCommon
    ''' <summary>
    ''' Service objects are created once per form instance and shared by every handler below.
    ''' </summary>
    Dim svcProduct As QuaneRex.DAL.svcProduct = New DAL.svcProduct
    Dim svcLookup As QuaneRex.DAL.svcLookup = New DAL.svcLookup
    Dim vwProductManufacturerMap As QuaneRex.DAL.vwProductManufacturerMap = New DAL.vwProductManufacturerMap
    Dim svcCategory As New QuaneRex.BAL.Categories

    ''' <summary>
    ''' Undoes the FormsCollection.Forms.Add made in frmMaint_Load, so the shared registry does not
    ''' keep a closed form.
    ''' </summary>
    Private Sub noP_MaintManufacturerCategoryMapping_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormsCollection.Forms.Remove(Me)
    End Sub

    Private Sub frmMaint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmLoading.StartPosition = FormStartPosition.CenterScreen
        frmLoading.FormBorderStyle = FormBorderStyle.FixedToolWindow
        frmLoading.Show()
        frmLoading.lblStatus.Text = "Loading Manufacturers and Products"
        ClsLanguages.SetLabels(Me)
        ' The label is refreshed by hand because the UI thread stays busy with the loading work
        ' below until frmLoading is closed.
        frmLoading.lblStatus.Refresh()
        ' Setting SelectedIndex to 0 inside PopulateSearchCriteria raises
        ' cmbSearchBy_SelectedIndexChanged, so the first mode's text box is shown from the start.
        Me.PopulateSearchCriteria()
        FormsCollection.Forms.Add(Me)
        Me.SetTreeview()
        frmLoading.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the manufacturer tree from scratch; each top-level node's Name holds the
    ''' manufacturer Id as text, which the drop handler later reads back with CInt.
    ''' </summary>
    Sub SetTreeview()
        tvcat1.Nodes.Clear()
        ''Load top level
        Dim lst As List(Of DAL.Manufacturer) = svcLookup.GetManufacturerActiveOnly()
        Dim curnode As TreeNode
        For Each entry As DAL.Manufacturer In lst
            Dim newnode As New TreeNode
            newnode.NodeFont = New Font("Arial", 8, FontStyle.Regular)
            newnode.Text = String.Empty
            newnode.Text = entry.Name
            newnode.Name = entry.Id
            tvcat1.Nodes.Add(newnode)
            ' curnode is the node just added, and it becomes the parent for that manufacturer's
            ' product children.
            curnode = tvcat1.Nodes(tvcat1.Nodes.Count - 1)
            ''Add the existing products at this level
            If chkLoadExistingAssignments.Checked Then
                Me.GetProductsForEachNode(curnode, entry.Id)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds one child per mapping row; the child's Name holds the ProductID, and the drop handler
    ''' pairs it with the parent's Name as the ManufacturerID.
    ''' </summary>
    Sub GetProductsForEachNode(ByVal curnode As TreeNode, ByVal carCatID As Integer)
        Dim lst As List(Of DAL.vwProductManufacturerMap) = vwProductManufacturerMap.GetAllvwManufacturerMapsByManufacturerID(carCatID)
        For Each entry As DAL.vwProductManufacturerMap In lst
            Dim builtproductname As New System.Text.StringBuilder
            Dim newnode As New TreeNode
            newnode.Text = entry.Name
            newnode.Name = entry.ProductID
            curnode.Nodes.Add(newnode)
        Next

    End Sub

    Sub GetProductTree()
        tvProducts.Nodes.Clear()
        Dim lst As New List(Of DAL.Product)
        Dim clsP As New clsProduct
        Dim str As String = ""
        Try
            ' The mode is identified by comparing the selected display text with the localized
            ' strings, so it only works while both come from the same language code. Modes 1 to 3
            ' use the free text, and modes 4 and 5 use the chosen ComboBoxItem's Value.
            If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") _
                Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") _
                Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
                str = txtSearchBy.Text
            ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
                ' If no item is chosen, combo is Nothing and reading Display throws; the empty
                ' Catch then leaves str as "", which the check below turns into the yellow
                ' highlight.
                Dim combo As ComboBoxItem = DirectCast(cmbSearchCriteria.SelectedItem, ComboBoxItem)
                Dim tempint As Long
                Dim value As String = combo.Display
                ' Value holds an Id as text, for example "42", which goes through Long and back to
                ' the string "42".
                tempint = combo.Value
                str = CStr(tempint)
            End If
        Catch ex As Exception
        End Try
        ' An empty search marks both inputs yellow and leaves tvProducts empty, because it was
        ' cleared at the top.
        If str.Trim = "" Then
            cmbSearchCriteria.BackColor = Color.Yellow
            txtSearchBy.BackColor = Color.Yellow
            Exit Sub
        Else
            lst = clsP.GetProductSelectedEF(cmbSearchBy.SelectedItem, str, False)
        End If

        If lst Is Nothing Then Exit Sub

        ''Add each product
        If lst Is Nothing Then Exit Sub

        ' Each product becomes a top-level node whose Name holds the product Id, read back with
        ' CInt when it is dropped on tvcat1.
        For Each entry As DAL.Product In lst
            Dim newnode As New TreeNode
            newnode.Text = entry.Name
            newnode.Name = entry.Id
            tvProducts.Nodes.Add(newnode)
            Dim curnode As TreeNode = tvProducts.Nodes(tvProducts.Nodes.Count - 1)
        Next
    End Sub
    ''' <summary>
    ''' Colors the node DimGray when at least one manufacturer mapping row exists for the product,
    ''' and Black otherwise.
    ''' </summary>
    Public Function DetermineIfProductMapped(ByRef mynode As TreeNode, ByVal ProductID As Integer) As TreeNode
        Dim lstRetnode As TreeNode
        Dim lst As List(Of DAL.vwProductManufacturerMap) = vwProductManufacturerMap.GetAllvwManufacturerMapsByProductID(ProductID)
        If lst.Count > 0 Then
            mynode.ForeColor = Color.DimGray
        Else
            mynode.ForeColor = Color.Black
        End If
        Return lstRetnode
    End Function
    ''' <summary>
    ''' Both trees start a Move drag that carries the dragged node as data.
    ''' </summary>
    Public Sub TreeView_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvcat1.ItemDrag, tvProducts.ItemDrag
        Me.DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Public Sub TreeView_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvcat1.DragEnter, tvProducts.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Public Sub TreeView_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvcat1.DragDrop, tvProducts.DragDrop
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then
            Dim temp As [TreeView] = DirectCast(sender, TreeView)
            Dim myPoint As New Point(e.X, e.Y)
            ' e.X and e.Y are screen coordinates, so they are converted to the tree's client area
            ' before GetNodeAt.
            Dim realCoor As Point = temp.PointToClient(myPoint)
            Dim tn As TreeNode = DirectCast(DirectCast(sender, TreeView).GetNodeAt(realCoor), TreeNode)
            Dim newNode As TreeNode
            newNode = DirectCast(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            ' Dropping onto empty space in the tree shows a localized message and changes nothing.
            If tn Is Nothing Then
                MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ImportXLS", "lblmsgImportExcel", ""))
                Exit Sub
            Else
                ' The target tree is told apart by control Name, so renaming either control breaks
                ' this branch.
                If tn.TreeView.Name = "tvcat1" Then
                    Dim SelNode As TreeNode
                    ' Every selected node in tvProducts is mapped, not just the node that was
                    ' dragged.
                    For Each SelNode In tvProducts.SelectedNodes
                        Dim ProductID = CInt(SelNode.Name)
                        Dim ManufacturerID As Integer
                        ' On a product child node the parent's Name is the manufacturer Id. On a
                        ' top-level manufacturer node, Parent is Nothing and the access throws, so
                        ' tn's own Name is used; dropping on manufacturer node "7" gives
                        ' ManufacturerID 7.
                        Try
                            ManufacturerID = CInt(tn.Parent.Name)
                        Catch ex As Exception
                            ManufacturerID = CInt(tn.Name)
                        End Try
                        Try
                            ' A new mapping is stored as not featured with display order 0.
                            Dim dbData As New DAL.Product_Manufacturer_Mapping
                            dbData.ProductId = ProductID
                            dbData.ManufacturerId = ManufacturerID
                            dbData.IsFeaturedProduct = False
                            dbData.DisplayOrder = 0
                            ' If the insert throws, the outer Catch shows the message and skips
                            ' the tree update for this product only; the loop goes on with the
                            ' next one.
                            svcProduct.InsertProductManufacturer(dbData)
                            Try
                                SelNode.ForeColor = Color.Black
                                SelNode.BackColor = Color.White
                            Catch ex As Exception

                            End Try
                            ' The same fallback places the clone beside a product child or
                            ' directly under a manufacturer node. A clone is used so the source
                            ' node stays in tvProducts.
                            Try
                                tn.Parent.Nodes.Add(SelNode.Clone)
                            Catch ex As Exception
                                tn.Nodes.Add(SelNode.Clone)
                            End Try

                            tn.Expand()

                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try

                    Next
                ElseIf tn.TreeView.Name = "tvProducts" Then
                    'First, delete all products mapped to this manufacture
                    Dim ProductID As Integer
                    Dim ManufacturerID As Integer
                    Dim failedNodes As New List(Of TreeNode)
                    ' Only child nodes, meaning products under a manufacturer, are unmapped;
                    ' selected manufacturer nodes are skipped.
                    For Each SelNode As TreeNode In tvcat1.SelectedNodes
                        If SelNode.Parent Is Nothing Then Continue For
                        ProductID = CInt(SelNode.Name)
                        ManufacturerID = CInt(SelNode.Parent.Name)
                        Try
                            ' A product whose delete throws is remembered in failedNodes, so its
                            ' node stays in the tree.
                            svcProduct.DeleteAllProductManufacturerByProductIDandManufacturerID(ProductID, ManufacturerID)
                        Catch ex As Exception
                            failedNodes.Add(SelNode)
                            MsgBox(ex.Message)
                        End Try
                    Next
                    'Second, remove nodes from target based on selected nodes
                    Dim nodelist As New List(Of TreeNode)
                    ' Nodes are gathered first and removed in a separate pass, so the tree is not
                    ' changed while SelectedNodes is being enumerated.
                    For Each node As TreeNode In tvcat1.SelectedNodes
                        If node.Parent IsNot Nothing AndAlso Not failedNodes.Contains(node) Then nodelist.Add(node)
                    Next

                    For Each node As TreeNode In nodelist
                        node.Remove()
                    Next

                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The item order follows keys cmbsearchby1 to cmbsearchby5, the same texts GetProductTree and
    ''' the SelectedIndexChanged handler compare against.
    ''' </summary>
    Sub PopulateSearchCriteria()
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", ""))
        cmbSearchBy.SelectedIndex = 0

    End Sub

    Private Sub cmbSearchBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.SelectedIndexChanged
        ' Each mode change clears the old input and the yellow highlight.
        txtSearchBy.Text = ""
        cmbSearchCriteria.BackColor = Color.White
        txtSearchBy.BackColor = Color.White
        If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Then
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False


            ' Categories are shown as "Name (ParentCategoryName)" when a parent exists, for
            ' example "Brakes (Parts)", and as the bare name otherwise.
            Dim lst As List(Of DAL.Category) = svcCategory.GetDataOrderByActiveOnly
            Dim namething As Object
            For Each entry As DAL.Category In lst
                If entry.ParentCategoryName = "" Then
                    namething = entry.Name
                Else
                    namething = entry.Name & " (" & entry.ParentCategoryName & ")"
                End If
                ' The category Id is stored as text in Value, and GetProductTree reads it back as
                ' the search string.
                cmbSearchCriteria.Items.Add(New ComboBoxItem(CStr(namething), CStr(entry.Id)))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"

        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False

            ' Manufacturer mode lists the same active manufacturers as tvcat1, with each Id stored
            ' in Value.
            Dim lst As List(Of DAL.Manufacturer) = svcLookup.GetManufacturerActiveOnly
            For Each entry As DAL.Manufacturer In lst
                cmbSearchCriteria.Items.Add(New ComboBoxItem(entry.Name, CStr(entry.Id)))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        End If
    End Sub

    Private Sub btnLoadProducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadProducts.Click
        Me.GetProductTree()
    End Sub

    ''' <summary>
    ''' Shows the parent Id in lblNode and the node's own Id in lblPID. For a top-level manufacturer
    ''' node Parent is Nothing, the exception is swallowed and the labels keep their old values.
    ''' </summary>
    Private Sub tvcat1_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvcat1.NodeMouseClick
        Dim Carcatid As Integer = e.Node.Name
        Try
            Dim catid As Integer
            catid = e.Node.Parent.Name
            lblNode.Text = CStr(catid)
            lblPID.Text = CStr(Carcatid)


        Catch ex As Exception

        End Try

    End Sub

    Private Sub numDispOrder_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numDispOrder.Leave
    End Sub

    Private Sub chkLoadExistingAssignments_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoadExistingAssignments.CheckedChanged
        If chkLoadExistingAssignments.Checked Then
            ' Only Yes rebuilds the tree with mappings; No or Cancel leaves the box checked while
            ' the tree stays without children until the next rebuild.
            Dim presult As DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "CatMap2", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "CatMap3", ""), MessageBoxButtons.YesNoCancel)
            If presult = Windows.Forms.DialogResult.Yes Then
                Me.SetTreeview()
            End If
        Else
            ' Unchecking rebuilds the tree with manufacturers only, without asking first.
            Me.SetTreeview()
        End If

    End Sub
End Class
