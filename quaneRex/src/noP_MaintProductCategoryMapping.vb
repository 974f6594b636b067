' Maintains which products belong to which categories by drag and drop between two trees. tvcat1
' holds the category hierarchy, optionally with each category's mapped products as child nodes.
' tvProducts holds the result of a product search whose mode is picked in cmbSearchBy. Dropping
' selected products onto a category inserts mappings and adds cloned nodes there, while dropping
' selected product nodes from tvcat1 onto tvProducts deletes those mappings and removes the nodes.
' Node Name holds the database Id throughout, and clicking a mapped product loads its display
' order, which is saved when numDispOrder loses focus.
Imports System.Data.SqlServerCe
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports QuaneRex.BAL

Public Class noP_MaintProductCategoryMapping
    Dim clsconn As New clsConnStrings
    Dim common As New clsCommon
    Dim BAL_Categories As New QuaneRex.BAL.Categories
    Dim BAL_Category_Mappings As New QuaneRex.BAL.Category_Mappings
    Dim svcProduct As New QuaneRex.DAL.svcProduct
    Dim svcLookup As New QuaneRex.DAL.svcLookup
    Dim vwProductCategoryMap As New QuaneRex.DAL.vwProductCategoryMap
    ''' <summary>
    ''' svcCategory is the same type as BAL_Categories but is used only to fill the category pick
    ''' list for searching.
    ''' </summary>
    Dim svcCategory As New QuaneRex.BAL.Categories

    Private Sub noP_MaintManufacturerCategoryMapping_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' Pairs with the Add in frmMaint_Load so the shared collection holds this form only while
        ' it is open.
        FormsCollection.Forms.Remove(Me)
    End Sub

    Private Sub frmMaint_Load(sender As Object, e As EventArgs) Handles Me.Load
        frmLoading.StartPosition = FormStartPosition.CenterScreen
        frmLoading.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        ' The loading window is shown first because the tree build below queries the data layer
        ' for each category and blocks the UI until it finishes.
        frmLoading.Show()
        frmLoading.lblStatus.Text = "Loading Products and Categories"
        ClsLanguages.SetLabels(Me)
        ' Refresh makes the new status text paint now; otherwise the label would not repaint until
        ' the blocking work is done.
        frmLoading.lblStatus.Refresh()
        ' Filling cmbSearchBy also selects its first mode, which raises
        ' cmbSearchBy_SelectedIndexChanged and sets up the text box input.
        PopulateSearchCriteria()
        FormsCollection.Forms.Add(Me)
        ' Whether product nodes are loaded depends on the state of chkLoadExistingAssignments at
        ' this moment.
        SetTreeview()
        frmLoading.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds tvcat1 from scratch. Each category from GetDataOrderByName becomes a top-level
    ''' node, and GetTreeChildren then descends from it. Tag holds the Category object, which
    ''' IsProductNode relies on to tell category nodes from product nodes, and Name holds the Id as
    ''' text for later conversion to Integer.
    ''' </summary>
    Sub SetTreeview()
        tvcat1.Nodes.Clear()
        Dim cats As List(Of QuaneRex.DAL.Category) = BAL_Categories.GetDataOrderByName()
        Dim mynode As TreeNode
        For Each cat As QuaneRex.DAL.Category In cats
            Dim ptn As New TreeNode
            ptn.NodeFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            ptn.Tag = cat
            ptn.Text = String.Empty
            ptn.Text = cat.Name
            ptn.Name = cat.Id
            tvcat1.Nodes.Add(ptn)
            mynode = tvcat1.Nodes.Item(tvcat1.Nodes.Count - 1)

            ' Product nodes are attached before subcategories, so under each category its products
            ' are listed first.
            If chkLoadExistingAssignments.Checked = True Then
                GetProductsForEachNode(mynode, cat.Id)
            End If

            GetTreeChildren(mynode, cat.Id)
        Next
    End Sub

    ''' <summary>
    ''' Depth-first recursion: each child category is added under curnode, given its products if
    ''' requested, and then descended into. Recursion ends at a category whose child query returns
    ''' an empty list.
    ''' </summary>
    Sub GetTreeChildren(ByVal curnode As TreeNode, ByVal carCatID As Integer)
        Dim dt As List(Of QuaneRex.DAL.Category) = BAL_Categories.GetDataOrderByParentID(carCatID)
        Dim mynode As TreeNode

        For Each cat As QuaneRex.DAL.Category In dt
            Dim ptn As New TreeNode
            ptn.NodeFont = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
            ptn.Tag = cat
            ptn.Text = String.Empty
            ptn.Text = cat.Name
            ptn.Name = cat.Id
            curnode.Nodes.Add(ptn)
            mynode = curnode.Nodes.Item(curnode.Nodes.Count - 1)

            If chkLoadExistingAssignments.Checked = True Then
                GetProductsForEachNode(mynode, cat.Id)
            End If

            GetTreeChildren(mynode, cat.Id)
        Next
    End Sub

    ''' <summary>
    ''' Adds one child node per product mapped to the category. These nodes get no Tag, which is
    ''' what marks them as products. Name holds ProductID, so the drop and click handlers read the
    ''' product Id from Name and the category Id from the parent's Name.
    ''' </summary>
    Sub GetProductsForEachNode(ByVal curnode As TreeNode, ByVal carCatID As Integer)
        Dim cmMaps As List(Of QuaneRex.DAL.vwProductCategoryMap) = vwProductCategoryMap.GetAllvwCategoryMapsByCatID(carCatID)
        Dim mynode As TreeNode
        Dim sqlstr As Text.StringBuilder


        For Each ptm As QuaneRex.DAL.vwProductCategoryMap In cmMaps
            sqlstr = New Text.StringBuilder
            sqlstr.Append(" SKU=" & ptm.Sku)

            Dim ptn2 As New TreeNode
            ptn2.Text = ptm.Name
            ptn2.Name = ptm.ProductID
            curnode.Nodes.Add(ptn2)
            mynode = curnode.Nodes.Item(curnode.Nodes.Count - 1)
        Next


    End Sub


    ''' <summary>
    ''' Category nodes carry their Category in Tag. Product nodes under a category have none.
    ''' </summary>
    Private Function IsProductNode(ByVal node As TreeNode) As Boolean
        ' A top-level node is never treated as a product, even if its Tag is empty.
        Return node.Parent IsNot Nothing AndAlso node.Tag Is Nothing
    End Function

    ''' <summary>
    ''' Turns the current search mode and input into a criteria string and lists matching products
    ''' as top-level nodes of tvProducts. Modes are recognized by comparing the selected text with
    ''' the same localized strings PopulateSearchCriteria added, so both must use the same language
    ''' code.
    ''' </summary>
    Sub GetProductTree()
        tvProducts.Nodes.Clear()

        Dim lstProducts As New List(Of QuaneRex.DAL.Product)
        Dim _cls As New clsProduct
        Dim criteria As String = ""
        Try

            If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
                criteria = txtSearchBy.Text
            ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
                ' With nothing picked in cmbSearchCriteria, sel is Nothing and reading Display
                ' throws; the message is shown, criteria stays empty, and the check below
                ' highlights both inputs.
                Dim sel As ComboBoxItem = cmbSearchCriteria.SelectedItem
                Dim _Display As String = sel.Display
                Dim _Value As Long = sel.Value
                ' The Long Id is stored as text; for example, a category Id of 42 becomes "42".
                criteria = _Value

            End If

        Catch ex As Exception
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "CatMap1", "") & ex.Message)
        End Try


        ' Whitespace-only input counts as empty, so both inputs turn yellow and no search runs.
        ' cmbSearchBy_SelectedIndexChanged sets them back to white.
        If criteria.Trim = "" Then
            cmbSearchCriteria.BackColor = Color.Yellow
            txtSearchBy.BackColor = Color.Yellow
            Exit Sub
        Else
            ' The selected mode text itself is passed along with the criteria.
            lstProducts = _cls.GetProductSelectedEF(cmbSearchBy.SelectedItem, criteria, False)

            If lstProducts Is Nothing Then
                Exit Sub
            End If

            If lstProducts Is Nothing Then
                Exit Sub
            End If

            For Each prod In lstProducts

                Dim ptn As New TreeNode
                ptn.Text = prod.Name
                ' Name carries the product Id, which the drop handler converts back to Integer.
                ptn.Name = prod.Id
                tvProducts.Nodes.Add(ptn)

                Dim mynode As TreeNode = tvProducts.Nodes.Item(tvProducts.Nodes.Count - 1)

            Next


        End If

    End Sub

    ''' <summary>
    ''' Colors the node dim gray when the product has at least one category mapping and black when
    ''' it has none, then returns the same node.
    ''' </summary>
    Function DetermineIfProductMapped(ByRef mynode As TreeNode, ByVal ProductID As Integer) As TreeNode
        Dim cmMaps As List(Of QuaneRex.DAL.vwProductCategoryMap) = vwProductCategoryMap.GetAllvwCategoryMapsByProductID(ProductID)

        If cmMaps.Count > 0 Then
            mynode.ForeColor = Color.DimGray
        Else
            mynode.ForeColor = Color.Black
        End If

        Return mynode
    End Function

    Sub TreeView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvcat1.ItemDrag, tvProducts.ItemDrag
        'when any node is dragged, this event will fire, but only a single node will ever be dragged
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvcat1.DragEnter, tvProducts.DragEnter
        'as the node is dragged over the tree, this sub will fire, and can be used to determine if we want the 
        'node dropped at this point, etc... for simplicity, we will allow it by default. 

        e.Effect = DragDropEffects.Move 'default to a move.  Could also be .Copy
    End Sub

    Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvcat1.DragDrop, tvProducts.DragDrop
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then ' make sure to only accept TreeNodes
            Dim tvTarget As TreeView = CType(sender, TreeView)
            Dim pTargetPoint As Point = New Point(e.X, e.Y)
            ' e.X and e.Y are screen coordinates, but GetNodeAt needs the target tree's client
            ' coordinates; without this conversion the wrong node, or none, would be found.
            pTargetPoint = tvTarget.PointToClient(pTargetPoint)
            Dim ndDest As TreeNode = CType(CType(sender, TreeView).GetNodeAt(pTargetPoint), TreeNode)
            Dim ndSource As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

            ' A drop on empty space in either tree does nothing.
            If ndDest IsNot Nothing Then
                ' Dropping on the category tree maps products. The products come from the
                ' selection in tvProducts, not from the dragged node, so every selected product is
                ' mapped in one drop.
                If ndDest.TreeView.Name = "tvcat1" Then
                    ' Dropping onto a product node maps into that product's category instead.
                    If IsProductNode(ndDest) Then ndDest = ndDest.Parent
                    Dim cnt As Integer = 0
                    For Each node As TreeNode In tvProducts.SelectedNodes
                        Dim _ProductID As Integer = node.Name
                        Dim _CategoryID As Integer = ndDest.Name
                        ' Each insert has its own Try, so a failed insert skips that product's
                        ' clone and the loop continues with the next one.
                        Try
                            BAL_Category_Mappings.InsertProductCategoryMap(_ProductID, _CategoryID, False, "1")
                            Try
                                node.ForeColor = Color.Black
                                node.BackColor = Color.White
                            Catch ex As Exception

                            End Try

                            ' A clone is added because the original stays in tvProducts. The clone
                            ' keeps the text and Name, so it reads as a product node with the same
                            ' Id.
                            ndDest.Nodes.Add(node.Clone)
                            ndDest.Expand()

                            Dim mnode As TreeNode = tvProducts.SelectedNodes(cnt)
                            mnode.ForeColor = node.ForeColor
                        Catch ex As Exception
                        End Try

                    Next


                ElseIf ndDest.TreeView.Name = "tvProducts" Then
                    ' Dropping on the product tree removes mappings for the selected product nodes
                    ' in tvcat1. parentCategory records the last category a delete was attempted
                    ' for and serves only as a flag below.
                    Dim parentCategory As Integer = 0
                    For Each node As TreeNode In tvcat1.SelectedNodes
                        Dim _ProductID As Integer = node.Name
                        Try
                        Catch ex As Exception
                            Exit Sub
                        End Try

                        ' A node's Name is read as a product Id and its parent's Name as the
                        ' category Id. Category nodes, top-level or not, are skipped.
                        If IsProductNode(node) Then
                            parentCategory = node.Parent.Name
                            Try
                                BAL_Category_Mappings.DeleteByProductIDCategoryID(_ProductID, parentCategory)
                                Try

                                Catch ex As Exception
                                End Try

                            Catch ex As Exception
                            End Try
                        End If

                    Next

                    ' parentCategory is still 0 only when no selected node was a mapped product. In that
                    ' case nothing is removed from the tree.
                    If Not parentCategory = 0 Then
                        ' Product nodes are first copied into mylist and removed in a separate
                        ' loop, so no node is removed while SelectedNodes is being enumerated.
                        Dim mylist As New List(Of TreeNode)
                        For Each node2 As TreeNode In tvcat1.SelectedNodes
                            If IsProductNode(node2) Then mylist.Add(node2)
                        Next

                        For Each noder2 As TreeNode In mylist
                            noder2.Remove()
                        Next
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The five modes are localized strings, and the same lookups are repeated wherever a mode is
    ''' tested. Setting SelectedIndex to 0 raises SelectedIndexChanged, so the first mode's input
    ''' setup runs right away.
    ''' </summary>
    Sub PopulateSearchCriteria()
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", ""))
        cmbSearchBy.SelectedIndex = 0
    End Sub

    Private Sub cmbSearchBy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSearchBy.SelectedIndexChanged
        ' Any previous input and any yellow highlight from an empty search are cleared whenever
        ' the mode changes.
        txtSearchBy.Text = ""
        cmbSearchCriteria.BackColor = Color.White
        txtSearchBy.BackColor = Color.White

        ' Category [Select from list?]
        ' Manufacturer [Select from the list]
        If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Then
            ' The first three modes take free text from txtSearchBy.
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Then
            ' Category mode rebuilds the pick list from active categories each time it is chosen.
            ' Each item stores the category Id as Value, which GetProductTree reads back as the
            ' criteria.
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            Dim cats As List(Of QuaneRex.DAL.Category) = svcCategory.GetDataOrderByActiveOnly()
            Dim strDisplay
            For Each cat As QuaneRex.DAL.Category In cats
                ' A subcategory shows its parent name: a category named Bolts with parent Hardware
                ' is listed as "Bolts (Hardware)". A category with an empty parent name shows its
                ' name alone.
                If cat.ParentCategoryName = "" Then
                    strDisplay = cat.Name
                Else
                    strDisplay = cat.Name & " (" & cat.ParentCategoryName & ")"
                End If
                cmbSearchCriteria.Items.Add(New ComboBoxItem(strDisplay, cat.Id))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"

        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            ' Manufacturer mode fills the same list with active manufacturers, and Value holds the
            ' manufacturer Id.
            Dim manufacturers As List(Of QuaneRex.DAL.Manufacturer) = svcLookup.GetManufacturerActiveOnly()
            For Each man As QuaneRex.DAL.Manufacturer In manufacturers
                cmbSearchCriteria.Items.Add(New ComboBoxItem(man.Name, man.Id))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"

        End If
    End Sub

    Private Sub btnLoadProducts_Click(sender As Object, e As EventArgs) Handles btnLoadProducts.Click
        GetProductTree()
    End Sub


    ''' <summary>
    ''' Records the clicked node's Id in lblPID and its parent's Id in lblNode; numDispOrder_Leave
    ''' uses these two labels as the key of the mapping to edit. A top-level category has no parent,
    ''' so reading Parent.Name throws, the exception is swallowed, and the labels keep their
    ''' previous values.
    ''' </summary>
    Private Sub tvcat1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvcat1.NodeMouseClick
        Dim curprodID As Integer = e.Node.Name
        Try
            Dim parentnodeID As Integer = e.Node.Parent.Name
            lblNode.Text = parentnodeID
            lblPID.Text = curprodID

            ' Only leaf nodes load a display order. lblDBDisplayOrder keeps the stored value so
            ' the Leave handler can tell whether the user changed it.
            If e.Node.Nodes.Count = 0 Then
                Dim cmMaps As List(Of QuaneRex.DAL.Product_Category_Mapping) = BAL_Category_Mappings.GetDataByProductIDCatID(curprodID, parentnodeID)
                For Each catm As QuaneRex.DAL.Product_Category_Mapping In cmMaps
                    numDispOrder.Value = catm.DisplayOrder.ToString()
                    lblDBDisplayOrder.Text = catm.DisplayOrder.ToString()
                Next
                If cmMaps.Count > 0 Then
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Saves the display order only after a node click has filled both key labels with numbers.
    ''' Example: the stored order is 3, the user sets 5 and tabs away; 5 differs from 3, so the
    ''' mapping is fetched, set to 5 and saved.
    ''' </summary>
    Private Sub numDispOrder_Leave(sender As Object, e As EventArgs) Handles numDispOrder.Leave
        If IsNumeric(lblNode.Text) = True And IsNumeric(lblPID.Text) = True Then
            If Convert.ToDouble(numDispOrder.Value) <> lblDBDisplayOrder.Text Then
                'ok make a change 
                Dim nr As QuaneRex.DAL.Product_Category_Mapping = BAL_Category_Mappings.GetDataByProductIDandCategoryIDForUpdate(lblPID.Text, lblNode.Text)
                nr.DisplayOrder = Convert.ToInt32(numDispOrder.Value)
                BAL_Category_Mappings.UpdateProductCategortyMap(nr)
                ' Clearing the key labels makes later Leave events do nothing until another node
                ' is clicked, so the same edit is not saved twice.
                lblNode.Text = ""
                lblPID.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Checking the box asks for confirmation before product nodes are loaded for every category.
    ''' Only Yes rebuilds the tree; No or Cancel leave the box checked and the tree unchanged.
    ''' Unchecking always rebuilds the tree without product nodes.
    ''' </summary>
    Private Sub chkLoadExistingAssignments_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoadExistingAssignments.CheckedChanged
        If chkLoadExistingAssignments.Checked = True Then
            Dim result As Windows.Forms.DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "CatMap2", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "CatMap3", ""), MessageBoxButtons.YesNoCancel)
            If result = Windows.Forms.DialogResult.Yes Then
                SetTreeview()
            End If
        Else
            SetTreeview()
        End If
    End Sub

    Private Sub tvProducts_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles tvProducts.NodeMouseClick

        ' A fresh TreeNode has no ForeColor set, so copying its color clears any color given
        ' earlier, such as dim gray, and the clicked node falls back to the tree's own text color.
        Dim fcolor As New TreeNode

        e.Node.ForeColor = fcolor.ForeColor

    End Sub


End Class
