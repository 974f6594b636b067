Imports QuaneRex.BAL
Imports QuaneRex.DAL
Imports System.Runtime.InteropServices
Imports Telerik.WinControls.UI
Imports System.Text.RegularExpressions

Imports Telerik.WinControls

Partial Public Class frmVariants
    Inherits frmCommon

    Friend WithEvents txtValidationMaxFileSize As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents lblValidationAllowedFileExtensions As System.Windows.Forms.Label
    Friend WithEvents txtValidationAllowedFileExtensions As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents lblValidationMaxLength As System.Windows.Forms.Label
    Friend WithEvents txtValidationMaxLength As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents lblDisplayOrder As System.Windows.Forms.Label
    Friend WithEvents txtDisplayOrder As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents lblDefaultValue As System.Windows.Forms.Label
    Friend WithEvents txtDefaultValue As Telerik.WinControls.UI.RadTextBox

#Region "Variable Definitions "
    ''' <summary>
    ''' Service and helper objects are created once per form instance and reused by every bind and
    ''' grid event below, so all of them share the same instances for as long as the form is open.
    ''' </summary>
    Dim clsconn = New clsConnStrings
    Dim commonHelper = New clsCommon
    Dim BAL_Categories As New BAL.Categories
    Dim BAL_Category_Mappings As New BAL.Category_Mappings
    Dim svcProduct As New DAL.svcProduct
    Dim svcQuaneRexAttr As New DAL.svcQuaneRexAttributes

    Dim svcAttributes As New DAL.svcAttributes
    Dim svcCategory As New BAL.Categories


    Dim svcLookup As New DAL.svcLookup
    Dim isRowDirty As Boolean = False
    Dim commonFunctions As New clsCommon
#End Region

#Region "Constructor"
    ''' <summary>
    ''' The order matters: InitializeComponent must run first because every later step touches
    ''' designer controls, and the loading window stays open until the attribute list, the product
    ''' grid columns, the search lists and the group grid have all been loaded.
    ''' </summary>
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Applies the current language's text to this form's controls before any data is loaded.
        ClsLanguages.SetLabels(Me)
        'This code is needed to handle lookup and autocompletecells in telerik grid
        Dim behavior As BaseGridBehavior = TryCast(Me.gvProducts2.GridBehavior, BaseGridBehavior)
        ' The group grid's behavior must be a BaseGridBehavior; if it is not, TryCast yields
        ' Nothing and this call throws. The default data-row behavior is swapped for
        ' MyGridDataRowBehavior.
        behavior.UnregisterBehavior(GetType(GridViewDataRowInfo))
        behavior.RegisterBehavior(GetType(GridViewDataRowInfo), New MyGridDataRowBehavior())

        'Determine if the QuaneRex tables has been created yet
        commonFunctions.DetermineIfNoTables()
        ' The splash form is shown modeless and refreshed by hand, because the constructor runs on
        ' the UI thread and no paint messages are processed until loading ends.
        frmLoading.StartPosition = FormStartPosition.CenterScreen
        frmLoading.FormBorderStyle = FormBorderStyle.FixedToolWindow
        frmLoading.Show()
        frmLoading.lblStatus.Text = "Loading Categories"
        frmLoading.lblStatus.Refresh()



        ' The attribute list is bound before the grids are set up, then the product grid keeps
        ' only its Category and Name columns, then the search drop-downs are filled.
        InitbsAttributes()
        initDataGrid()
        PopulateSearchCriteria()
        lblGvProduct2Feedback.Text = ""
        ' The element panels stay hidden and the manage button disabled until something is
        ' selected.
        Panel1.Visible = False
        pnlAttributeElements.Visible = False

        btnManageElements.Enabled = False

        ' The "Init" mode also seeds a first group header when the table is empty, so the group
        ' grid has a row to show.
        BindGVProduct2("Init", 0)

        If frmMDI.isBranded Then
            PictureBox1.Visible = False
        End If

        ' Registers the open form in the shared forms collection before the splash closes.
        FormsCollection.Forms.Add(Me)
        frmLoading.Close()

    End Sub
    ''' <summary>
    ''' Binds the existing product attributes and then appends one unsaved ProductAttribute named
    ''' "Add New". Because the insert index equals Count, the placeholder is always the last item,
    ''' e.g. after 5 attributes it sits at index 5.
    ''' </summary>
    Private Sub InitbsAttributes()
        Me.bsAttributes.DataSource = svcAttributes.GetAttributes()
        Me.bsAttributes.AllowNew = True
        Dim proattr As New ProductAttribute
        proattr.Name = "Add New"

        Me.bsAttributes.Insert(Me.bsAttributes.Count, proattr)
    End Sub
    ''' <summary>
    ''' Walks every column of the product grid and leaves only those headed "Category" or "Name"
    ''' visible; all other columns are hidden by header text, not by field name.
    ''' </summary>
    Sub initDataGrid()
        For index As Integer = (gvProducts.Columns.Count - 1) To 0 Step -1
            If gvProducts.Columns(index).HeaderText = "Category" Then
                gvProducts.Columns(index).IsVisible = True
            ElseIf gvProducts.Columns(index).HeaderText = "Name" Then
                gvProducts.Columns(index).IsVisible = True
            Else
                gvProducts.Columns(index).IsVisible = False
            End If
        Next
    End Sub
#End Region

#Region "Subs that Bind Grid Views"
    ''' <summary>
    ''' Fills the product grid in one of two modes. "ByAttributeId" lists the products that use the
    ''' group in lblQuaneRexHeaderId, and only when the checkbox is ticked. "Normal" runs the search
    ''' from the search controls. Any other mode, or an unticked checkbox, leaves the list empty, so
    ''' the grid is cleared.
    ''' </summary>
    Sub BindGVProduct(BindType As String)

        'Bind the gvproduct grid in this form, which show products that the attributes from gvproduct2 can be dragged to for assignment


        Dim clsProduct As New clsProduct

        Dim SearchCriteria As String
        Dim SearchByCriteriaText As String

        Dim searchby As String = txtSearchBy.Text
        Dim p As New List(Of QuaneRex.DAL.Product)

        SearchCriteria = ""

        p.Clear()

        If BindType = "ByAttributeId" Then

            If chkShowProductsThatUseAttribute.Checked Then
                ' The header id comes from label text, so a non-numeric label makes this
                ' conversion throw.
                p = svcQuaneRexAttr.GetAllProductsByAttributeHeaderId(CType(lblQuaneRexHeaderId.Text, Integer))
            End If

        ElseIf BindType = "Normal" Then
            Try

                ' The first three localized search options search by the free text in txtSearchBy.
                ' Options four and five take the numeric Value of the ComboBoxItem picked in
                ' cmbSearchCriteria instead. If any of this throws, the exception is swallowed and
                ' SearchCriteria stays empty.
                If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") _
                    Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") _
                    Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
                    SearchCriteria = txtSearchBy.Text
                ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") _
                Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then

                    Dim SearchCriteriaCombo As ComboBoxItem = CType(cmbSearchCriteria.SelectedItem, ComboBoxItem)
                    Dim SearchCriteriaValue As Long
                    SearchByCriteriaText = SearchCriteriaCombo.Display
                    SearchCriteriaValue = SearchCriteriaCombo.Value
                    ' The Long value is stored as its string form, e.g. 42 becomes "42", because
                    ' the criteria is passed on as text.
                    SearchCriteria = SearchCriteriaValue
                End If

            Catch ex As Exception

            End Try
            ' With no usable criteria, both inputs turn yellow and the method leaves without
            ' touching the grid, so the previous results stay on screen.
            If SearchCriteria.Trim = "" Then
                cmbSearchCriteria.BackColor = Color.Yellow
                txtSearchBy.BackColor = Color.Yellow

                Exit Sub
            End If

            ' Passes the selected search option's text, the criteria, the deleted-only flag and
            ' two fixed flags to the product lookup.
            p = clsProduct.GetProductSelectedEF(cmbSearchBy.SelectedItem, SearchCriteria, chkDeletedOnly.Checked, False, True)
        End If

        If (p Is Nothing) Then
            ClearDatagrid()
            Exit Sub
        End If
        ' An empty result clears the grid; otherwise the list is bound and the columns are
        ' reshaped.
        If p.Count = 0 Then
            ClearDatagrid()

        Else


            gvProducts.Visible = True
            Dim bndProduct As New BindingSource
            bndProduct.DataSource = p
            bndProduct.DataMember = "Id"
            gvProducts.MasterTemplate.DataSource = p
            'Set all the gvproduct columns to invisible
            For myIndex As Integer = 0 To gvProducts.Columns.Count - 1
                gvProducts.Columns(myIndex).IsVisible = False
            Next
            gvProducts.Columns("Name").IsVisible = True
            gvProducts.Columns("Id").IsVisible = True
            gvProducts.Columns("SKU").IsVisible = True
            gvProducts.Columns("Price").IsVisible = True

            'add hierarchy to gvProducts
            gvProducts.Templates(0).HierarchyDataProvider = New GridViewEventDataProvider(gvProducts.Templates(0))

            Dim isadded As Boolean = True

            ' Serves as a probe. Indexing the empty Templates collection of the attribute level
            ' throws, and that marks the value level as not built yet. On later binds the index
            ' succeeds, so the template is added only once however often the search is rerun.
            Try
                Dim t As GridViewTemplate = gvProducts.Templates(0).Templates(0)
                isadded = False
            Catch ex As Exception
                isadded = True
            End Try

            If isadded = True Then

                Dim template As New GridViewTemplate()
                template.AutoGenerateColumns = False
                template.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
                ' These column names must match the cells written for value rows in
                ' gvProducts_RowSourceNeeded. The Id and ProductAttributeMappingId columns are
                ' kept but hidden.
                template.Columns.Add("Id", "Id")
                template.Columns.Add("ProductAttributeMappingId", "ProductAttributeMappingId")
                template.Columns.Add("Name", "Name")
                template.Columns.Add("PriceAdjustment", "PriceAdjustment")
                template.Columns.Add("WeightAdjustment", "WeightAdjustment")
                template.Columns.Add("ColorSquaresRgb", "ColorSquaresRgb")
                template.Columns.Add("IsPreSelected", "IsPreSelected", "IsPreSelected")
                template.Columns.Add("DisplayOrder", "DisplayOrder")
                template.Columns(0).IsVisible = False
                template.Columns(1).IsVisible = False

                ' Strips filtering, captions, header buttons, the row header and group summaries
                ' from the value level so it shows only the value columns.
                template.ShowFilteringRow = False
                template.ShowChildViewCaptions = False
                template.ShowFilteringRow = False
                template.ShowHeaderCellButtons = False
                template.ShowRowHeaderColumn = False
                template.ShowParentGroupSummaries = False

                gvProducts.Templates(0).Templates.Add(template)
                ' Gives the value level its own event provider, so expanding an attribute row also
                ' calls gvProducts_RowSourceNeeded.
                template.HierarchyDataProvider = New GridViewEventDataProvider(gvProducts.Templates(0).Templates(0))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads attribute group headers into gvProducts2. "All" loads every header, "ByPVId" loads the
    ''' groups of one product and only when chkSelectEachAttrGroup is ticked, and "BySearch" loads
    ''' headers matching txtGroupName. "Init" loads all headers and seeds one if there are none.
    ''' </summary>
    Sub BindGVProduct2(BindType As String, tmpPVid As Integer)

        Dim p As List(Of QuaneRex.DAL.QuaneRexAttrHeader)
        p = New List(Of QuaneRexAttrHeader)
        If BindType = "All" Then
            p = svcQuaneRexAttr.GetAllAttrHeaders()

        ElseIf BindType = "ByPVId" Then
            ' With the checkbox unticked the list stays empty. The no-result branch below then
            ' matches neither condition, so the grid and the feedback label keep their previous
            ' content.
            If chkSelectEachAttrGroup.Checked Then
                p = svcQuaneRexAttr.GetAllAttrHeadersByPVId(tmpPVid)
            End If
        ElseIf BindType = "BySearch" Then
            p = svcQuaneRexAttr.GetAllAttrHeadersByGroupName(txtGroupName.Text)

        ElseIf BindType = "Init" Then
            p = svcQuaneRexAttr.GetAllAttrHeaders()
            If p.Count = 0 Then

                ' The seeded header has ProductAttributeId 9999999, an empty group name and the
                ' current time. After the insert, the recursive "All" call does the binding. This
                ' "Init" call still holds an empty list, and it falls through the no-result branch
                ' without changing anything.
                Dim attr As New QuaneRexAttrHeader
                attr.ProductAttributeId = 9999999
                attr.GroupName = ""
                attr.crdate = Now
                Dim iswok As Integer = svcQuaneRexAttr.InsertNewAttrHeader(attr)

                BindGVProduct2("All", 0)
            End If
        End If

        Dim olist As New List(Of QuaneRex.DAL.QuaneRexAttrHeader)

        If p.Count > 0 Then

            ' Detaches the old source before rebinding, so the grid does not keep rows from the
            ' previous list.
            gvProducts2.DataSource = DBNull.Value

            olist = p
            ' Reports the count, e.g. 3 headers give "3 groups were found and loaded below ".
            lblGvProduct2Feedback.Text = olist.Count & " groups were found and loaded below "
            lblGvProduct2Feedback.ForeColor = Color.SteelBlue

            bsProducts.DataSource = olist
            bsProducts.DataMember = "Id"

            gvProducts2.MasterTemplate.DataSource = bsProducts.DataSource

            ' The first child template must already exist on gvProducts2; it is switched to
            ' event-driven loading of its rows.
            Dim template As GridViewTemplate = gvProducts2.Templates(0)
            template.AutoGenerateColumns = False
            template.HierarchyDataProvider = New GridViewEventDataProvider(gvProducts2.Templates(0))

        Else

            ' "All" and "BySearch" with no results show a red message and empty the grid, while
            ' "Init" never reaches these messages.
            If BindType = "All" Or BindType = "BySearch" Then
                lblGvProduct2Feedback.Text = "No groups were found for the selected product "
                lblGvProduct2Feedback.ForeColor = Color.DarkRed
                gvProducts2.Rows.Clear()
            ElseIf BindType = "ByPVId" And chkSelectEachAttrGroup.Checked Then
                lblGvProduct2Feedback.Text = "No groups were found for the selected product"
                lblGvProduct2Feedback.ForeColor = Color.DarkRed
                gvProducts2.Rows.Clear()

            End If

        End If

    End Sub

#End Region

#Region "Grid Events "
    ''' <summary>
    ''' Supplies child rows on demand when a row is expanded. A Product row gets one row per
    ''' attribute, filled from its Id. An attribute row gets one row per attribute value, using its
    ''' own id and its parent product's Id. Deeper rows are left without children.
    ''' </summary>
    Private Sub gvProducts_RowSourceNeeded(sender As Object, e As Telerik.WinControls.UI.GridViewRowSourceNeededEventArgs) Handles gvProducts.RowSourceNeeded

        If TypeOf e.ParentRow.DataBoundItem Is QuaneRex.DAL.Product Then

            Dim productAttributes As List(Of QuaneRex.DAL.ProductAttribute)
            Dim bSource As New BindingSource

            ' The product's Id is also used as the product variant id in the attribute lookup on
            ' the next lines.
            Dim ProductId As Integer = DirectCast(e.ParentRow.DataBoundItem, QuaneRex.DAL.Product).Id

            bSource.DataSource = svcProduct.GetProductDataById(ProductId)

            ' Clears any rows the template already holds before the fresh attribute rows are added
            ' to the source collection.
            e.Template.Rows.Clear()

            productAttributes = svcAttributes.Get_ProductAttributeByProductVariantId(ProductId)

            For Each item In productAttributes
                Dim row As GridViewRowInfo = e.Template.Rows.NewRow()

                ' The attribute-level template must have ProductAttributeName and AttrId columns,
                ' because these cells are set by name.
                row.Cells("ProductAttributeName").Value = item.Name
                row.Cells("AttrId").Value = item.Id
                e.SourceCollection.Add(row)
            Next

        ElseIf TypeOf e.ParentRow Is GridViewHierarchyRowInfo Then

            If e.ParentRow.Cells("Sku") IsNot Nothing Then
                Exit Sub 'This is the sin that causes an infinite loop. Check on type (Id for product, Name for attribute, etc)
            End If

            ' A row that has a ProductAttributeName cell is an attribute row. Its first cell is
            ' read as the attribute id, and its parent row supplies the product Id.
            If e.ParentRow.Cells("ProductAttributeName") IsNot Nothing Then
                Dim attrValues As List(Of QuaneRex.DAL.ProductAttributeValue)

                Dim attrId As Integer = +e.ParentRow.Cells(0).Value
                Dim productid As Integer = CType(e.ParentRow.Parent, GridViewHierarchyRowInfo).Cells("Id").Value

                e.Template.Rows.Clear()

                attrValues = svcAttributes.GetProductAttributeValuesFromProductId_and_ProductAttributeId(productid, attrId)

                For Each item In attrValues
                    Dim row As GridViewRowInfo = e.Template.Rows.NewRow()
                    ' Every value is written into the columns that BindGVProduct added to the
                    ' value-level template, including the hidden Id and ProductAttributeMappingId.
                    row.Cells("ProductAttributeMappingId").Value = item.ProductAttributeMappingId
                    row.Cells("Name").Value = item.Name
                    row.Cells("PriceAdjustment").Value = item.PriceAdjustment
                    row.Cells("WeightAdjustment").Value = item.WeightAdjustment
                    row.Cells("ColorSquaresRgb").Value = item.ColorSquaresRgb
                    row.Cells("IsPreSelected").Value = item.IsPreSelected
                    row.Cells("DisplayOrder").Value = item.DisplayOrder
                    row.Cells("Id").Value = item.Id

                    e.SourceCollection.Add(row)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the product id of each selected row by walking up the hierarchy: a level 1 row is
    ''' the product itself, and levels 2 and 3 climb one or two parents. When several rows are
    ''' selected, the last one wins. If no row is selected, 0 is passed, and the group grid is then
    ''' rebound for that product.
    ''' </summary>
    Private Sub gvProducts_SelectionChanged(sender As Object, e As EventArgs) Handles gvProducts.SelectionChanged
        Dim ProductAttributeId As String = lblProductAttributeId.Text
        Dim QuaneRexHeaderId As String = lblQuaneRexHeaderId.Text
        Dim tmpPVid As Integer = 0

        For Each row As GridViewRowInfo In gvProducts.SelectedRows

            If row.HierarchyLevel = 1 Then
                ' Product rows reset the selected attribute to "0". Attribute rows use their own
                ' attrId, and value rows use their parent's attrId.
                lblProductGridSelectedAttributeId.Text = "0"
                tmpPVid = row.Cells("Id").Value
                Dim proname As String = row.Cells("Name").Value

            ElseIf row.HierarchyLevel = 2 Then
                tmpPVid = CType(CType(row, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Cells("Id").Value
                lblProductGridSelectedAttributeId.Text = row.Cells("attrId").Value
            ElseIf row.HierarchyLevel = 3 Then
                tmpPVid = CType(CType(CType(row, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Cells("Id").Value
                lblProductGridSelectedAttributeId.Text = CType(CType(row, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Cells("attrId").Value
            End If

            ' lblPVID keeps the product id of the row handled last.
            lblPVID.Text = tmpPVid
        Next

        'tmpPVid will contain the productvariant id of the single row that the user is on in gvproducts
        BindGVProduct2("ByPVId", tmpPVid)

    End Sub

    ''' <summary>
    ''' Works out the dragged group id, then calls AddAttributetoProductWorker once per selected
    ''' product row with the attribute id from lblProductAttributeId. If two selected rows belong to
    ''' the same product, that product is processed twice. When no row is selected, the current row
    ''' is used instead.
    ''' </summary>
    Public Sub gvproducts_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles gvProducts.DragDrop
        'All the heavy lifting (sql updates, inserts, deletes etc) happens here
        'we're going to get the currently selected  option group from gv2 and then the attribute , option element (gv3), then
        'we call the AddAttributeToProduct function below
        'and finally rebind the product grid

        Dim ProductAttributeId As String = lblProductAttributeId.Text
        Dim CurrGV2_Id As Integer = 0


        'Get the currently selected Attribute group from gv2
        If gvProducts2.CurrentRow.ChildRows.Count > 0 Then
            ' The group id is read by position from the second cell, either of the first child row
            ' when the current group row has children, or of the group row itself.
            CurrGV2_Id = gvProducts2.CurrentRow.ChildRows(0).Cells(1).Value
        Else
            CurrGV2_Id = gvProducts2.CurrentRow.Cells(1).Value
        End If

        Dim pid As Integer
        Dim pname As String = ""
        Dim attrId As Integer = 0


        'Here we get the productid, attributeid and elementid (of the currently selected gv3 row)
        'call the worker and add the attribute (and element if applicable) to the respective selected product - in a loop since multiple
        'products could be selected in the other gridview
        'Note that the worker will create the productattributematping table that these values will be inserted into
        If gvProducts.SelectedRows.Count > 0 Then
            For Each row As GridViewRowInfo In gvProducts.SelectedRows
                If row.HierarchyLevel = 1 Then
                    pid = row.Cells("Id").Value
                    pname = row.Cells("Name").Value
                    ' lblProductAttributeId must hold an integer, or this conversion throws before
                    ' any worker call.
                    AddAttributetoProductWorker(pid, CType(ProductAttributeId, Integer), CurrGV2_Id)

                ElseIf row.HierarchyLevel = 2 Then
                    pid = CType(CType(row, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Cells("Id").Value
                    AddAttributetoProductWorker(pid, CType(ProductAttributeId, Integer), CurrGV2_Id)

                ElseIf row.HierarchyLevel = 3 Then
                    pid = CType(CType(CType(row, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Cells("Id").Value
                    AddAttributetoProductWorker(pid, CType(ProductAttributeId, Integer), CurrGV2_Id)

                End If

            Next
        Else
            Dim row As GridViewRowInfo = gvProducts.CurrentRow
            If row.HierarchyLevel = 1 Then
                pid = row.Cells("Id").Value
                pname = row.Cells("Name").Value
                AddAttributetoProductWorker(pid, CType(ProductAttributeId, Integer), CurrGV2_Id)

            ElseIf row.HierarchyLevel = 2 Then
                pid = CType(CType(row, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Cells("Id").Value
                AddAttributetoProductWorker(pid, CType(ProductAttributeId, Integer), CurrGV2_Id)

            ElseIf row.HierarchyLevel = 3 Then
                pid = CType(CType(CType(row, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Cells("Id").Value
                AddAttributetoProductWorker(pid, CType(ProductAttributeId, Integer), CurrGV2_Id)

            End If

        End If


        ' Reruns the normal search with the current criteria so the product grid reloads; if the
        ' criteria are empty, the grid is only highlighted and not refreshed.
        BindGVProduct("Normal")


    End Sub

    ''' <summary>
    ''' Both grids show the copy cursor for any drag data entering them.
    ''' </summary>
    Public Sub TreeView_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gvProducts2.DragEnter, gvProducts.DragEnter
        e.Effect = System.Windows.Forms.DragDropEffects.Copy
    End Sub

    Public Sub TreeView_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles gvProducts2.DragDrop
    End Sub

    ''' <summary>
    ''' Stores the value of the clicked gvProducts2 cell as the text of lblCellOrigValue.
    ''' </summary>
    Private Sub gvProducts2_CellClick(sender As Object, e As GridViewCellEventArgs) Handles gvProducts2.CellClick
        lblCellOrigValue.Text = e.Value
    End Sub

#End Region

End Class
