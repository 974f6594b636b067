Imports QuaneRex.DAL
''' <summary>
''' Cross sells work like related products. tvMap lists main products with their cross-sell products
''' as child nodes, and tvProducts lists candidate products. Dropping a node onto tvMap inserts a
''' CrossSellProducts row, and dropping a child of tvMap onto tvProducts deletes one. Node Names hold
''' product Ids.
''' </summary>
Public Class noP_MaintProductsCrossSell
    Private svcProduct As New QuaneRex.DAL.svcProduct

    Private Sub noP_MaintProductsCrossSell_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormsCollection.Forms.Remove(Me)
    End Sub

    Private Sub frmMaint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormsCollection.Forms.Add(Me)
        ClsLanguages.SetLabels(Me)
        ' Filled after SetLabels, so the drop-downs keep the texts clsProduct compares against.
        PopulateSearchCriteria(cmbSearchBy)
        PopulateSearchCriteria(cmbSearchbyProd)
    End Sub

    ''' <summary>
    ''' The text search modes: product name, SKU and price.
    ''' </summary>
    Sub PopulateSearchCriteria(ByVal cmb As ComboBox)
        cmb.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmb.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmb.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmb.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Searches through clsProduct (limited queries when unlicensed). An empty filter is marked
    ''' yellow and gives Nothing without a query.
    ''' </summary>
    Function GetProducts(ByVal cmb As ComboBox, ByVal txt As TextBox) As List(Of Product)
        If txt.Text.Trim = "" Then
            txt.BackColor = Color.Yellow
            Return Nothing
        End If
        txt.BackColor = Color.White
        Dim clsProduct As New clsProduct
        Return clsProduct.GetProductSelectedEF(cmb.SelectedItem, txt.Text, False, False, False)
    End Function

    Sub SetTreeview()
        tvMap.Nodes.Clear()
        Dim products As List(Of Product) = GetProducts(cmbSearchBy, txtSearchBy)
        If products Is Nothing Then
            Exit Sub
        End If
        For Each row As Product In products
            Dim myMainNode As New TreeNode
            myMainNode.Text = row.Name
            myMainNode.Name = row.Id
            tvMap.Nodes.Add(myMainNode)
            ' Rows where this product is ProductId1; each child shows the ProductId2 side.
            For Each cs As CrossSellProduct In svcProduct.FillByProductID1CrossSell(row.Id)
                Dim newnode As New TreeNode
                newnode.Text = cs.Product2Name
                newnode.Name = cs.ProductId2
                myMainNode.Nodes.Add(newnode)
            Next
        Next
    End Sub

    Sub GetProductTree()
        tvProducts.Nodes.Clear()
        Dim products As List(Of Product) = GetProducts(cmbSearchbyProd, txtSearchByProd)
        If products Is Nothing Then
            Exit Sub
        End If
        For Each row As Product In products
            Dim myMainNode As New TreeNode
            myMainNode.Text = row.Name
            myMainNode.Name = row.Id
            DetermineIfProductMapped(myMainNode)
            tvProducts.Nodes.Add(myMainNode)
        Next
    End Sub

    ''' <summary>
    ''' A product that is already the cross sell of any main product is shown grey.
    ''' </summary>
    Sub DetermineIfProductMapped(ByVal mynode As TreeNode)
        If svcProduct.FillByProductID2CrossSell(mynode.Name).Count > 0 Then
            mynode.ForeColor = Color.DimGray
        Else
            mynode.ForeColor = Color.Black
        End If
    End Sub

    Sub TreeView_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tvProducts.ItemDrag, tvMap.ItemDrag
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvProducts.DragEnter, tvMap.DragEnter
        e.Effect = DragDropEffects.Move
    End Sub

    Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvProducts.DragDrop, tvMap.DragDrop
        If Not (e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False)) Then
            Exit Sub
        End If

        Dim targetTree As TreeView = CType(sender, TreeView)
        Dim DestinationNode As TreeNode = targetTree.GetNodeAt(targetTree.PointToClient(New Point(e.X, e.Y)))
        Dim SourceNode As TreeNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

        If targetTree Is tvMap Then
            If DestinationNode Is Nothing Then
                MessageBox.Show("Please drag into the product list.  Please try again")
                Exit Sub
            End If
            ' A drop on a cross-sell child counts as a drop on its main product.
            While DestinationNode.Level > 0
                DestinationNode = DestinationNode.Parent
            End While
            Dim product1 As Integer = DestinationNode.Name
            Dim product2 As Integer = SourceNode.Name

            If product1 = product2 Then
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts5", ""), _
                ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts6", ""), MessageBoxButtons.OK)
                Exit Sub
            End If
            If DestinationNode.Nodes.ContainsKey(SourceNode.Name) Then
                Exit Sub
            End If

            Try
                Dim item As New CrossSellProduct
                item.ProductId1 = product1
                item.ProductId2 = product2
                svcProduct.InsertCrossSellProduct(item)

                Dim newnode As TreeNode = CType(SourceNode.Clone(), TreeNode)
                newnode.ForeColor = Color.Black
                DestinationNode.Nodes.Add(newnode)
                DestinationNode.Expand()
                If SourceNode.TreeView Is tvProducts Then
                    DetermineIfProductMapped(SourceNode)
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf SourceNode.TreeView Is tvMap And SourceNode.Level > 0 Then
            ' Only children of tvMap are cross sells; a main product dropped here is ignored.
            Dim product2 As String = SourceNode.Name
            Try
                svcProduct.DeleteQueryByProduct1andProduct2CrossSell(SourceNode.Parent.Name, product2)
                SourceNode.Remove()
                For Each node As TreeNode In tvProducts.Nodes.Find(product2, False)
                    DetermineIfProductMapped(node)
                Next
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub

    Private Sub btnFilterRel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterRel.Click
        SetTreeview()
    End Sub

    Private Sub btnFilterProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterProd.Click
        GetProductTree()
    End Sub
End Class
