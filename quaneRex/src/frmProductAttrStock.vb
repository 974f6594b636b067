' Lets a user search products in one of five modes, expand a product into its variants, and pick a
' variant to see one editable grid row per attribute-value combination, with its stock quantity
' and ERP item. btnGetProducts_Click resets state and calls BindProductsToDataGridView.
' gvProducts_RowSourceNeeded fills a product's child rows when it is expanded. Choosing a child
' row calls GetAttrsBySku, which builds the 37 gvAttr columns, adds rows, reads stock through
' GetStockQty and then hides unused attribute groups. The eight blnAttrNShown flags are shared
' state: InitGridBools must clear them, and the columns, before each fill. Editing a cell saves
' the row through gvAttr_CellEndEdit, which inserts or updates a combination depending on the
' hidden combination id.
Imports System.Data.SqlClient
Imports System.XML
Imports System.Drawing.Image
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports QuaneRex.DAL
Imports quaneRex.WinFckEditor
Public Class frmProductAttrStock
    Inherits quaneRex.frmCommon
    Dim clsconn As New clsConnStrings
    Dim gblNow As DateTime = Date.Now
    Dim fck1 As New FckEditor
    Dim fck2 As New FckEditor
    ''' <summary>
    ''' Set once in the constructor from a setting, and True when reading that setting throws.
    ''' </summary>
    Dim gblMediaStoreInDb As Boolean
    Dim settingsCommon As New clsCommon
    Dim myImageDir As String = AppDomain.CurrentDomain.BaseDirectory & "WebSiteImages\"
    Dim tblProduct As New List(Of QuaneRex.DAL.Product)
    Dim svcProduct As New QuaneRex.DAL.svcProduct
    Dim svcLookup As New QuaneRex.DAL.svcLookup
    Dim svcCategory As New QuaneRex.BAL.Categories
    Dim svcLanguage As New QuaneRex.DAL.svcLanguage
    Dim svcAttr As New QuaneRex.DAL.svcAttributes
    ''' <summary>
    ''' Slot flags. A flag is set when any row added since the last InitGridBools has a non-zero
    ''' attribute id in that slot. HideGridColumnsNotShown hides the groups whose flag is still
    ''' False. CreateSortedAttributeList reads only the slots whose flag is True.
    ''' </summary>
    Dim blnAttr1Shown As Boolean = False
    Dim blnAttr2Shown As Boolean = False
    Dim blnAttr3Shown As Boolean = False
    Dim blnAttr4Shown As Boolean = False
    Dim blnAttr5Shown As Boolean = False
    Dim blnAttr6Shown As Boolean = False
    Dim blnAttr7Shown As Boolean = False
    Dim blnAttr8Shown As Boolean = False
    ''' <summary>
    ''' A second clsCommon instance, used only for DetermineIfNoTables. Settings are read through
    ''' settingsCommon.
    ''' </summary>
    Dim clscommon As New clsCommon

    ''' <summary>
    ''' InitializeComponent must run first, because every later call here touches designer controls.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        clscommon.DetermineIfNoTables()
        Try
            ' With Option Strict off, the setting's value is converted to Boolean. A value that
            ' cannot be converted throws and lands in the fallback.
            gblMediaStoreInDb = settingsCommon.GetSettings("Media.Images.StoreInDB")
        Catch ex As Exception
            gblMediaStoreInDb = True
        End Try
        ' Order matters: the grid columns are set up and the search modes are filled before
        ' SetLabels localizes the form's controls.
        resizeForm()
        initDataGrid()
        PopulateSearchCriteria()

        ClsLanguages.SetLabels(Me)

    End Sub
    ''' <summary>
    ''' Docks both split panels to fill the form and hides the product grid until a search returns
    ''' rows.
    ''' </summary>
    Sub resizeForm()
        Dim desktop As Rectangle = Screen.PrimaryScreen.WorkingArea

        SplitPanel1.Dock = DockStyle.Fill
        gvProducts.Visible = False
        SplitPanel1.Dock = DockStyle.Fill
        SplitPanel2.Dock = DockStyle.Fill

    End Sub
    ''' <summary>
    ''' Adds five localized mode texts in a fixed order. Other methods recognise a mode by comparing
    ''' against these same lookups, so the keys must stay in step. Selecting index 0 means a mode is
    ''' chosen before the first search.
    ''' </summary>
    Sub PopulateSearchCriteria()
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", ""))
        cmbSearchBy.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Modes are matched by their localized text, not by index. A lookup that returns different
    ''' text than it did in PopulateSearchCriteria matches no branch, and the inputs stay as they
    ''' were. Modes 1 to 3 use the free-text box. Modes 4 and 5 swap in a drop-down of categories or
    ''' manufacturers.
    ''' </summary>
    Private Sub cmbSearchBy_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbSearchBy.SelectedIndexChanged
        Dim myText
        ' Clears any input and removes the yellow highlight left by a blank search.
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
            'Get list of categories
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            Dim categoryBAL = svcCategory.GetDataOrderByActiveOnly
            For Each category In categoryBAL
                ' A category with an empty parent name is shown alone. Otherwise the parent is
                ' appended, so "Shirts" under "Clothing" shows as "Shirts (Clothing)".
                If category.ParentCategoryName = "" Then
                    myText = category.Name
                Else
                    myText = category.Name & " (" & category.ParentCategoryName & ")"
                End If

                ' Each item carries display text and an id. ValueMember and DisplayMember below
                ' name those two properties of ComboBoxItem.
                cmbSearchCriteria.Items.Add(New ComboBoxItem(myText, category.Id))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            'Get list of Manufacturers
            Dim manufacturer As QuaneRex.DAL.Manufacturer
            Dim manufacturerDAL = svcLookup.GetManufacturerActiveOnly
            For Each manufacturer In manufacturerDAL
                cmbSearchCriteria.Items.Add(New ComboBoxItem(manufacturer.Name, manufacturer.Id))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        End If
    End Sub

    ''' <summary>
    ''' Walks the designer columns and keeps only those headed exactly "Category" or "Name" visible.
    ''' The match is on header text and is case-sensitive.
    ''' </summary>
    Sub initDataGrid()
        For idx As Integer = gvProducts.Columns.Count - 1 To 0 Step -1
            If gvProducts.Columns.Item(idx).HeaderText = "Category" Then
                gvProducts.Columns.Item(idx).IsVisible = True
            ElseIf gvProducts.Columns.Item(idx).HeaderText = "Name" Then
                gvProducts.Columns.Item(idx).IsVisible = True
            Else
                gvProducts.Columns.Item(idx).IsVisible = False
            End If
        Next

    End Sub
    ''' <summary>
    ''' Hides the grid rather than unbinding it, so the old rows stay bound until the next
    ''' successful search rebinds.
    ''' </summary>
    Sub ClearDatagrid()
        gvProducts.Visible = False
    End Sub
    ''' <summary>
    ''' Turns the active mode into one criteria string, rejects a blank one, and binds the matching
    ''' products as master rows.
    ''' </summary>
    Sub BindProductsToDataGridView()
        Dim clsProduct As New clsProduct

        Dim productlist As New List(Of QuaneRex.DAL.Product)
        Dim searchtext As String = txtSearchBy.Text
        Dim searchcriteria As String = ""
        ' Any exception, for example when no drop-down item is selected so itm is Nothing, leaves
        ' searchcriteria empty. The blank-criteria branch below then handles it.
        Try
            If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Or
                cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Or
                cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
                searchcriteria = txtSearchBy.Text
            ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Or
             cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
                Dim itm As ComboBoxItem = CType(cmbSearchCriteria.SelectedItem, ComboBoxItem)
                Dim myDisplay As String = itm.Display
                ' The id goes through Long and then to String, so an item with id 42 yields the
                ' criteria "42".
                Dim myValue As Long = itm.Value
                searchcriteria = myValue
            End If

        Catch EX As Exception
        End Try

        ' Blank or whitespace-only criteria highlights both inputs in yellow and leaves the grid
        ' untouched.
        If searchcriteria.Trim = "" Then
            cmbSearchCriteria.BackColor = Color.Yellow
            txtSearchBy.BackColor = Color.Yellow
            Exit Sub
        End If

        ' Passes the localized mode text itself, the criteria, and whether only deleted products
        ' are wanted.
        productlist = clsProduct.GetProductSelectedEF(cmbSearchBy.SelectedItem, searchcriteria, chkDeletedOnly.Checked)
        ' Both a Nothing result and an empty list end with the grid hidden.
        If productlist Is Nothing Then
            ClearDatagrid()
            Exit Sub
        End If
        If productlist.Count = 0 Then
            ClearDatagrid()
        Else

            gvProducts.Visible = True
            Dim bindingSource1 As New BindingSource()
            bindingSource1.DataSource = productlist
            bindingSource1.DataMember = "Id"
            ' The grid is bound straight to the product list. After binding, every column is
            ' hidden and then only Name is shown, which overrides the Category column that
            ' initDataGrid left visible.
            gvProducts.MasterTemplate.DataSource = productlist
            For idx As Integer = 0 To gvProducts.Columns.Count - 1
                gvProducts.Columns(idx).IsVisible = False
            Next

            gvProducts.Columns("Name").IsVisible = True

            'Setup the child template, hook up the DataProvider
            gvProducts.Templates(0).HierarchyDataProvider = New GridViewEventDataProvider(gvProducts.Templates(0))
        End If

    End Sub

    ''' <summary>
    ''' Fires for both product and variant rows. Only a variant row, which has a SKU cell and a
    ''' parent row, loads the attribute grid and updates the hidden id boxes.
    ''' </summary>
    Private Sub gvProducts_CurrentRowChanged(sender As Object, e As Telerik.WinControls.UI.CurrentRowChangedEventArgs) Handles gvProducts.CurrentRowChanged
        Dim rowInfo As GridViewRowInfo = e.CurrentRow
        Dim masterId As String
        Dim childId As String
        If Not (e.CurrentRow.Cells("id") Is Nothing) Then
            masterId = e.CurrentRow.Cells("id").Value
        Else
            masterId = 0
        End If

        ' The code relies on Cells("SKU") being Nothing for product rows, which lack that column.
        ' Those rows only end with childId = 0.
        If Not (e.CurrentRow.Cells("SKU") Is Nothing) Then
            If TypeOf e.CurrentRow.Parent Is GridViewRowInfo Then
                Dim parent As GridViewRowInfo = e.CurrentRow.Parent
                ' A variant without a SKU shows an error and returns, leaving the previous
                ' attribute grid and hidden ids as they were.
                If e.CurrentRow.Cells("SKU").Value Is Nothing Then
                    MessageBox.Show("Please assign a SKU using Products --> Edit Products.  You must assign a SKU number to this item to maintain stock levels and/or associate an ERP Item Number.", "ERROR")
                    Exit Sub
                End If
                ' The product id comes from the parent row, and the variant id from the child's
                ' ProductVariantId cell. Both are kept in the hidden text boxes.
                masterId = CType(parent.Cells("id").Value, String)
                Me.hdnproductId.Text = masterId
                childId = e.CurrentRow.Cells("Productvariantid").Value
                Me.hdnProductVariantid.Text = childId
                ' Flags and columns are cleared before the rows, so SetUpGridColumns rebuilds the
                ' layout. Errors during the lookup are swallowed, which can leave the grid partly
                ' filled.
                Try
                    InitGridBools()
                    gvAttr.Rows.Clear()
                    GetAttrsBySku(e.CurrentRow.Cells("Sku").Value)
                Catch ex As Exception

                End Try

            End If


        Else
            childId = 0
        End If
    End Sub


    ''' <summary>
    ''' Called when a product row needs its children. It loads that product's variants and adds one
    ''' child row per variant.
    ''' </summary>
    Private Sub gvProducts_RowSourceNeeded(sender As Object, e As Telerik.WinControls.UI.GridViewRowSourceNeededEventArgs) Handles gvProducts.RowSourceNeeded
        Dim bindingSource1 As New BindingSource()
        ' DataBoundItem is a Product because the master template is bound to a List(Of Product).
        Dim intProductId As Int32 = CType(e.ParentRow.DataBoundItem, Product).Id
        bindingSource1.DataSource = svcProduct.GetAllVariantsByProductID(intProductId)

        ' Reads back the same list the service returned, so the binding source only serves as a
        ' holder here.
        Dim tblPvar As List(Of ProductVariant) = bindingSource1.DataSource

        e.Template.Rows.Clear()
        For Each ivar As ProductVariant In tblPvar
            Dim itemRow As GridViewRowInfo = e.Template.Rows.NewRow()
            itemRow.Cells("SKU").Value = ivar.Sku
            itemRow.Cells("Price").Value = ivar.Price
            itemRow.Cells("Name").Value = ivar.Name
            itemRow.Cells("Description").Value = ivar.Description
            ' This cell is what gvProducts_CurrentRowChanged later stores as the selected variant
            ' id.
            itemRow.Cells("ProductVariantId").Value = ivar.Id
            e.SourceCollection.Add(itemRow)
        Next

    End Sub

    ''' <summary>
    ''' Resets the attribute grid and both hidden ids to 0 before searching, so a variant chosen
    ''' from an earlier result is not left showing.
    ''' </summary>
    Private Sub btnGetProducts_Click(sender As System.Object, e As System.EventArgs) Handles btnGetProducts.Click
        ClearDatagrid()

        InitGridBools()
        gvAttr.Rows.Clear()
        Me.hdnproductId.Text = 0
        Me.hdnProductVariantid.Text = 0
        BindProductsToDataGridView()
    End Sub

    ''' <summary>
    ''' Maps the variant's attributes and passes the names of the first one to eight, in list order,
    ''' to Get_AttrCombinations. Each returned combination becomes one gvAttr row.
    ''' </summary>
    Private Sub GetAttrsBySku(sku As String)
        Dim attrList As List(Of clsPVAVMap) = svcAttr.Get_PVAVMapBySKU(sku)
        Dim rowInfo As Telerik.WinControls.UI.GridViewDataRowInfo
        Dim cnt As Integer = 0
        Dim attrcombo As New List(Of clsAttrCombination)

        ' With zero attributes, or more than eight, attrcombo stays empty. Columns are still set
        ' up and hidden, but no rows are added.
        If attrList.Count = 0 Then
        ElseIf attrList.Count = 1 Then
            attrcombo = svcAttr.Get_AttrCombinations(sku, attrList.Item(0).AttributeName)

        ElseIf attrList.Count = 2 Then
            attrcombo = svcAttr.Get_AttrCombinations(sku, attrList.Item(0).AttributeName,
                                                      attrList.Item(1).AttributeName)
        ElseIf attrList.Count = 3 Then
            attrcombo = svcAttr.Get_AttrCombinations(sku, attrList.Item(0).AttributeName,
                                                      attrList.Item(1).AttributeName,
                                                      attrList.Item(2).AttributeName)
        ElseIf attrList.Count = 4 Then
            attrcombo = svcAttr.Get_AttrCombinations(sku, attrList.Item(0).AttributeName,
                                                      attrList.Item(1).AttributeName,
                                                      attrList.Item(2).AttributeName,
                                                      attrList.Item(3).AttributeName)
        ElseIf attrList.Count = 5 Then
            attrcombo = svcAttr.Get_AttrCombinations(sku, attrList.Item(0).AttributeName,
                                                      attrList.Item(1).AttributeName,
                                                      attrList.Item(2).AttributeName,
                                                      attrList.Item(3).AttributeName,
                                                      attrList.Item(4).AttributeName)
        ElseIf attrList.Count = 6 Then
            attrcombo = svcAttr.Get_AttrCombinations(sku, attrList.Item(0).AttributeName,
                                                      attrList.Item(1).AttributeName,
                                                      attrList.Item(2).AttributeName,
                                                      attrList.Item(3).AttributeName,
                                                      attrList.Item(4).AttributeName,
                                                      attrList.Item(5).AttributeName)
        ElseIf attrList.Count = 7 Then
            attrcombo = svcAttr.Get_AttrCombinations(sku, attrList.Item(0).AttributeName,
                                                      attrList.Item(1).AttributeName,
                                                      attrList.Item(2).AttributeName,
                                                      attrList.Item(3).AttributeName,
                                                      attrList.Item(4).AttributeName,
                                                      attrList.Item(5).AttributeName,
                                                      attrList.Item(6).AttributeName)
        ElseIf attrList.Count = 8 Then
            attrcombo = svcAttr.Get_AttrCombinations(sku, attrList.Item(0).AttributeName,
                                                      attrList.Item(1).AttributeName,
                                                      attrList.Item(2).AttributeName,
                                                      attrList.Item(3).AttributeName,
                                                      attrList.Item(4).AttributeName,
                                                      attrList.Item(5).AttributeName,
                                                      attrList.Item(6).AttributeName,
                                                      attrList.Item(7).AttributeName)
        End If
        ' Columns are created only when the grid has none. When btnShowAll_Click fills several
        ' SKUs, they all share the columns made on the first call.
        SetUpGridColumns()

        For Each myCombo As clsAttrCombination In attrcombo
            rowInfo = New Telerik.WinControls.UI.GridViewDataRowInfo(Me.gvAttr.MasterView)

            ' Cell indices follow the SetUpGridColumns layout. Slot n uses columns 4n-3 to 4n for
            ' map id, attribute name, value id and value name, so slot 3 uses 9 to 12. Column 35
            ' is hdnPVID.
            rowInfo.Cells(0).Value = myCombo.SKU
            rowInfo.Cells(35).Value = myCombo.PVID
            ' An attribute id of 0 marks an unused slot. Its cells stay empty, and this row does
            ' not set the flag.
            If myCombo.AttrId1 <> 0 Then
                rowInfo.Cells(1).Value = myCombo.PVAVMapId1
                rowInfo.Cells(2).Value = myCombo.AttrName1
                rowInfo.Cells(3).Value = myCombo.AttrValueId1
                rowInfo.Cells(4).Value = myCombo.AttrValueName1
                blnAttr1Shown = True
            End If
            If myCombo.AttrId2 <> 0 Then
                rowInfo.Cells(5).Value = myCombo.PVAVMapId2
                rowInfo.Cells(6).Value = myCombo.AttrName2
                rowInfo.Cells(7).Value = myCombo.AttrValueId2
                rowInfo.Cells(8).Value = myCombo.AttrValueName2
                blnAttr2Shown = True
            End If

            If myCombo.AttrId3 <> 0 Then
                rowInfo.Cells(9).Value = myCombo.PVAVMapId3
                rowInfo.Cells(10).Value = myCombo.AttrName3
                rowInfo.Cells(11).Value = myCombo.AttrValueId3
                rowInfo.Cells(12).Value = myCombo.AttrValueName3
                blnAttr3Shown = True
            End If
            If myCombo.AttrId4 <> 0 Then
                rowInfo.Cells(13).Value = myCombo.PVAVMapId4
                rowInfo.Cells(14).Value = myCombo.AttrName4
                rowInfo.Cells(15).Value = myCombo.AttrValueId4
                rowInfo.Cells(16).Value = myCombo.AttrValueName4
                blnAttr4Shown = True
            End If
            If myCombo.AttrId5 <> 0 Then
                rowInfo.Cells(17).Value = myCombo.PVAVMapId5
                rowInfo.Cells(18).Value = myCombo.AttrName5
                rowInfo.Cells(19).Value = myCombo.AttrValueId5
                rowInfo.Cells(20).Value = myCombo.AttrValueName5
                blnAttr5Shown = True
            End If
            If myCombo.AttrId6 <> 0 Then
                rowInfo.Cells(21).Value = myCombo.PVAVMapId6
                rowInfo.Cells(22).Value = myCombo.AttrName6
                rowInfo.Cells(23).Value = myCombo.AttrValueId6
                rowInfo.Cells(24).Value = myCombo.AttrValueName6
                blnAttr6Shown = True
            End If
            If myCombo.AttrId7 <> 0 Then
                rowInfo.Cells(25).Value = myCombo.PVAVMapId7
                rowInfo.Cells(26).Value = myCombo.AttrName7
                rowInfo.Cells(27).Value = myCombo.AttrValueId7
                rowInfo.Cells(28).Value = myCombo.AttrValueName7
                blnAttr7Shown = True
            End If
            If myCombo.AttrId8 <> 0 Then
                rowInfo.Cells(29).Value = myCombo.PVAVMapId8
                rowInfo.Cells(30).Value = myCombo.AttrName8
                rowInfo.Cells(31).Value = myCombo.AttrValueId8
                rowInfo.Cells(32).Value = myCombo.AttrValueName8
                blnAttr8Shown = True
            End If
            Dim newRow As New Telerik.WinControls.UI.GridViewDataRowInfo(Me.gvAttr.MasterView)
            ' Must run after the slot flags for this row are set, because
            ' CreateSortedAttributeList reads only flagged slots. GetStockQty fills Stock,
            ' hdnPVAComboId and ERPItm on the row it is given and returns that same row.
            Dim sortedList As System.Collections.SortedList = CreateSortedAttributeList(rowInfo)
            newRow = GetStockQty(sortedList, rowInfo)
            rowInfo = newRow
            Me.gvAttr.Rows.Add(rowInfo)
        Next
        ' Runs once after all rows are added, so a group stays visible if any row used that slot.
        HideGridColumnsNotShown()

    End Sub
    ''' <summary>
    ''' Builds pairs from the row's hidden cells: PVAV map id as key and attribute value id as
    ''' value. SortedList orders by key, so slots holding map 12 to value 5 and map 7 to value 30
    ''' come out as 7 then 12, whatever the slot order.
    ''' </summary>
    Function CreateSortedAttributeList(rowInfo As GridViewDataRowInfo) As System.Collections.SortedList
        Dim slist_attribute_values As New System.Collections.SortedList()
        If blnAttr1Shown Then
            ' A flag can be set by another row while this row's cells are empty. Nothing then
            ' converts to 0, and the pair is skipped by the check below.
            Dim pvasoMapId1 As Integer = rowInfo.Cells("hdnPVAVMapId1").Value
            Dim attrValueId1 As Integer = rowInfo.Cells("hdnAttrValueId1").Value
            ' A pair is kept only when both ids are non-zero. A map id that appears in two slots
            ' of one row makes SortedList.Add throw.
            If pvasoMapId1 <> 0 And attrValueId1 <> 0 Then
                slist_attribute_values.Add(pvasoMapId1, attrValueId1)
            End If
        End If
        If blnAttr2Shown Then
            Dim pvasoMapId2 As Integer = rowInfo.Cells("hdnPVAVMapId2").Value
            Dim attrValueId2 As Integer = rowInfo.Cells("hdnAttrValueId2").Value
            If pvasoMapId2 <> 0 And attrValueId2 <> 0 Then
                slist_attribute_values.Add(pvasoMapId2, attrValueId2)
            End If
        End If
        If blnAttr3Shown Then
            Dim pvasoMapId3 As Integer = rowInfo.Cells("hdnPVAVMapId3").Value
            Dim attrValueId3 As Integer = rowInfo.Cells("hdnAttrValueId3").Value
            If pvasoMapId3 <> 0 And attrValueId3 <> 0 Then
                slist_attribute_values.Add(pvasoMapId3, attrValueId3)
            End If
        End If
        If blnAttr4Shown Then
            Dim pvasoMapId4 As Integer = rowInfo.Cells("hdnPVAVMapId4").Value
            Dim attrValueId4 As Integer = rowInfo.Cells("hdnAttrValueId4").Value
            If pvasoMapId4 <> 0 And attrValueId4 <> 0 Then
                slist_attribute_values.Add(pvasoMapId4, attrValueId4)
            End If
        End If
        If blnAttr5Shown Then
            Dim pvasoMapId5 As Integer = rowInfo.Cells("hdnPVAVMapId5").Value
            Dim attrValueId5 As Integer = rowInfo.Cells("hdnAttrValueId5").Value
            If pvasoMapId5 <> 0 And attrValueId5 <> 0 Then
                slist_attribute_values.Add(pvasoMapId5, attrValueId5)
            End If
        End If
        If blnAttr6Shown Then
            Dim pvasoMapId6 As Integer = rowInfo.Cells("hdnPVAVMapId6").Value
            Dim attrValueId6 As Integer = rowInfo.Cells("hdnAttrValueId6").Value
            If pvasoMapId6 <> 0 And attrValueId6 <> 0 Then
                slist_attribute_values.Add(pvasoMapId6, attrValueId6)
            End If
        End If
        If blnAttr7Shown Then
            Dim pvasoMapId7 As Integer = rowInfo.Cells("hdnPVAVMapId7").Value
            Dim attrValueId7 As Integer = rowInfo.Cells("hdnAttrValueId7").Value
            If pvasoMapId7 <> 0 And attrValueId7 <> 0 Then
                slist_attribute_values.Add(pvasoMapId7, attrValueId7)
            End If
        End If
        If blnAttr8Shown Then
            Dim pvasoMapId8 As Integer = rowInfo.Cells("hdnPVAVMapId8").Value
            Dim attrValueId8 As Integer = rowInfo.Cells("hdnAttrValueId8").Value
            If pvasoMapId8 <> 0 And attrValueId8 <> 0 Then
                slist_attribute_values.Add(pvasoMapId8, attrValueId8)
            End If
        End If
        Return slist_attribute_values
    End Function
    ''' <summary>
    ''' Clears the flags and columns once, then appends the rows of every variant SKU that has
    ''' attributes. The flags therefore build up across SKUs, and an attribute group stays visible
    ''' if any SKU uses it.
    ''' </summary>
    Private Sub btnShowAll_Click(sender As System.Object, e As System.EventArgs) Handles btnShowAll.Click
        InitGridBools()
        Dim allSku As List(Of String) = svcProduct.GetAllVariantsSKUWithAttrs
        gvAttr.Rows.Clear()
        For Each sku As String In allSku
            ' In VB a Nothing string compares equal to "", so both tests reject the same values.
            If sku <> Nothing And sku <> "" Then
                GetAttrsBySku(sku)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Also clears the columns, which forces SetUpGridColumns to rebuild all 37 on the next fill.
    ''' Rebuilt columns start visible again.
    ''' </summary>
    Sub InitGridBools()
        blnAttr1Shown = False
        blnAttr2Shown = False
        blnAttr3Shown = False
        blnAttr4Shown = False
        blnAttr5Shown = False
        blnAttr6Shown = False
        blnAttr7Shown = False
        blnAttr8Shown = False
        gvAttr.Columns.Clear()
    End Sub

    ''' <summary>
    ''' Re-reads stock, ERP item and combination id from the database for every row, writing into
    ''' the rows in place. The returned row is not needed.
    ''' </summary>
    Private Sub btnStock_Click(sender As System.Object, e As System.EventArgs) Handles btnStock.Click
        For Each row As GridViewDataRowInfo In gvAttr.Rows
            Dim sortedList As System.Collections.SortedList = CreateSortedAttributeList(row)
            GetStockQty(sortedList, row)
        Next
    End Sub


    ''' <summary>
    ''' Turns the row's attribute pairs into XML and looks up combinations for the hidden variant id
    ''' that match it exactly. If several match, the last one's values stay in the cells. If none
    ''' match, the cells keep their previous values.
    ''' </summary>
    Function GetStockQty(mysLIst As System.Collections.SortedList, rowInfo As GridViewDataRowInfo) As GridViewDataRowInfo

        Dim allAttr As String = ""
        allAttr = MakeAttrXMLString(mysLIst)
        Dim pv As New ProductVariant
        pv.Id = rowInfo.Cells("hdnPVID").Value
        Dim pvac_list As List(Of ProductVariantAttributeCombination) = svcAttr.FindProductVariantAttributeCombinationExact(pv, allAttr)
        If pvac_list.Count > 0 Then


            For Each pvac As ProductVariantAttributeCombination In pvac_list
                rowInfo.Cells("Stock").Value = pvac.StockQuantity
                rowInfo.Cells("hdnPVAComboId").Value = pvac.Id
                rowInfo.Cells("ERPItm").Value = pvac.ERPItem

            Next

        End If
        Return rowInfo
    End Function

    ''' <summary>
    ''' Folds each pair into the accumulated string through AddProductAttribute, starting from "".
    ''' The key becomes the attribute id and the value is passed as the selected value. Sorted key
    ''' order gives the same string for the same pairs, and an empty list returns "".
    ''' </summary>
    Function MakeAttrXMLString(myslist As System.Collections.SortedList) As String

        Dim allAttr As String = ""
        For Each li In myslist
            Dim pa As New ProductVariantAttribute
            pa.Id = Convert.ToInt32(li.key)
            allAttr = svcAttr.AddProductAttribute(allAttr, pa, li.value)

        Next

        Return allAttr

    End Function
    ''' <summary>
    ''' Hides the four columns of each slot whose flag is still False. Group 1 also includes column
    ''' 0.
    ''' </summary>
    Sub HideGridColumnsNotShown()

        If blnAttr1Shown = False Then
            gvAttr.Columns(0).IsVisible = False
            gvAttr.Columns(1).IsVisible = False
            gvAttr.Columns(2).IsVisible = False
            gvAttr.Columns(3).IsVisible = False
            gvAttr.Columns(4).IsVisible = False
        End If
        If blnAttr2Shown = False Then
            gvAttr.Columns(5).IsVisible = False
            gvAttr.Columns(6).IsVisible = False
            gvAttr.Columns(7).IsVisible = False
            gvAttr.Columns(8).IsVisible = False
        End If
        If blnAttr3Shown = False Then
            gvAttr.Columns(9).IsVisible = False
            gvAttr.Columns(10).IsVisible = False
            gvAttr.Columns(11).IsVisible = False
            gvAttr.Columns(12).IsVisible = False
        End If
        If blnAttr4Shown = False Then
            gvAttr.Columns(13).IsVisible = False
            gvAttr.Columns(14).IsVisible = False
            gvAttr.Columns(15).IsVisible = False
            gvAttr.Columns(16).IsVisible = False

        End If
        If blnAttr5Shown = False Then
            gvAttr.Columns(17).IsVisible = False
            gvAttr.Columns(18).IsVisible = False
            gvAttr.Columns(19).IsVisible = False
            gvAttr.Columns(20).IsVisible = False
        End If
        If blnAttr6Shown = False Then
            gvAttr.Columns(21).IsVisible = False
            gvAttr.Columns(22).IsVisible = False
            gvAttr.Columns(23).IsVisible = False
            gvAttr.Columns(24).IsVisible = False
        End If
        If blnAttr7Shown = False Then
            gvAttr.Columns(25).IsVisible = False
            gvAttr.Columns(26).IsVisible = False
            gvAttr.Columns(27).IsVisible = False
            gvAttr.Columns(28).IsVisible = False
        End If
        If blnAttr8Shown = False Then
            gvAttr.Columns(29).IsVisible = False
            gvAttr.Columns(30).IsVisible = False
            gvAttr.Columns(31).IsVisible = False
            gvAttr.Columns(32).IsVisible = False
        End If

        ' Any column whose name starts with "hdn" is hidden regardless of the flags. This covers
        ' the map ids, value ids, PVID and combination id.
        For Each col As Telerik.WinControls.UI.GridViewDataColumn In gvAttr.Columns
            If Mid(col.Name, 1, 3) = "hdn" Then
                col.IsVisible = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Layout: column 0 is SKU, slots 1 to 8 take columns 1 to 32 in groups of four, 33 is Stock,
    ''' 34 is ERPItm, 35 is hdnPVID and 36 is hdnPVAComboId. Other methods read these columns by
    ''' name and GetAttrsBySku writes them by index, so both must change together.
    ''' </summary>
    Sub SetUpGridColumns()
        If gvAttr.Columns.Count = 0 Then
            For i As Integer = 0 To 37 - 1
                Dim rowEditCol As New GridViewTextBoxColumn
                gvAttr.Columns.Add(rowEditCol)
            Next

            gvAttr.Columns(0).Name = "SKU"
            gvAttr.Columns(0).HeaderText = "Sku"
            gvAttr.Columns(1).Name = "hdnPVAVMapId1"
            gvAttr.Columns(2).Name = "AttrName1"
            gvAttr.Columns(2).HeaderText = "Attr 1"
            gvAttr.Columns(3).Name = "hdnAttrValueId1"
            gvAttr.Columns(4).Name = "AttrValueName1"
            gvAttr.Columns(4).HeaderText = "Attr 1 Value"
            gvAttr.Columns(5).Name = "hdnPVAVMapId2"
            gvAttr.Columns(6).Name = "AttrName2"
            gvAttr.Columns(6).HeaderText = "Attr 2"
            gvAttr.Columns(7).Name = "hdnAttrValueId2"
            gvAttr.Columns(8).Name = "AttrValueName2"
            gvAttr.Columns(8).HeaderText = "Attr 2 Value"
            gvAttr.Columns(9).Name = "hdnPVAVMapId3"
            gvAttr.Columns(10).Name = "AttrName3"
            gvAttr.Columns(10).HeaderText = "Attr 3"
            gvAttr.Columns(11).Name = "hdnAttrValueId3"
            gvAttr.Columns(12).Name = "AttrValueName3"
            gvAttr.Columns(12).HeaderText = "Attr 3 Value"
            gvAttr.Columns(13).Name = "hdnPVAVMapId4"
            gvAttr.Columns(14).Name = "AttrName4"
            gvAttr.Columns(14).HeaderText = "Attr 4"
            gvAttr.Columns(15).Name = "hdnAttrValueId4"
            gvAttr.Columns(16).Name = "AttrValueName4"
            gvAttr.Columns(16).HeaderText = "Attr 4 Value"
            gvAttr.Columns(17).Name = "hdnPVAVMapId5"
            gvAttr.Columns(18).Name = "AttrName5"
            gvAttr.Columns(18).HeaderText = "Attr 5"
            gvAttr.Columns(19).Name = "hdnAttrValueId5"
            gvAttr.Columns(20).Name = "AttrValueName5"
            gvAttr.Columns(20).HeaderText = "Attr 5 Value"
            gvAttr.Columns(21).Name = "hdnPVAVMapId6"
            gvAttr.Columns(22).Name = "AttrName6"
            gvAttr.Columns(22).HeaderText = "Attr 6"
            gvAttr.Columns(23).Name = "hdnAttrValueId6"
            gvAttr.Columns(24).Name = "AttrValueName6"
            gvAttr.Columns(24).HeaderText = "Attr 6 Value"
            gvAttr.Columns(25).Name = "hdnPVAVMapId7"
            gvAttr.Columns(26).Name = "AttrName7"
            gvAttr.Columns(26).HeaderText = "Attr 7"
            gvAttr.Columns(27).Name = "hdnAttrValueId7"
            gvAttr.Columns(28).Name = "AttrValueName7"
            gvAttr.Columns(28).HeaderText = "Attr 7 Value"
            gvAttr.Columns(29).Name = "hdnPVAVMapId8"
            gvAttr.Columns(30).Name = "AttrName8"
            gvAttr.Columns(30).HeaderText = "Attr 8"
            gvAttr.Columns(31).Name = "hdnAttrValueId8"
            gvAttr.Columns(32).Name = "AttrValueName8"
            gvAttr.Columns(32).HeaderText = "Attr 8 Value"
            gvAttr.Columns(33).HeaderText = "Stock"
            gvAttr.Columns(33).Name = "Stock"
            gvAttr.Columns(34).HeaderText = "ERP Item"
            gvAttr.Columns(34).Name = "ERPItm"
            gvAttr.Columns(35).HeaderText = "PVID"
            gvAttr.Columns(35).Name = "hdnPVID"
            gvAttr.Columns(36).HeaderText = "PVAComboId"
            gvAttr.Columns(36).Name = "hdnPVAComboId"

        End If
    End Sub

    ''' <summary>
    ''' Saves the edited row's combination after any cell edit, using the attribute XML rebuilt from
    ''' that row's hidden cells.
    ''' </summary>
    Private Sub gvAttr_CellEndEdit(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles gvAttr.CellEndEdit
        Dim pvaId As Integer = 0
        Dim allAttributes As String
        Dim sorted As System.Collections.SortedList
        Dim val As String = e.Value
        Try
            ' A missing or unconvertible combination id falls back to 0, which leads to an insert
            ' below.
            pvaId = gvAttr.Rows(e.RowIndex).Cells("hdnPVAComboId").Value
        Catch
            pvaId = 0
        End Try
        Dim newRow As GridViewRowInfo = e.Row
        sorted = CreateSortedAttributeList(newRow)
        allAttributes = ""
        allAttributes = MakeAttrXMLString(sorted)

        ' A Stock that is not a number is not written. New combinations are always created with
        ' out-of-stock orders allowed, and updates pass True for the same setting.
        If Not IsNumeric(gvAttr.Rows(e.RowIndex).Cells("Stock").Value) And CStr(gvAttr.Rows(e.RowIndex).Cells("Stock").Value) <> "" Then
            MessageBox.Show("The stock must be a number.", "ERROR")
            Exit Sub
        End If
        ' Id 0 means no stored combination yet. The new Id is written back to the hidden cell, so
        ' the next edit of this row takes the update path instead of inserting again.
        If pvaId = 0 Then
            Dim pvac As New ProductVariantAttributeCombination
            pvac.ProductVariantId = gvAttr.Rows(e.RowIndex).Cells("hdnPVID").Value
            pvac.StockQuantity = gvAttr.Rows(e.RowIndex).Cells("Stock").Value
            pvac.AttributesXml = allAttributes
            pvac.AllowOutOfStockOrders = True
            pvac.ERPItem = gvAttr.Rows(e.RowIndex).Cells("ERPItm").Value
            svcAttr.InsertToProductVariantAttributeCombination(pvac)
            gvAttr.Rows(e.RowIndex).Cells("hdnPVAComboId").Value = pvac.Id
        Else
            ' Passes the combination id, the rebuilt XML, True, and the row's current Stock and
            ' ERP item.
            svcAttr.UpdateProductVariantAttributeCombinationById(pvaId, allAttributes, True, gvAttr.Rows(e.RowIndex).Cells("Stock").Value, gvAttr.Rows(e.RowIndex).Cells("ERPItm").Value)

        End If
    End Sub
End Class
