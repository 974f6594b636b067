' Runs the variants screen, which links attribute groups to product variants. The left grid
' (gvProducts) shows search results four levels deep: products, their variants, the variants'
' attributes, and the attribute values. The three lower levels are loaded lazily in
' RowSourceNeeded. Selecting a row there works out a product variant id, stores it in lblPVID and
' reloads the attribute-group grid (gvProducts2) for that id. Dropping onto the left grid links
' the attribute and header ids held in hidden labels to every variant the selection resolves to,
' then reruns the product search. The labels carry this state between the handlers.
Imports QuaneRex.BAL
Imports QuaneRex.DAL

Partial Public Class frmVariants
    Inherits frmCommon

    Private clsconn As New clsConnStrings
    Private a As New clsCommon
    Dim BAL_Categories As New Categories
    Dim BAL_Category_Mappings As New Category_Mappings
    ''' <summary>
    ''' Each grid level is filled from a different service: svcProduct returns variants,
    ''' svcAttributes returns attributes and values, and svcQuaneRexAttr returns attribute-group
    ''' headers and the products that use them.
    ''' </summary>
    Dim svcProduct As New svcProduct
    Dim svcQuaneRexAttr As New svcQuaneRexAttributes
    Dim svcAttributes As New svcAttributes
    Dim svcCategory As New Categories
    Dim svcLookup As New svcLookup
    Dim clscommon As New clsCommon

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        'Set the text of the labels, grid, etc. 
        ClsLanguages.SetLabels(Me)
        clscommon.DetermineIfNoTables()

        frmLoading.StartPosition = FormStartPosition.CenterScreen
        frmLoading.FormBorderStyle = FormBorderStyle.FixedToolWindow
        frmLoading.Show()
        ' The constructor blocks the UI thread until frmLoading closes, so Refresh is needed to
        ' paint the status text straight away.
        frmLoading.lblStatus.Text = "Loading Categories" : frmLoading.lblStatus.Refresh()

        'Setup the binding soucre for the main screen grid
        InitbsAttributes()
        'Setup the columns of the first data grid
        initDataGrid()
        'Populate the combo with the fields in the product table that can be searched
        PopulateSearchCriteria()
        'Clear the feedback for the user
        lblGvProduct2Feedback.Text = ""

        Panel1.Visible = False
        
        pnlAttributeElements.Visible = False
        btnManageElements.Enabled = False

        'If branded, do not show the logo
        If frmMDI.isBranded Then
            PictureBox1.Visible = False
        End If

        ' Registers this instance in the shared FormsCollection list.
        FormsCollection.Forms.Add(Me)

        frmLoading.Close()

    End Sub

    Private Sub InitbsAttributes()
        ' Binds the attribute list and appends a placeholder ProductAttribute named "Add New".
        ' Inserting at index Count puts it after the real attributes, so it is always the last
        ' entry.
        bsAttributes.DataSource = svcAttributes.GetAttributes
        bsAttributes.AllowNew = True

        Dim pa As New ProductAttribute
        pa.Name = "Add New"
        bsAttributes.Insert(bsAttributes.Count, pa)

    End Sub

    Public Sub initDataGrid()
        'This will setup the columns of the first grid
        Dim tmp As String
        'Loop through each column
        For co As Integer = Me.gvProducts.Columns.Count - 1 To 0 Step -1
            tmp = Me.gvProducts.Columns(co).HeaderText
            'Only the Category and Name columns stay visible
            If tmp = "Category" Then
                Me.gvProducts.Columns(co).IsVisible = True

            ElseIf tmp = "Name" Then
                Me.gvProducts.Columns(co).IsVisible = True

            Else
                Me.gvProducts.Columns(co).IsVisible = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Loads the product level of gvProducts. "ByAttributeId" lists the products that use the
    ''' header id in lblQuaneRexHeaderId, and only when chkShowProductsThatUseAttribute is ticked.
    ''' "Normal" runs the search chosen in cmbSearchBy. Any other BindType, or the unticked case,
    ''' leaves the list empty, and the grid is cleared.
    ''' </summary>
    Public Sub BindGVProduct(ByVal BindType As String)

        Dim clsProduct As New clsProduct

        Dim col As New List(Of Product)

        Dim search_val As String
        Dim srch_on_name As String

        srch_on_name = txtSearchBy.Text
        search_val = ""

        col.Clear()

        If BindType = "ByAttributeId" Then
            If chkShowProductsThatUseAttribute.Checked = True Then
                ' CInt throws if lblQuaneRexHeaderId does not hold a number.
                col = svcQuaneRexAttr.GetAllProductsByAttributeHeaderId(CInt(lblQuaneRexHeaderId.Text))
            End If
        ElseIf BindType = "Normal" Then
            Try
                'Is it a Name or SKU search
                If cmbSearchBy.SelectedItem = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "")) Or cmbSearchBy.SelectedItem = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "")) Or cmbSearchBy.SelectedItem = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "")) Then
                    search_val = txtSearchBy.Text
                ElseIf cmbSearchBy.SelectedItem = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "")) Or cmbSearchBy.SelectedItem = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "")) Then
                    ' The fourth and fifth entries search on the numeric Value of the ComboBoxItem
                    ' picked in cmbSearchCriteria. If nothing is picked, the cast or member access
                    ' fails inside the Try and search_val stays empty.
                    Dim selectedItem As ComboBoxItem = DirectCast(cmbSearchCriteria.SelectedItem, ComboBoxItem)
                    Dim itemText As String = selectedItem.Display
                    Dim itemValue As Long = selectedItem.Value
                    search_val = itemValue
                End If
            Catch ex As Exception

            End Try
            'make sure something is in the search text box
            If search_val.Trim = "" Then
                Me.cmbSearchCriteria.BackColor = Color.Yellow
                Me.txtSearchBy.BackColor = Color.Yellow
                Exit Sub
            End If

            ' The selected caption itself is passed on as the search field, together with the
            ' search value and the deleted-only flag.
            col = clsProduct.GetProductSelectedEF(cmbSearchBy.SelectedItem, search_val, chkDeletedOnly.Checked)

        End If

        If col Is Nothing Then
            ClearDatagrid()
            Exit Sub
        End If
        If col.Count = 0 Then
            ClearDatagrid()
        Else
            Me.gvProducts.Visible = True

            Dim mybsProduct As New BindingSource
            mybsProduct.DataSource = col
            mybsProduct.DataMember = "Id"

            ' The grid binds to the list directly. All generated columns are then hidden, leaving
            ' only Name.
            Me.gvProducts.MasterTemplate.DataSource = col

            For i As Integer = 0 To gvProducts.Columns.Count - 1
                gvProducts.Columns(i).IsVisible = False

            Next

            Me.gvProducts.Columns("Name").IsVisible = True
            Me.gvProducts.Columns("Id").IsVisible = False



            ' Event data providers on the variant template and the attribute template make the
            ' grid raise RowSourceNeeded when a row is expanded, so each child level is fetched
            ' only when needed.
            gvProducts.Templates(0).HierarchyDataProvider = New Telerik.WinControls.UI.GridViewEventDataProvider(gvProducts.Templates(0))

            gvProducts.Templates(0).Templates(0).HierarchyDataProvider = New Telerik.WinControls.UI.GridViewEventDataProvider(gvProducts.Templates(0).Templates(0))


            Dim thirdlevel As Boolean = True
            ' Probes for the attribute-value template. Indexing a template that does not exist
            ' throws, which leaves thirdlevel True. A template that already exists sets it False,
            ' so rebinding never adds a second value template.
            Try

                Dim tmp2 As Telerik.WinControls.UI.GridViewTemplate = gvProducts.Templates(0).Templates(0).Templates(0)
                thirdlevel = False
            Catch ex As Exception
                thirdlevel = True
            End Try

            If thirdlevel = True Then

                'Add 4th level
                Dim CommentTemplate As New Telerik.WinControls.UI.GridViewTemplate()
                ' Columns are defined by hand. Their names must match the cell names written by
                ' the attribute-value branch of gvProducts_RowSourceNeeded.
                CommentTemplate.AutoGenerateColumns = False
                CommentTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
                'columns of the product variant attribute values

                CommentTemplate.Columns.Add("Id", "Id")
                CommentTemplate.Columns.Add("ProductVariantAttributeId", "ProductVariantAttributeId")
                CommentTemplate.Columns.Add("Name", "Name")
                CommentTemplate.Columns.Add("PriceAdjustment", "PriceAdjustment")
                CommentTemplate.Columns.Add("WeightAdjustment", "WeightAdjustment")
                CommentTemplate.Columns.Add("IsPreSelected", "IsPreSelected", "IsPreSelected")
                CommentTemplate.Columns.Add("DisplayOrder", "DisplayOrder")

                'hide ID and ProductVariantAttributeId column
                CommentTemplate.Columns(0).IsVisible = False 'Id
                ' The hidden Id and ProductVariantAttributeId columns still hold their values on
                ' each row.
                CommentTemplate.Columns(1).IsVisible = False 'ProductVariantAttributeId

                CommentTemplate.ShowFilteringRow = False
                CommentTemplate.ShowChildViewCaptions = False
                CommentTemplate.ShowFilteringRow = False
                CommentTemplate.ShowHeaderCellButtons = False
                CommentTemplate.ShowRowHeaderColumn = False
                CommentTemplate.ShowParentGroupSummaries = False

                ' The new template must be attached under the attribute template before it can be
                ' given its event-driven provider below.
                gvProducts.Templates(0).Templates(0).Templates.Add(CommentTemplate)


                CommentTemplate.HierarchyDataProvider = New Telerik.WinControls.UI.GridViewEventDataProvider(gvProducts.Templates(0).Templates(0).Templates(0))


            End If


        End If

    End Sub

    ''' <summary>
    ''' Loads the attribute-group headers into gvProducts2. "All" loads every header, "BySearch"
    ''' filters by the group name in txtGroupName, and "ByPVId" loads the groups for variant
    ''' tmpPVid, but only while chkSelectEachAttrGroup is ticked.
    ''' </summary>
    Public Sub BindGVProduct2(ByVal BindType As String, ByVal tmpPVid As Integer)
        Dim col As New List(Of QuaneRexAttrHeader)

        If BindType = "All" Then
            col = svcQuaneRexAttr.GetAllAttrHeaders
        ElseIf BindType = "ByPVId" Then
            ' With the box unticked, col stays an empty list. None of the branches below match, so
            ' the grid and feedback label keep their earlier contents.
            If chkSelectEachAttrGroup.Checked = True Then
                col = svcQuaneRexAttr.GetAllAttrHeadersByPVId(tmpPVid)
            End If
        ElseIf BindType = "BySearch" Then
            col = svcQuaneRexAttr.GetAllAttrHeadersByGroupName(txtGroupName.Text)
        End If

        Dim col2 As New List(Of QuaneRexAttrHeader)

        If col.Count > 0 Then
            ' The old data source is detached first, then the grid is rebound through bsProducts.
            ' For example, 3 headers show "3 groups were found and loaded below".
            Me.gvProducts2.DataSource = DBNull.Value
            col2 = col
            lblGvProduct2Feedback.Text = col2.Count & " groups were found and loaded below "
            lblGvProduct2Feedback.ForeColor = Color.SteelBlue

            bsProducts.DataSource = col2
            bsProducts.DataMember = "Id"

            gvProducts2.MasterTemplate.DataSource = bsProducts.DataSource

            Dim template1 As Telerik.WinControls.UI.GridViewTemplate = gvProducts2.Templates(0)
            template1.AutoGenerateColumns = False

            ' Child rows of the header template are supplied on demand through the event data
            ' provider.
            template1.HierarchyDataProvider = New Telerik.WinControls.UI.GridViewEventDataProvider(gvProducts2.Templates(0))

        ElseIf BindType = "All" Or BindType = "BySearch" Then
            lblGvProduct2Feedback.Text = "No groups were found for the selected product "
            lblGvProduct2Feedback.ForeColor = Color.DarkRed
            ' An empty result for "All" or "BySearch" clears the rows and shows a red message.
            gvProducts2.Rows.Clear()
        ElseIf BindType = "ByPVId" And chkSelectEachAttrGroup.Checked = True Then
            lblGvProduct2Feedback.Text = "No groups were found for the selected product"
            lblGvProduct2Feedback.ForeColor = Color.DarkRed
            gvProducts2.Rows.Clear()
        End If
    End Sub


    ''' <summary>
    ''' Supplies child rows for the three lower levels of gvProducts. The kind of parent row is told
    ''' apart by its bound item or by which cells it has. Each branch clears the template's rows and
    ''' then adds newly built rows to e.SourceCollection.
    ''' </summary>
    Private Sub gvProducts_RowSourceNeeded(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewRowSourceNeededEventArgs) Handles gvProducts.RowSourceNeeded
        'If the parentrowinfo datatype is product, bind the variation data template
        If TypeOf e.ParentRow.DataBoundItem Is Product Then
            Dim source_var As New BindingSource
            ' A product parent gets one row per variant. The variant id goes into the
            ' ProductVariantId cell, which the lower levels and the selection handlers read back
            ' later.
            Dim tmp_ProductId As Integer = CType(e.ParentRow.DataBoundItem, Product).Id

            source_var.DataSource = svcProduct.GetAllVariantsByProductID(tmp_ProductId)
            Dim col As List(Of ProductVariant) = source_var.DataSource
            e.Template.Rows.Clear()
            For Each p As ProductVariant In col
                Dim lRvi As Telerik.WinControls.UI.GridViewRowInfo = e.Template.Rows.NewRow
                lRvi.Cells("SKU").Value = p.Sku
                lRvi.Cells("Price").Value = p.Price
                lRvi.Cells("Name").Value = p.Name
                lRvi.Cells("Description").Value = p.Description
                lRvi.Cells("ProductVariantId").Value = p.Id
                e.SourceCollection.Add(lRvi)
            Next

            'If the parentrowinfo is a hierarchyrowinfo then bind the hierarchydataprovider
        ElseIf TypeOf e.ParentRow Is Telerik.WinControls.UI.GridViewHierarchyRowInfo Then
            ' A variant row is recognised by having a Sku cell. This test comes before the
            ' ProductAttributeName test, so a variant row is never read as an attribute row.
            If Not e.ParentRow.Cells("Sku") Is Nothing Then

                'the parent var_id
                Dim var_id As Integer =
                  CType(+e.ParentRow.Cells(0).Value, Int32)
                ' The first cell of the variant row is read as the variant id. Its attributes
                ' become rows holding the name and the AttrId used later by the selection
                ' handlers.
                e.Template.Rows.Clear()
                'Build the attribute name hierarchy template
                Dim col As List(Of ProductAttribute) = svcAttributes.Get_ProductVariantAttributeByProductVariantId(var_id)

                For Each pav As ProductAttribute In col
                    Dim lRvi As Telerik.WinControls.UI.GridViewRowInfo = e.Template.Rows.NewRow
                    'display data in each row
                    lRvi.Cells("ProductAttributeName").Value = pav.Name
                    lRvi.Cells("AttrId").Value = pav.Id
                    e.SourceCollection.Add(lRvi)
                    Next
            ElseIf Not e.ParentRow.Cells("ProductAttributeName") Is Nothing Then

                'the attribute id
                Dim AttributeId As Integer =
                    CType(+e.ParentRow.Cells(0).Value, Int32)

                ' An attribute row needs the variant id from its parent variant row, together with
                ' its own first cell as the attribute id, to look up its values.
                Dim var_id As Integer = CType(CType(e.ParentRow.Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells("ProductVariantId").Value, Integer)
                e.Template.Rows.Clear()
                'Build the attribute value rows
                Dim col As List(Of ProductVariantAttributeValue) = svcAttributes.GetProductAttributeValuesFromProductVariantId_and_ProductAttributeId(var_id, AttributeId)

                For Each pav As ProductVariantAttributeValue In col
                    Dim lRvi As Telerik.WinControls.UI.GridViewRowInfo = e.Template.Rows.NewRow
                    'display data in each row
                    lRvi.Cells("ProductVariantAttributeId").Value = pav.ProductVariantAttributeId
                    lRvi.Cells("Name").Value = pav.Name
                    lRvi.Cells("PriceAdjustment").Value = pav.PriceAdjustment
                    lRvi.Cells("WeightAdjustment").Value = pav.WeightAdjustment
                    lRvi.Cells("IsPreSelected").Value = pav.IsPreSelected
                    lRvi.Cells("DisplayOrder").Value = pav.DisplayOrder
                    lRvi.Cells("Id").Value = pav.Id
                    e.SourceCollection.Add(lRvi)
                Next

            End If
        End If

    End Sub

    ''' <summary>
    ''' Turns each selected row into a product variant id and the attribute id of the selection. The
    ''' last selected row decides lblPVID, and the group grid is reloaded once, after the loop.
    ''' </summary>
    Private Sub gvProducts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles gvProducts.SelectionChanged
        'Update the value in the lblPVID to reflect which ID was selected in GvProduct

        Dim tmp_AttributeId As String = Me.lblProductAttributeId.Text
        Dim tmp_QuaneRexHeaderId As String = Me.lblQuaneRexHeaderId.Text
        Dim tmppvid As Integer = 0
        ' Level 1 is a product, level 2 a variant, level 3 an attribute and level 4 an attribute
        ' value. Levels 3 and 4 climb to the parent or grandparent row to read ProductVariantId.
        For Each row As Telerik.WinControls.UI.GridViewRowInfo In gvProducts.SelectedRows
            If row.HierarchyLevel = 1 Then
                'category display only
                lblProductGridSelectedAttributeId.Text = "0"

                Dim tmpproductid As Integer = CInt(row.Cells("Id").Value)
                Dim tmpname As String = CStr(row.Cells("Name").Value)

                'Is this product multiinventory?

                Dim col As List(Of ProductVariant) = svcProduct.GetAllVariantsByProductID(tmpproductid)
                ' A product with exactly one variant uses that variant's id.
                If col.Count = 1 Then
                    For Each pv As ProductVariant In col
                        tmppvid = pv.Id
                    Next
                Else
                    'Multi inventory. Does the form wish to sync all the product variants?
                    If chkApplytoAllVariants.Checked = True Then
                        ' With several variants and chkApplytoAllVariants ticked, the loop
                        ' overwrites tmppvid each time, so the last variant wins. For example, ids
                        ' 10, 11 and 12 give 12. If the box is unticked, tmppvid keeps its earlier
                        ' value, which is 0 for the first row.
                        For Each pv As ProductVariant In col
                            tmppvid = pv.Id
                        Next
                    End If

                End If

            ElseIf row.HierarchyLevel = 2 Then
                'Parent product variant
                tmppvid = CInt(row.Cells("ProductVariantId").Value)
                lblProductGridSelectedAttributeId.Text = "0"

            ElseIf row.HierarchyLevel = 3 Then
                'Attribute variant
                tmppvid = CInt(CType(CType(row, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells("ProductVariantId").Value) 'Parent pvid
                lblProductGridSelectedAttributeId.Text = CType(row, Telerik.WinControls.UI.GridViewRowInfo).Cells("attrId").Value

            ElseIf row.HierarchyLevel = 4 Then
                'Attribute value variant
                tmppvid = CInt(CType(CType(CType(row, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells("ProductvariantId").Value)
                lblProductGridSelectedAttributeId.Text = CType(CType(row, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells("attrId").Value

            End If

            ' Set inside the loop, so when several rows are selected the label ends up holding the
            ' last row's variant id.
            Me.lblPVID.Text = tmppvid

        Next

        'Load the second datagrid with the attribute groups
        BindGVProduct2("ByPVId", tmppvid)

    End Sub

    ''' <summary>
    ''' Links the attribute in lblProductAttributeId and the header in lblQuaneRexHeaderId to each
    ''' variant the selected rows resolve to. Variants are found the same way as in
    ''' gvProducts_SelectionChanged. It then reruns the "Normal" search, which stops without
    ''' reloading if the search value is empty. Both labels are parsed with CInt for every call, so
    ''' non-numeric text throws.
    ''' </summary>
    Sub gvproducts_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gvProducts.DragDrop
        'http://www.telerik.com/community/forums/winforms/gridview/add-row-data-to-gridview-instances.aspx

        'Loop thru each selected product in gridview
        Dim tmp_AttributeId As String = Me.lblProductAttributeId.Text
        Dim tmp_QuaneRexHeaderId As String = Me.lblQuaneRexHeaderId.Text
        Dim tmppvid As Integer = 0
        ' Only the grid's selected rows are used; the data being dragged is never read.
        For Each row As Telerik.WinControls.UI.GridViewRowInfo In gvProducts.SelectedRows
            If row.HierarchyLevel = 1 Then
                Dim tmpproductid As Integer = CInt(row.Cells("Id").Value)
                Dim tmpname As String = CStr(row.Cells("Name").Value)

                Dim col As List(Of ProductVariant) = svcProduct.GetAllVariantsByProductID(tmpproductid)
                If col.Count = 1 Then
                    For Each pv As ProductVariant In col
                        tmppvid = pv.Id
                        AddAttributetoProductVariantWorker(tmppvid, CInt(tmp_AttributeId), CInt(tmp_QuaneRexHeaderId))
                    Next
                Else
                    If chkApplytoAllVariants.Checked = True Then
                        For Each pv As ProductVariant In col
                            tmppvid = pv.Id
                            AddAttributetoProductVariantWorker(tmppvid, CInt(tmp_AttributeId), CInt(tmp_QuaneRexHeaderId))
                        Next
                    Else
                        ' A product with several variants and chkApplytoAllVariants unticked is
                        ' skipped. A localized message naming the product is shown instead.
                        MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm1", "") & tmpname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm90", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm91", ""))
                    End If
                End If

            ElseIf row.HierarchyLevel = 2 Then 'parent variant
                tmppvid = CInt(row.Cells("ProductVariantId").Value)
                AddAttributetoProductVariantWorker(tmppvid, CInt(tmp_AttributeId), CInt(tmp_QuaneRexHeaderId))
            ElseIf row.HierarchyLevel = 3 Then  '3rd level child atribute name
                tmppvid = CInt(CType(CType(row, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells("ProductVariantId").Value) 'Parent pvid
                AddAttributetoProductVariantWorker(tmppvid, CInt(tmp_AttributeId), CInt(tmp_QuaneRexHeaderId))
            ElseIf row.HierarchyLevel = 4 Then      '4th level child value name
                tmppvid = CInt(CType(CType(CType(row, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells("ProductvariantId").Value)
                AddAttributetoProductVariantWorker(tmppvid, CInt(tmp_AttributeId), CInt(tmp_QuaneRexHeaderId))
            End If

        Next

        'Reload the products grid
        BindGVProduct("Normal")

    End Sub
    ''' <summary>
    ''' Both grids accept any drag as a copy, without checking the kind of data being dragged.
    ''' </summary>
    Public Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gvProducts2.DragEnter, gvProducts.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub
    Public Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gvProducts2.DragDrop

    End Sub

    ''' <summary>
    ''' Keeps the clicked cell's value as text in lblCellOrigValue, where other code on the form can
    ''' read it.
    ''' </summary>
    Private Sub gvProducts2_CellClick(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles gvProducts2.CellClick
        Me.lblCellOrigValue.Text = CStr(e.Value)
    End Sub
End Class
