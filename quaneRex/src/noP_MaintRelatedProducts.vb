' A Windows Forms screen for maintaining links between pairs of products. Two search panels each
' pick one of five localized criteria and a value. SetTreeview fills tvMap with matching products
' as roots and their linked products as children. GetProductTree fills tvProducts with a flat
' list, greyed where a product already appears as a second product in a link. Dragging a node onto
' tvMap inserts a RelatedProduct row and copies the node. Dragging a linked child back onto
' tvProducts deletes that row and moves the node into the flat list.
Imports QuaneRex.BAL
Imports QuaneRex.DAL
Public Class noP_MaintRelatedProducts
    Dim clsconn As New clsConnStrings
    Dim common As New clsCommon
    ''' <summary>
    ''' One instance serves all of the form's link queries, inserts and deletes, so both trees and
    ''' the drop handler see the same data source.
    ''' </summary>
    Private svcProduct As New QuaneRex.DAL.svcProduct
    Private svcLookup As New QuaneRex.DAL.svcLookup
    Private svcCategory As New Categories

    Private Sub noP_MaintRelatedProducts_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Pairs with the Add in the Load handler, so the shared form registry only holds open
        ' forms.
        FormsCollection.Forms.Remove(Me)
    End Sub

    Private Sub frmMaint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormsCollection.Forms.Add(Me)
        ' Filling the combos sets SelectedIndex, which fires the SelectedIndexChanged handlers
        ' during load, so both panels start in the layout for the first option.
        PopulateSearchCriteria()
        ClsLanguages.SetLabels(Me)
    End Sub

    Sub PopulateSearchCriteria()
        ' The handlers compare SelectedItem against these same localized texts rather than against
        ' indexes, so the five keys must stay matched to the checks below.
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", ""))
        ' Selecting index 0 raises cmbSearchBy_SelectedIndexChanged immediately, which shows the
        ' text box and hides the criteria combo.
        cmbSearchBy.SelectedIndex = 0

        cmbSearchbyProd.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchbyProd.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchbyProd.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchbyProd.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", ""))
        cmbSearchbyProd.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", ""))
        cmbSearchbyProd.SelectedIndex = 0

    End Sub

    Private Sub cmbSearchBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.SelectedIndexChanged

        ' Clears the yellow highlight left by a previous empty search and discards old input
        ' whenever the criterion changes.
        txtSearchBy.Text = ""
        cmbSearchCriteria.BackColor = Color.White
        txtSearchBy.BackColor = Color.White

        ' Options 1 to 3 take free text; option 4 lists active categories and option 5 lists
        ' active manufacturers in cmbSearchCriteria instead.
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
            ' Clearing first keeps repeated selections from appending a second copy of the list.
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            Dim cats As List(Of QuaneRex.DAL.Category) = svcCategory.GetDataOrderByActiveOnly
            For Each cat In cats
                Dim display
                ' A top-level category shows only its name, while a child shows its parent too:
                ' Name "Shoes" with parent "Clothing" displays "Shoes (Clothing)".
                If (cat.ParentCategoryName = "") Then
                    display = cat.Name
                Else
                    display = cat.Name & " (" & cat.ParentCategoryName & ")"
                End If
                ' Each ComboBoxItem keeps the display text together with the id; SetTreeview later
                ' reads the id back through its Value.
                cmbSearchCriteria.Items.Add(New ComboBoxItem(display, cat.Id))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            Dim mans As List(Of QuaneRex.DAL.Manufacturer) = svcLookup.GetManufacturerActiveOnly()
            For Each man In mans
                cmbSearchCriteria.Items.Add(New ComboBoxItem(man.Name, man.Id))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        End If
    End Sub

    ''' <summary>
    ''' Mirrors cmbSearchBy_SelectedIndexChanged for the product panel, driving
    ''' cmbSearchCriteriaProd and txtSearchByProd instead.
    ''' </summary>
    Private Sub cmbSearchByProd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchbyProd.SelectedIndexChanged

        txtSearchByProd.Text = ""
        cmbSearchCriteriaProd.BackColor = Color.White
        txtSearchByProd.BackColor = Color.White

        If cmbSearchbyProd.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Then
            cmbSearchCriteriaProd.Visible = False
            txtSearchByProd.Visible = True
        ElseIf cmbSearchbyProd.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Then
            cmbSearchCriteriaProd.Visible = False
            txtSearchByProd.Visible = True
        ElseIf cmbSearchbyProd.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
            cmbSearchCriteriaProd.Visible = False
            txtSearchByProd.Visible = True
        ElseIf cmbSearchbyProd.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Then
            cmbSearchCriteriaProd.Items.Clear()
            cmbSearchCriteriaProd.Text = ""
            cmbSearchCriteriaProd.Visible = True
            txtSearchByProd.Visible = False
            Dim cats As List(Of QuaneRex.DAL.Category) = svcCategory.GetDataOrderByActiveOnly
            For Each cat In cats
                Dim display
                If (cat.ParentCategoryName = "") Then
                    display = cat.Name
                Else
                    display = cat.Name & " (" & cat.ParentCategoryName & ")"
                End If
                cmbSearchCriteriaProd.Items.Add(New ComboBoxItem(display, cat.Id))
            Next
            cmbSearchCriteriaProd.ValueMember = "Value"
            cmbSearchCriteriaProd.DisplayMember = "Display"
        ElseIf cmbSearchbyProd.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
            cmbSearchCriteriaProd.Items.Clear()
            cmbSearchCriteriaProd.Text = ""
            cmbSearchCriteriaProd.Visible = True
            txtSearchByProd.Visible = False
            Dim mans As List(Of QuaneRex.DAL.Manufacturer) = svcLookup.GetManufacturerActiveOnly
            For Each man In mans
                cmbSearchCriteriaProd.Items.Add(New ComboBoxItem(man.Name, man.Id))
            Next
            cmbSearchCriteriaProd.ValueMember = "Value"
            cmbSearchCriteriaProd.DisplayMember = "Display"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds tvMap from the first search panel, with each matching product as a root whose
    ''' children are the products linked to it.
    ''' </summary>
    Sub SetTreeview()

        tvMap.Nodes.Clear()

        Dim products As New List(Of Product)
        Dim clsProduct As New clsProduct
        Dim filterSelection As String = ""

        Try
            ' For the text options the filter is the raw text box content, which the product
            ' lookup receives together with the option text.
            If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") _
            Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") _
            Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
                filterSelection = txtSearchBy.Text
            ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") _
            Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
                Dim CBI As ComboBoxItem
                ' If nothing is selected in the criteria combo, CBI is Nothing and reading Display
                ' throws; the empty Catch swallows it and filterSelection stays empty.
                CBI = CType(cmbSearchCriteria.SelectedItem, ComboBoxItem)
                Dim myDisplay As String = CBI.Display
                Dim myValue As Long = CBI.Value
                ' The Long id is turned into a string for the lookup, so an id of 42 is passed as
                ' "42".
                filterSelection = myValue
            End If
        Catch ex As Exception

        End Try

        ' An empty or whitespace-only filter marks both inputs yellow and stops, leaving tvMap
        ' cleared.
        If filterSelection.Trim = "" Then
            cmbSearchCriteria.BackColor = Color.Yellow
            txtSearchBy.BackColor = Color.Yellow
            Exit Sub
        End If

        ' The selected option text itself tells the lookup which field to filter on.
        products = clsProduct.GetProductSelectedEF(cmbSearchBy.SelectedItem, filterSelection, False)

        ' A Nothing result leaves the tree empty without a message.
        If products Is Nothing Then
            Exit Sub
        End If

        For Each row As Product In products

            Dim myMainNode As New TreeNode
            myMainNode.Text = row.Name
            ' Node Name holds the product id as text; the drop handler converts it back to
            ' Integer.
            myMainNode.Name = row.Id
            tvMap.Nodes.Add(myMainNode)
            ' The node just added is always the last one, so this is the same node as myMainNode.
            Dim curnode As TreeNode = tvMap.Nodes(tvMap.Nodes.Count - 1)
            ' One link query runs per matching product to attach that product's children.
            GetProductsForEachNode(curnode, row.Id)

        Next

    End Sub

    ''' <summary>
    ''' Adds one child per RelatedProduct row returned for this id, naming it with ProductId2 and
    ''' labelling it with Product2Name; the tree goes only one level deep.
    ''' </summary>
    Sub GetProductsForEachNode(ByVal curnode As TreeNode, ByVal curProductID As Integer)
        Dim RelatedProducts As List(Of RelatedProduct) = svcProduct.FillByProductID1(curProductID)
        For Each row As RelatedProduct In RelatedProducts
            Dim newnode As New TreeNode
            newnode.Text = row.Product2Name
            newnode.Name = row.ProductId2
            curnode.Nodes.Add(newnode)
            Dim subnode As TreeNode = curnode.Nodes(curnode.Nodes.Count - 1)
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds tvProducts from the second search panel as a flat list with no children, following
    ''' the same filter rules as SetTreeview.
    ''' </summary>
    Sub GetProductTree()

        tvProducts.Nodes.Clear()

        Dim products As New List(Of Product)
        Dim clsProduct As New clsProduct
        Dim filterSelection As String = ""

        Try
            If cmbSearchbyProd.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") _
            Or cmbSearchbyProd.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") _
            Or cmbSearchbyProd.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
                filterSelection = txtSearchByProd.Text
            ElseIf cmbSearchbyProd.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") _
            Or cmbSearchbyProd.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
                Dim CBI As ComboBoxItem
                CBI = CType(cmbSearchCriteriaProd.SelectedItem, ComboBoxItem)
                Dim myDisplay As String = CBI.Display
                Dim myValue As Long = CBI.Value
                filterSelection = myValue
            End If
        Catch ex As Exception

        End Try

        If filterSelection.Trim = "" Then
            cmbSearchCriteriaProd.BackColor = Color.Yellow
            txtSearchByProd.BackColor = Color.Yellow
            Exit Sub
        End If

        products = clsProduct.GetProductSelectedEF(cmbSearchbyProd.SelectedItem, filterSelection, False)

        If products Is Nothing Then
            Exit Sub
        End If

        For Each row As Product In products

            Dim myMainNode As New TreeNode
            myMainNode.Text = row.Name
            myMainNode.Name = row.Id
            ' Colour is decided before the node is added, so every root starts out shaded by its
            ' current link state.
            myMainNode = DetermineIfProductMapped(myMainNode, row.Id)
            tvProducts.Nodes.Add(myMainNode)
            Dim curnode As TreeNode = tvProducts.Nodes(tvProducts.Nodes.Count - 1)

        Next
    End Sub

    ''' <summary>
    ''' Greys the node when FillByProductID2 returns any row for this id, meaning the product
    ''' already sits on the second side of a link, and sets it to Black otherwise; the same node is
    ''' both updated and returned.
    ''' </summary>
    Function DetermineIfProductMapped(ByRef mynode As TreeNode, ByVal ProductID As Integer) As TreeNode
        Dim RelatedProducts As List(Of RelatedProduct) = svcProduct.FillByProductID2(ProductID)
        If RelatedProducts.Count > 0 Then
            mynode.ForeColor = Color.DimGray
        Else
            mynode.ForeColor = Color.Black
        End If
        Return mynode
    End Function

    ''' <summary>
    ''' Both trees share these handlers, and the TreeNode itself is the drag payload.
    ''' </summary>
    Sub TreeView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvProducts.ItemDrag, tvMap.ItemDrag
        ' Move the dragged node when the left mouse button is used.
        DoDragDrop(e.Item, DragDropEffects.Move)

    End Sub


    Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvProducts.DragEnter, tvMap.DragEnter
        ' Every drag entering either tree is shown as a move; the payload format is checked only
        ' on drop.
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' The tree owning the node under the cursor chooses the action: tvMap creates a link and
    ''' tvProducts removes one.
    ''' </summary>
    Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvProducts.DragDrop, tvMap.DragDrop
        'Return if the format of the data is not a treenode.

        If Not (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
            Exit Sub
        End If

        Dim DestinationNode As TreeNode ' The node after which to drop.
        Dim SourceNode As TreeNode      ' The node to drop and reposition.

        ' Determine the source and destination nodes.
        With CType(sender, TreeView)

            ' Determine the source and target treeview and node.
            DestinationNode = .GetNodeAt(.PointToClient(New Point(e.X, e.Y)))
            ' The dragged node still belongs to its original tree at this point and is only cloned
            ' or removed later.
            SourceNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)
            ' Prevent attempts to drop outside a node.
            If DestinationNode Is Nothing Then
                ' Dropping on empty space, where no node lies under the cursor, is rejected before
                ' any data changes.
                MessageBox.Show("Please drag into the product list.  Please try again")
                Exit Sub
            End If
        End With


        Dim product1 As Integer
        Dim product2 As Integer

        ' The drop target becomes ProductId1 and the dragged node ProductId2; dropping on a child
        ' node in tvMap uses that child's id as ProductId1 and nests the copy under it.
        If DestinationNode.TreeView.Name = "tvMap" Then
            product2 = SourceNode.Name
            product1 = DestinationNode.Name

            ' Linking a product to itself shows a message, and because both OK and Cancel match
            ' the exit test below, either button ends the drop without a link.
            If product1 = product2 Then
                Dim result As DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts5", ""), _
                ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts6", ""), MessageBoxButtons.OKCancel)
                If result = DialogResult.Abort Or result = DialogResult.Cancel Or result = DialogResult.OK Then
                    Exit Sub
                End If
            End If

            ' The insert runs before any tree change. If it throws, both trees stay as they were
            ' and the error message is shown.
            Try
                Dim item As New RelatedProduct
                item.ProductId1 = product1
                item.ProductId2 = product2
                ' Every link created here gets display order 1.
                item.DisplayOrder = 1
                svcProduct.InsertRelatedProduct(item)

                SourceNode.ForeColor = Color.Black
                ' A clone is added so the dragged node stays in its own tree.
                DestinationNode.Nodes.Add((SourceNode.Clone()))
                DestinationNode.Expand()
                ' Recomputes the colour from the stored links, replacing the Black set just above.
                SourceNode = DetermineIfProductMapped(SourceNode, product2)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf DestinationNode.TreeView.Name = "tvProducts" Then

            ' Removing a link: the dragged node's id is the second product and its tvMap parent is
            ' the first.
            product2 = SourceNode.Name
            Dim parentdeleted As Integer = 0

            Try
                ' Root nodes have no Parent, so reading Name throws and the drop is silently
                ' ignored; only linked children can be unlinked this way, including drags within
                ' tvProducts.
                parentdeleted = SourceNode.Parent.Name
            Catch ex As Exception
                Exit Sub
            End Try

            Try
                'delete the entry from the xref table
                svcProduct.DeleteQueryByProduct1andProduct2(parentdeleted, product2)
                SourceNode.Remove()

                Dim insertAt As Integer = DestinationNode.Index
                ' Walks backwards so RemoveAt does not skip the entry after a removed one,
                ' dropping any existing copy of this product from the flat list.
                For i As Integer = tvProducts.Nodes.Count - 1 To 0 Step -1
                    If tvProducts.Nodes(i).Name = product2 Then
                        tvProducts.Nodes.RemoveAt(i)
                        ' Keeps the drop position on the same target: with the target at index 5
                        ' and an old copy removed at index 2, insertAt becomes 4; removals at or
                        ' after insertAt need no shift.
                        If i < insertAt Then insertAt -= 1
                    End If
                Next

                ' The clone of the unlinked node takes the target's former place in tvProducts.
                DestinationNode = tvProducts.Nodes.Insert(insertAt, SourceNode.Clone())

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub

    Private Sub btnFilterRel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterRel.Click
        ' Rebuilds the link tree on demand from the first search panel.
        SetTreeview()
    End Sub

    Private Sub btnFilterProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterProd.Click
        ' Rebuilds the product list on demand from the second search panel.
        GetProductTree()
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
