' Drives a product maintenance screen. It lays out the panels, fills the search options, and
' builds the search criterion from a text box or a category/manufacturer list. It then binds
' matching products to a hierarchical grid whose variant child rows are loaded on demand.
' Selecting a product or variant row sets hdnProductID and hdnProductVariantID, and the product
' and variant panels are filled from those ids. The template box must be bound before product data
' is loaded into it.
Imports System.ServiceModel
Imports QuaneRex.DAL
Imports Telerik.WinControls.UI
Partial Public Class noP_MaintProductsNew
    Inherits frmCommon

#Region "web service definitions"
#End Region
#Region "Layout screen"
    Public Sub initProductVariantEditor()
        ' The editor sits at y=160 on the variant detail page, below whatever occupies the top of
        ' that page.
        fck2.Location = New Point(0, 160)
        fck2.Name = "fck2"
        fck2.TabIndex = 1009
        fck2.Size = New System.Drawing.Size(560, 250)
        ' The add is skipped when pnlProducts already holds a control keyed "fck2", so the Name
        ' must be set before this lookup.
        If pnlProducts.Controls("fck2") Is Nothing Then
            tabVariant.Pages("tabDetail").Controls.Add(fck2)
        End If
        ' Keeps the editor above sibling controls it overlaps on the same page.
        fck2.BringToFront()
    End Sub
    Public Sub resizeForm()
        ' working is read but not used by any step below.
        Dim working As Rectangle = Screen.PrimaryScreen.WorkingArea
        RadSplitContainerHorizontal.Dock = DockStyle.Fill
        SplitPanel1.Dock = DockStyle.Fill
        ' Detail panels and the grid start hidden until a search or a row selection shows them.
        pnlProducts.Visible = False
        pnlProductVariant.Visible = False
        gvProducts.Visible = False
        SplitPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        SplitPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        RadSplitContainerHorizontal.Dock = DockStyle.Fill
        lblConfirmPV.Text = ""
        lblConfirmProduct.Text = ""
        pnlMultiple.Visible = False
        ' pnlMultiple.Parent must be set here. The width of parent minus 50 only matters until the
        ' Fill dock on the next line takes over the bounds.
        pnlMultiple.Size = New System.Drawing.Size(pnlMultiple.Parent.Width - 50, 100)
        pnlMultiple.Dock = DockStyle.Fill
    End Sub
    Sub PopulateSearchCriteria()
        ' The items are localized texts, and later code picks a branch by comparing the selected
        ' item against these same lookups, so the two must stay in sync.
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", ""))
        ' Setting index 0 raises SelectedIndexChanged, which shows the free-text box for the first
        ' option.
        cmbSearchBy.SelectedIndex = 0
    End Sub
    Private Sub cmbSearchBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.SelectedIndexChanged
        ' Resets any yellow highlight left by a failed search and clears stale text.
        txtSearchBy.Text = ""
        cmbSearchCriteria.BackColor = Color.White
        txtSearchBy.BackColor = Color.White
        ' The first three options search by typed text. The fourth and fifth replace the text box
        ' with a list of ids to choose from.
        If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Then
            'Checked
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Then
            'Checked
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
            'Checked
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Then
            'Checked
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            Dim n As List(Of Category)
            n = svcCategory.GetDataOrderByActiveOnly
            Dim s As Object
            For Each p As Category In n
                ' Child categories show their parent for disambiguation, e.g. Name "Boots" under
                ' "Shoes" displays as "Boots (Shoes)", while top-level categories show just the
                ' name.
                If p.ParentCategoryName = "" Then
                    s = p.Name
                Else
                    s = p.Name & " (" & p.ParentCategoryName & ")"
                End If
                ' The item carries the category id as its value. BindProductsToDataGridView reads
                ' it back as the search criterion.
                cmbSearchCriteria.Items.Add(New ComboBoxItem(CStr(s), CStr(p.Id)))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
            'Checked
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            Dim n As List(Of Manufacturer)
            n = svcLookup.GetManufacturerActiveOnly
            For Each p As Manufacturer In n
                cmbSearchCriteria.Items.Add(New ComboBoxItem(p.Name, CStr(p.Id)))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        End If
    End Sub
    Sub initDataGrid()
        ' Walks the columns from last to first and leaves only the Category and Name columns
        ' visible.
        For i As Integer = gvProducts.Columns.Count - 1 To 0 Step -1
            If gvProducts.Columns(i).HeaderText = "Category" Then
                gvProducts.Columns(i).IsVisible = True
            ElseIf gvProducts.Columns(i).HeaderText = "Name" Then
                gvProducts.Columns(i).IsVisible = True
            Else
                gvProducts.Columns(i).IsVisible = False
            End If
        Next
    End Sub
#End Region
#Region "Product master control"
    Public Sub ClearDatagrid()
        gvProducts.Visible = False
    End Sub
    Sub BindProductsToDataGridView()
        'Checked
        Dim clsProduct As New clsProduct
        Dim listProduct As New List(Of Product)
        ' t and b are declared but not used by any later step.
        Dim t As String = txtSearchBy.Text
        Dim c As String = ""
        Dim b As Boolean
        Try
            ' c becomes the search criterion: the typed text for the first three options, or the
            ' chosen item's id for the fourth and fifth.
            If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") _
            Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") _
            Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") _
            Then
                c = txtSearchBy.Text
            ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") _
            Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") _
            Then
                ' If nothing is chosen, J is Nothing and reading it throws. A Value that does not
                ' convert to Long also throws. The empty Catch then leaves c as "", which the
                ' check below turns into a yellow highlight.
                Dim J As ComboBoxItem = DirectCast(cmbSearchCriteria.SelectedItem, ComboBoxItem)
                Dim v As String = J.Display
                Dim w As Long = J.Value
                c = CStr(w)
            End If
        Catch ex As Exception
        End Try
        ' Whitespace-only input counts as empty. Both inputs turn yellow because only one of them
        ' is visible at a time.
        If c.Trim = "" Then
            cmbSearchCriteria.BackColor = Color.Yellow
            txtSearchBy.BackColor = Color.Yellow
            Exit Sub
        End If
        ' Passes the localized option text, the criterion and the deleted-only flag.
        listProduct = clsProduct.GetProductSelectedEF(cmbSearchBy.SelectedItem, c, chkDeletedOnly.Checked)
        ' A null or empty result hides the grid rather than showing an empty one.
        If listProduct Is Nothing Then
            ClearDatagrid() : Exit Sub
        End If
        If listProduct.Count = 0 Then
            ClearDatagrid() : Exit Sub
        End If
        gvProducts.Visible = True
        Dim bs As New BindingSource
        bs.DataSource = listProduct
        bs.DataMember = "Id"
        ' The grid is bound to the list directly. The BindingSource above is not attached to it.
        gvProducts.MasterTemplate.DataSource = listProduct
        For i As Integer = 0 To gvProducts.Columns.Count - 1
            gvProducts.Columns(i).IsVisible = False
        Next
        ' Of the master columns, only Name stays visible.
        gvProducts.Columns("Name").IsVisible = True
        ' Makes the child template request its rows through RowSourceNeeded when a product row is
        ' expanded, instead of binding them upfront.
        gvProducts.Templates(0).HierarchyDataProvider = New GridViewEventDataProvider(gvProducts.Templates(0))
    End Sub
    Private Sub gvProducts_CurrentRowChanged(sender As Object, e As CurrentRowChangedEventArgs) Handles gvProducts.CurrentRowChanged
        Dim row As GridViewRowInfo
        row = e.CurrentRow
        If row Is Nothing Then Exit Sub
        Dim s As String
        Dim z As String
        ' A row with an id cell is handled as a product row. The product panel is shown and the
        ' product's variants are counted.
        If Not e.CurrentRow.Cells("id") Is Nothing Then
            s = e.CurrentRow.Cells("id").Value
            hdnProductID.Text = s
            pnlProducts.Dock = DockStyle.Fill
            pnlProductVariant.Visible = False
            pnlProducts.Visible = True
            ' GetProductData sets cmbTemplate.SelectedValue, so the template box is bound first.
            BindProductTemplateBox()
            GetProductData()
            Dim listProductVariants As List(Of ProductVariant)
            listProductVariants = svcProduct.GetAllVariantsByProductID(hdnProductID.Text)
            ' With exactly one variant, its id is taken and its panel opened directly. With zero
            ' or several, pnlMultiple is shown so the user must expand the row and pick a variant.
            If listProductVariants.Count = 1 Then
                For Each b As ProductVariant In listProductVariants
                    hdnProductVariantID.Text = b.Id
                Next
                pnlProductVariant.Visible = True
                pnlProductVariant.Dock = DockStyle.Fill
                pnlMultiple.Visible = False
                BindProductVariants()
            Else
                pnlMultiple.TextAlignment = System.Drawing.ContentAlignment.TopCenter
                pnlMultiple.Visible = True
            End If
        Else
            s = 0
        End If
        ' A row with a Price cell whose parent is a row is handled as a variant child row. The
        ' product id comes from the parent row and the variant id from the row's own
        ' ProductVariantId cell.
        If Not e.CurrentRow.Cells("Price") Is Nothing Then
            If TypeOf e.CurrentRow.Parent Is GridViewRowInfo Then
                Dim productRow As GridViewRowInfo = DirectCast(e.CurrentRow.Parent, GridViewRowInfo)
                s = productRow.Cells("id").Value
                hdnProductID.Text = s
                z = e.CurrentRow.Cells("Productvariantid").Value
                hdnProductVariantID.Text = z
                pnlProducts.Visible = True
                BindProductTemplateBox()
                GetProductData()
                pnlProductVariant.Dock = DockStyle.Fill
                pnlProductVariant.Visible = True
                BindProductVariants()
            End If
        Else
            z = 0
        End If
        ' Applies the currently selected language to the freshly loaded fields and unlocks the
        ' language choice.
        LanguageChangeHandler(ddLanguage.SelectedIndex)
        ddLanguage.Enabled = True

    End Sub
    Private Sub gvProducts_RowSourceNeeded(sender As Object, e As GridViewRowSourceNeededEventArgs) Handles gvProducts.RowSourceNeeded
        Dim rowView As New BindingSource()
        ' ParentRow is the expanded master row, bound to a Product.
        Dim productId As Integer = DirectCast(e.ParentRow.DataBoundItem, Product).Id
        rowView.DataSource = svcProduct.GetAllVariantsByProductID(productId)
        Dim list As List(Of ProductVariant) = DirectCast(rowView.DataSource, List(Of ProductVariant))
        ' Clears the template's rows before the child rows for this product are built and added.
        e.Template.Rows.Clear()
        For Each p As ProductVariant In list
            Dim dataRow As GridViewRowInfo = e.Template.Rows.NewRow()
            dataRow.Cells("SKU").Value = p.Sku
            dataRow.Cells("Price").Value = p.Price
            dataRow.Cells("Name").Value = p.Name
            dataRow.Cells("Description").Value = p.Description
            ' This cell feeds hdnProductVariantID when the child row is selected in
            ' gvProducts_CurrentRowChanged.
            dataRow.Cells("ProductVariantId").Value = p.Id
            e.SourceCollection.Add(dataRow)
        Next
    End Sub
#End Region
#Region "Product Data tab"
    ''' <summary>
    ''' Resets the product fields to new-product defaults: Published and AllowCustomerReviews on,
    ''' the other flags off, and text and dates empty.
    ''' </summary>
    Public Sub ClearProductFields()
        With pnlProducts
            hdnProductID.Text = ""
            NameTextBox1.Text = ""
            ShortDescriptionTextBox.Text = ""
            fck1.HtmlContent = ""
            MetaTitleTextBox.Text = ""
            MetaDescriptionTextBox.Text = ""
            MetaKeywordsTextBox.Text = ""
            SENameTextBox.Text = ""
            CreatedOnDateTimePicker.Text = ""
            UpdatedOnDateTimePicker.Text = ""
            AdminCommentTextBox1.Text = ""
            ProductPictureIDTextbox.Text = ""
            PublishedCheckBox1.Checked = True
            chkACL.Checked = False
            AllowCustomerReviewsCheckBox.Checked = True
            ShowOnHomePageCheckBox.Checked = False
            DeletedCheckBox1.Checked = False
            lblConfirmProduct.Text = ""
        End With
        ' Rebinds the template choices after clearing.
        BindProductTemplateBox()
    End Sub
    Sub GetProductData()
        'Checked
        Dim listProduct As List(Of Product)
        ' The lookup is keyed by hdnProductID, which must be set before this call. If several
        ' products come back, the last one's values stay in the fields.
        listProduct = svcProduct.GetProductDataByProductID(hdnProductID.Text)
        lblConfirmProduct.Text = ""
        For Each p As Product In listProduct
            AdminCommentTextBox1.Text = p.AdminComment
            AllowCustomerReviewsCheckBox.Checked = p.AllowCustomerReviews
            cmbTemplate.SelectedValue = p.ProductTemplateId
            NameTextBox1.Text = p.Name
            ShortDescriptionTextBox.Text = p.ShortDescription
            MetaDescriptionTextBox.Text = p.MetaDescription
            MetaKeywordsTextBox.Text = p.MetaKeywords
            MetaTitleTextBox.Text = p.MetaTitle
            DeletedCheckBox1.Checked = p.Deleted
            chkACL.Checked = p.SubjectToAcl
            PublishedCheckBox1.Checked = p.Published
            ShowOnHomePageCheckBox.Checked = p.ShowOnHomePage
            CreatedOnDateTimePicker.Text = p.CreatedOnUtc
            UpdatedOnDateTimePicker.Text = p.UpdatedOnUtc
            RatingSumTextBox.Text = p.ApprovedRatingSum
            Dim ListPicture As List(Of Picture)
            ' Only the first picture's id is wanted. If the product has no picture, the id box
            ' shows 0.
            ListPicture = svcProduct.GetAllProductPictureDataByProductIDFirstOne(hdnProductID.Text)
            If ListPicture.Count > 0 Then
                For Each EachPicture As Picture In ListPicture
                    ProductPictureIDTextbox.Text = EachPicture.Id
                Next
            Else
                ProductPictureIDTextbox.Text = 0
            End If
            ' The full description is HTML and goes into the fck1 editor rather than a text box.
            fck1.HtmlContent = p.FullDescription
        Next
    End Sub
#End Region
End Class
