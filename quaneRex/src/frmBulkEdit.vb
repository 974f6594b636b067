Imports System.IO
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Data
Imports Telerik.WinControls

''' <summary>
''' Searches products, shows them in gvProducts under a named column layout read through svcBE, and
''' writes edited cells back to the product records through svcProduct. The layout dropdown's text
''' is both the layout currently applied and the name used when a layout is saved or deleted.
''' </summary>
Public Class frmBulkEdit

    Dim clsconn As New clsConnStrings

    Dim gblNow As DateTime = DateTime.Now()
    Dim fck1 As New WinFckEditor.FckEditor()
    Dim fck2 As New WinFckEditor.FckEditor()

    Dim gblMediaStoreInDb As Boolean

    Dim commonHelper As New clsCommon

    Dim myImageDir As String = System.AppDomain.CurrentDomain.BaseDirectory & "WebSiteImages\"

    Dim tblProduct As New List(Of DAL.Product)
    Dim svcProduct As New DAL.svcProduct
    Dim svcLookup As New DAL.svcLookup
    Dim svcCategory As New BAL.Categories
    Dim svcLanguage As New DAL.svcLanguage
    Dim svcUrlRec As New BAL.UrlRecord
    Dim BAL_Categories As New BAL.Categories
    Dim BAL_Category_Mappings As New BAL.Category_Mappings
    Dim svcQuaneRexAttr As New DAL.svcQuaneRexAttributes
    Dim svcAttributes As New DAL.svcAttributes
    Dim svcBE As New DAL.svcBulkEdit
    Dim vwProductImages As New DAL.vwProductImages
    Dim isCatPopulated As Boolean = False
    Dim gblTotalCats As Integer = 0
    Dim gblMaxCatsToPrint As Integer = 999
    Dim gblSpecsBound As Boolean = False
    Dim gblCatLevel As Integer = 0
    Dim gblCatIndent As String = ""
    ''' <summary>
    ''' Holds edits waiting to be written when the grid has more than one row.
    ''' gvProducts_CellValueChanged fills it, and gvProducts_CurrentRowChanged writes and empties
    ''' it.
    ''' </summary>
    Private gblChangeList As New List(Of ChangeList)

    Private watcher As New FileSystemWatcher()
    ''' <summary>
    ''' Every layout row is stored under this screen key plus a layout name, which keeps these
    ''' layouts apart from other screens' layouts.
    ''' </summary>
    Private gblScreenName As String = "BulkEditProducts"

    ''' <summary>
    ''' Order matters here. The layout names are bound before initGridLayout runs, so it can tell
    ''' whether the dropdown is still empty. PopulateSearchCriteria selects the first search option,
    ''' which raises cmbSearchBy_SelectedIndexChanged and decides which criteria input is visible.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        clsCommon.DetermineIfNoBulkEditTables()

        ' The design-time placeholder text is cleared so both labels start blank.
        lblLayoutFeedback.Text = ""
        lblEditing.Text = ""
        BindLayoutNames()
        initGridLayout()
        initLanguage()
        PopulateSearchCriteria()
        ClsLanguages.SetLabels(Me)
    End Sub

    ''' <summary>
    ''' Fills the hidden language dropdown with every language, using Name as the text and Id as the
    ''' value, and selects the first entry.
    ''' </summary>
    Sub initLanguage()
        ddLanguage.Items.Clear()
        Dim tbl As List(Of DAL.Language) = svcLanguage.GetLanguagesAll()

        Dim item As Telerik.WinControls.UI.RadListDataItem

        Dim rec As DAL.Language

        For Each rec In tbl
            item = New Telerik.WinControls.UI.RadListDataItem
            item.Text = rec.Name
            item.Value = rec.Id
            ddLanguage.Items.Add(item)
        Next

        ddLanguage.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Makes sure a "default" layout exists for this screen; when none is stored, eleven visible
    ''' columns are written. The position numbers passed repeat (several are 2), and SetDataGrid
    ''' does not read them: it places columns in the order the rows come back.
    ''' </summary>
    Sub initGridLayout()

        Dim tbl As List(Of DAL.QuaneRexBulkEdit) = svcBE.GetBulkEditByScreenNameLayoutName(gblScreenName, "default")

        If tbl.Count = 0 Then
            'write out the default layout
            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "Picture1", True, 1)

            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "Name", True, 2)
            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "Sku", True, 2)
            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "Price", True, 2)

            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "ShortDescription", True, 3)

            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "ProductTemplateId", True, 4)

            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "MetaTitle", True, 5)
            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "MetaDescription", True, 6)
            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "MetaKeywords", True, 7)

            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "ShowOnHomePage", True, 8)
            clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, "default", "Published", True, 9)


        End If

        ' On a first run the constructor's BindLayoutNames found no layouts, so the names are
        ' bound again here to pick up the "default" layout just written.
        If ddGridLayout.Items.Count = 0 Then
            'we have no members!
            BindLayoutNames()
            ddGridLayout.Text = "default"
        End If


    End Sub


    ''' <summary>
    ''' Replaces the layout dropdown items with the layout names stored for this screen, using each
    ''' name as both text and value. Callers that need a particular layout set ddGridLayout.Text
    ''' afterwards.
    ''' </summary>
    Sub BindLayoutNames()

        ddGridLayout.Items.Clear()

        Dim aitbl As List(Of String) = svcBE.GetBulkEditLayoutsByScreenName(gblScreenName)

        Dim item As Telerik.WinControls.UI.RadListDataItem
        Dim l1 As String
        For Each l1 In aitbl
            item = New Telerik.WinControls.UI.RadListDataItem
            item.Value = l1
            item.Text = l1
            ddGridLayout.Items.Add(item)
        Next

    End Sub

    ''' <summary>
    ''' Adds the five search options in the current language. Options 1 to 3 search by typed text,
    ''' option 4 by category and option 5 by manufacturer, matching the branches in
    ''' cmbSearchBy_SelectedIndexChanged and BindProductsToDataGridView. Setting SelectedIndex to 0
    ''' raises SelectedIndexChanged.
    ''' </summary>
    Public Sub PopulateSearchCriteria()
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", ""))

        cmbSearchBy.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Options are told apart by comparing the selected text with the translated text fetched again
    ''' for each branch, so the items must have been added with the same frmMDI.LanguageCode.
    ''' Switching options clears the typed text and any yellow highlight left by an empty search.
    ''' </summary>
    Private Sub cmbSearchBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.SelectedIndexChanged
        Me.txtSearchBy.Text = ""
        Me.cmbSearchCriteria.BackColor = System.Drawing.Color.White
        Me.txtSearchBy.BackColor = System.Drawing.Color.White


        If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Then 'Category
            ' Category and manufacturer searches use the dropdown instead of the text box. Its
            ' items are rebuilt on every switch from the active records.
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False

            Dim tbl As List(Of DAL.Category) = svcCategory.GetDataOrderByActiveOnly()

            Dim n2 As Object

            For Each rec In tbl

                ' A child category shows its parent in brackets so that categories with the same
                ' name can be told apart. For example, "Boots" with parent "Shoes" appears as
                ' "Boots (Shoes)", while a top-level category shows its name alone.
                If rec.ParentCategoryName = "" Then
                    n2 = rec.Name
                Else
                    n2 = rec.Name & " (" & rec.ParentCategoryName & ")"
                End If
                cmbSearchCriteria.Items.Add(New ComboBoxItem(n2, rec.Id))
            Next

            ' The items are ComboBoxItem objects, so "Display" supplies the shown text and "Value"
            ' holds the Id that BindProductsToDataGridView later reads.
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"

        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then 'Manufacturer
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False

            Dim tbl As List(Of DAL.Manufacturer) = svcLookup.GetManufacturerActiveOnly()

            Dim rec As DAL.Manufacturer


            For Each rec In tbl
                cmbSearchCriteria.Items.Add(New ComboBoxItem(rec.Name, rec.Id))
            Next

            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"

        End If

    End Sub

    Sub initDataGrid()

    End Sub
    ''' <summary>
    ''' Applies the selected layout to the bound columns. Every column is hidden first, so a column
    ''' with no row in the layout stays hidden. Each layout row, in the order returned, is then
    ''' shown or hidden and moved to the next position; for example, rows Picture1, Name, Sku put
    ''' those columns at positions 0, 1 and 2.
    ''' </summary>
    Sub SetDataGrid()
        If ddGridLayout.Text.Trim = "" Then
            ddGridLayout.Text = "default"
        End If

        For Each hideCol As GridViewDataColumn In gvProducts.Columns
            hideCol.IsVisible = False
        Next
        gvProducts.AutoSize = False
        gvProducts.AutoSizeColumnsMode = GridViewAutoSizeColumnsMode.Fill
        Dim aitbl As List(Of DAL.QuaneRexBulkEdit) = svcBE.GetBulkEditByScreenNameLayoutName(gblScreenName, ddGridLayout.Text)

        Dim colIndex As Integer = 0
        Dim col As GridViewDataColumn
        For Each rec In aitbl
            ' A layout row naming a column the grid lacks fails here and is skipped without
            ' advancing colIndex, so the columns that follow close up the gap.
            Try
                col = gvProducts.Columns(rec.CoName)
                col.IsVisible = rec.CoIsVisible
                Dim currentPosition As Integer = col.Index
                gvProducts.Columns.Move(currentPosition, colIndex)
                colIndex += 1

            Catch ex As Exception

            End Try

        Next

        ' The picture checkbox overrides the layout. When it is ticked, Picture1 is moved to the
        ' first position and shown; this move is not guarded, so the Picture1 column must exist.
        ' When it is unticked, the column is hidden, with a guard in case it is absent.
        If chkLoadPicture.Checked = True Then
            Dim currentPosition As Integer = gvProducts.Columns("Picture1").Index
            gvProducts.Columns.Move(currentPosition, 0)
            gvProducts.Columns("Picture1").IsVisible = True

        Else
            Try
                gvProducts.Columns("Picture1").IsVisible = False
            Catch ex As Exception

            End Try

        End If

        ' These mapping and collection columns are kept out of the column chooser. The lookups are
        ' not guarded, so each of these columns must exist.
        gvProducts.Columns("Product_Category_Mapping").VisibleInColumnChooser = False
        gvProducts.Columns("Product_Manufacturer_Mapping").VisibleInColumnChooser = False
        gvProducts.Columns("Product_Picture_Mapping").VisibleInColumnChooser = False
        gvProducts.Columns("ProductReviews").VisibleInColumnChooser = False
        gvProducts.Columns("Product_SpecificationAttribute_Mapping").VisibleInColumnChooser = False
        gvProducts.Columns("ProductTags").VisibleInColumnChooser = False


    End Sub

    Sub ClearDatagrid()
        gvProducts.Visible = False
    End Sub
    Sub BindProductsToDataGridView()

        Dim clsprod As New clsProduct

        Dim tblProduct As New List(Of DAL.Product)
        Dim SearchByCriteria As String = ""
        Dim SearchBy As String = txtSearchBy.Text
        Dim SearchByName As String = ""

        ' For options 1 to 3 the criteria is the typed text. For category or manufacturer it is
        ' the Id held in the selected ComboBoxItem. If no item is selected, reading Display
        ' throws, the exception is swallowed and SearchByCriteria stays empty.
        Try
            If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") _
          Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") _
          Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
                SearchByCriteria = txtSearchBy.Text
            ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") _
            Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
                Dim SelItem As ComboBoxItem = DirectCast(cmbSearchCriteria.SelectedItem, ComboBoxItem)
                SearchByName = SelItem.Display
                SearchByCriteria = SelItem.Value
            End If
        Catch ex As Exception
        End Try

        ' Blank criteria runs no search: both inputs turn yellow to flag the missing value, and
        ' the grid's data is left unchanged.
        If SearchByCriteria.Trim = "" Then
            Me.cmbSearchCriteria.BackColor = System.Drawing.Color.Yellow
            Me.txtSearchBy.BackColor = System.Drawing.Color.Yellow
        Else
            ' The selected option's text is passed as the kind of search, and the picture checkbox
            ' state is passed as the last argument. The result is wrapped in a BindingList for
            ' binding.
            tblProduct = clsprod.GetProductSelectedEF(cmbSearchBy.SelectedItem, SearchByCriteria, chkDeletedOnly.Checked, True, chkLoadPicture.Checked)
            Dim srcProduct As New System.ComponentModel.BindingList(Of DAL.Product)(tblProduct)
            If tblProduct Is Nothing Then
                ClearDatagrid()
            End If
            ' With no results the grid is hidden and its previous data source is not replaced.
            ' The layout is reapplied after every search that finds products, so the columns
            ' follow the selected layout.
            If tblProduct.Count = 0 Then
                ClearDatagrid()
            Else
                gvProducts.Visible = True
                gvProducts.DataSource = srcProduct
                SetDataGrid()
            End If
            ' The editing and feedback labels are cleared.
            lblLayoutFeedback.Text = ""
            lblEditing.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Writes the queued edits when the user leaves a row, and when the window closes. Only the
    ''' first entry's ProductId is loaded, and every queued entry is applied to that product, so the
    ''' queue is expected to hold edits for one row only. The queue is emptied after each flush.
    ''' </summary>
    Private Sub gvProducts_CurrentRowChanged(sender As Object, e As CurrentRowChangedEventArgs) Handles gvProducts.CurrentRowChanged
        Dim rowInfo As GridViewRowInfo = e.CurrentRow

        Dim r As New DAL.Product

        If gblChangeList Is Nothing = False Then
            If gblChangeList.Count > 0 Then
                Dim CurrentProductId As Integer = gblChangeList.Item(0).ProductId
                Dim tbl As List(Of DAL.Product) = svcProduct.GetProductDataById(CurrentProductId)
                For Each rec In tbl

                    r = rec

                    ' Each queued text value is converted to the target property's type, which is
                    ' found by reflection. ColName must match a Product property name.
                    For Each CL In gblChangeList
                        Dim pt As Type = r.[GetType]()
                        Dim _PropertyInfo As Reflection.PropertyInfo = pt.GetProperty(CL.ColName)

                        If _PropertyInfo.PropertyType.Name = "Boolean" Then
                            _PropertyInfo.SetValue(r, changebool(CL.NewVal), Nothing)
                        ElseIf _PropertyInfo.PropertyType.Name = "Decimal" Then
                            _PropertyInfo.SetValue(r, changedec(CL.NewVal), Nothing)
                        ElseIf _PropertyInfo.PropertyType.FullName.Contains("Decimal") = True Then
                            _PropertyInfo.SetValue(r, changedec(CL.NewVal), Nothing)
                        ElseIf _PropertyInfo.PropertyType.FullName.Contains("Int32") = True Then
                            _PropertyInfo.SetValue(r, changeint32(CL.NewVal), Nothing)
                        ElseIf _PropertyInfo.PropertyType.Name = "Int64" Then
                            _PropertyInfo.SetValue(r, changeint64(CL.NewVal), Nothing)
                        ElseIf _PropertyInfo.PropertyType.FullName.Contains("DateTime") = True Then
                            Try
                                _PropertyInfo.SetValue(r, changedatetime(CL.NewVal), Nothing)
                            Catch ex As Exception
                                ' If setting the parsed date throws, the property is set to the
                                ' current UTC time instead.
                                _PropertyInfo.SetValue(r, changedatetime(DateTime.UtcNow), Nothing)
                            End Try
                        Else
                            _PropertyInfo.SetValue(r, CL.NewVal, Nothing)
                        End If

                    Next
                Next

                ' An update error is shown, and the queue is cleared below regardless, so a
                ' failed write is not retried.
                Try
                    svcProduct.UpdateProductQueryByID(r, CurrentProductId)
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            End If
            gblChangeList.Clear()
            lblEditing.Text = ""
        End If

    End Sub

    Private Sub frmBulkEdit_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        gvProducts_CurrentRowChanged(gvProducts, New CurrentRowChangedEventArgs(gvProducts.CurrentRow, Nothing))
    End Sub

    ''' <summary>
    ''' Accepts "true" or "false" in any case, with surrounding spaces. Anything else goes to CBool,
    ''' which also takes numeric text ("0" gives False, "5" gives True) and throws on other text.
    ''' The argument must not be Nothing.
    ''' </summary>
    Public Function changebool(ByVal boolText As String) As Boolean
        If boolText.Trim.ToLower() = "false" Then
            Return False
        ElseIf boolText.Trim.ToLower() = "true" Then
            Return True
        Else
            Return CBool(boolText)
        End If
    End Function

    ''' <summary>
    ''' Convert parses using the current culture and turns Nothing into 0. Text that does not parse,
    ''' such as "12x", returns the fixed fallback below instead of throwing.
    ''' </summary>
    Public Function changedec(ByVal t As String) As Decimal
        Try
            Return Convert.ToDecimal(t)
        Catch ex As Exception
            Return Convert.ToDecimal("99999.99")
        End Try
    End Function

    ''' <summary>
    ''' Follows the same pattern for whole numbers: "42" gives 42 and Nothing gives 0, while "4.2"
    ''' or a value outside the Int32 range returns the fallback.
    ''' </summary>
    Public Function changeint32(ByVal t As String) As Int32
        Try
            Return Convert.ToInt32(t)
        Catch ex As Exception
            Return Convert.ToInt32("99999")
        End Try
    End Function

    Public Function changeint64(ByVal t As String) As Int32
        Try
            Return Convert.ToInt64(t)
        Catch ex As Exception
            Return Convert.ToInt64("99999")
        End Try
    End Function

    ''' <summary>
    ''' Unparseable text gives the current UTC time instead of an error, and Nothing gives
    ''' DateTime.MinValue.
    ''' </summary>
    Public Function changedatetime(ByVal t As String) As Date
        Try
            Return Convert.ToDateTime(t)
        Catch ex As Exception
            Return System.DateTime.UtcNow
        End Try
    End Function

    ''' <summary>
    ''' Queues or writes a single cell edit. The product comes from the row's Id cell; if that cell
    ''' cannot be read, ID stays 0.
    ''' </summary>
    Private Sub gvProducts_CellValueChanged(sender As Object, e As GridViewCellEventArgs) Handles gvProducts.CellValueChanged
        Dim ID As Integer = 0

        Try
            ID = e.Row.Cells("Id").Value
        Catch ex As Exception

        End Try

        Dim val As String = e.Value
        Dim colName As String = e.Column.Name

        ' With more than one row, the edit is queued and written when the current row changes or
        ' the window closes. With one row the edit is written at once. Edits on
        ' a row whose Id is 0 or unreadable are not queued.
        If gvProducts.Rows.Count > 1 Then
            If ID > 0 Then

                Dim ui As New ChangeList
                ui.ProductId = ID
                ui.ColName = colName
                ui.NewVal = val

                gblChangeList.Add(ui)

            End If

        Else
            ' Reloads the product by Id and sets the edited property from the cell text, converted
            ' as the queued edits are; any other property type receives the text unchanged.
            Dim p As New DAL.Product

            Dim tbl As List(Of DAL.Product) = svcProduct.GetProductDataById(ID)

            For Each rec In tbl

                p = rec

                Dim pt As Type = p.[GetType]()
                Dim _PropertyInfo As Reflection.PropertyInfo = pt.GetProperty(colName)

                If _PropertyInfo.PropertyType.Name = "Boolean" Then
                    _PropertyInfo.SetValue(p, changebool(val), Nothing)
                ElseIf _PropertyInfo.PropertyType.Name = "Decimal" Then
                    _PropertyInfo.SetValue(p, changedec(val), Nothing)
                ElseIf _PropertyInfo.PropertyType.FullName.Contains("Decimal") = True Then
                    _PropertyInfo.SetValue(p, changedec(val), Nothing)
                ElseIf _PropertyInfo.PropertyType.FullName.Contains("Int32") = True Then
                    _PropertyInfo.SetValue(p, changeint32(val), Nothing)
                ElseIf _PropertyInfo.PropertyType.Name = "Int64" Then
                    _PropertyInfo.SetValue(p, changeint64(val), Nothing)
                ElseIf _PropertyInfo.PropertyType.FullName.Contains("DateTime") = True Then
                    _PropertyInfo.SetValue(p, changedatetime(val), Nothing)
                Else
                    _PropertyInfo.SetValue(p, val, Nothing)
                End If

            Next
            ' A write error is shown, and the editing label is cleared either way.
            Try
                svcProduct.UpdateProductQueryByID(p, ID)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            lblEditing.Text = ""
        End If
    End Sub

    Private Sub gvProducts_RowSourceNeeded(sender As Object, e As GridViewRowSourceNeededEventArgs) Handles gvProducts.RowSourceNeeded

    End Sub

    ''' <summary>
    ''' The grid is hidden first, so it stays hidden when the search is refused for blank criteria
    ''' or finds nothing.
    ''' </summary>
    Private Sub btnGetProducts_Click(sender As Object, e As EventArgs) Handles btnGetProducts.Click
        ClearDatagrid()
        tmpProductVariantId = 0
        BindProductsToDataGridView()


    End Sub

    Sub BindProductTemplateBox()
        Dim tblProductTemplate As List(Of DAL.ProductTemplate) = svcLookup.GetProductTemplateAll()

    End Sub

    Sub BindWarehouseBox()
        Dim WarehouseSelect As New DAL.Warehouse

        WarehouseSelect.AddressId = 0
        WarehouseSelect.Id = 0
        WarehouseSelect.Name = "- Select -"
        Dim tblWarehouse As List(Of DAL.Warehouse) = svcLookup.GetWarehouseAll()
        tblWarehouse.Add(WarehouseSelect)

    End Sub

    Sub BindVendor()
        Dim VendorSelect As New DAL.Vendor
        VendorSelect.Id = 0
        VendorSelect.Name = "- Select -"
        Dim tblVendor As List(Of DAL.Vendor) = svcLookup.GetVendorAll()
        tblVendor.Add(VendorSelect)

    End Sub

    Sub BindDeliveryDateBox()
        Dim tblDeliveryDate As List(Of DAL.DeliveryDate) = svcLookup.GetDeliveryDatesAll()

    End Sub

    Dim gblFullDescription As String = ""
    Dim IsProductEditorInitialized As Boolean = False

    Dim tmpOnlyAddExistingAttrCombos As Boolean = False

    Dim clsCommon As New clsCommon
    Dim tmpMetaTitleTextBox As String = ""
    Dim tmpMetaDescriptionTextBox As String = ""
    Dim tmpMetaKeywordsTextBox As String = ""
    Dim tmpSENameTextBox As String = ""
    Dim tmpCreatedOnDateTimePicker As String = ""
    Dim tmpUpdatedOnDateTimePicker As String = ""
    Dim tmpAdminCommentTextBox1 As String = ""
    Dim tmpPublishedCheckBox1 As Boolean = True
    Dim tmpchkACL As Boolean = False
    Dim tmpAllowCustomerReviewsCheckBox As Boolean = True
    Dim tmpShowOnHomePageCheckBox As Boolean = False
    Dim tmpDeletedCheckBox1 As Boolean = False
    Dim tmplblConfirmProduct As String = ""

    Dim tmpRatingSumTextBox As String = ""
    Dim tmpProductVariantId As String = ""
    Dim tmplblConfirmPV As String = ""

    Dim tmpLowStockActivityID As String = "1"

    Dim tmpProductID As String = ""
    Dim tmpsku As String = ""
    Dim tmpName As String = ""
    Dim tmpDescription As String = ""
    Dim tmpAdminComments As String = ""
    Dim tmpPrice As String = ""
    Dim tmpOldPrice As String = ""
    Dim tmpManufacturerPartNo As String = ""
    Dim tmpPublished As Boolean = True
    Dim tmpDisplayOrder As String = "1"
    Dim tmpWeight As String = ""
    Dim tmpWidth As String = ""
    Dim tmpLength As String = ""
    Dim tmpHeight As String = ""
    Dim tmpPicture As String = ""
    Dim tmpAllowedQuantities As String = ""
    Dim tmpIsShipEnabled As Boolean = True
    Dim tmpIsFreeShipping As Boolean = False
    Dim tmpDisableBuyButton As Boolean = False
    Dim tmpAvailableForPreOrder As Boolean = True
    Dim tmpAddShippingCharge As String = "0"
    Dim tmpManageInventory As String = "0"
    Dim tmpStockQuantity As String = "1"
    Dim tmpMinStockQuantity As String = "1"
    Dim tmpTaxCategoryID As String = "0"
    Dim tmpNotifyAdmin As String = ""
    Dim tmpOrderMininumQty As String = 1
    Dim tmpOrderMaximumQty As String = 99999

    Dim tmpAvailableStartDate As String = ""
    Dim tmpAvailableEndDate As String = ""

    Dim tmpIsTaxExempt As Boolean = False
    Dim tmpDeleted As Boolean = False
    Dim tmpIsGiftCard As Boolean = False
    Dim tmpProductCost As String = ""

    Dim tmpIsRecurring As Boolean = False
    Dim tmpCycleLength As String = "0"
    Dim tmpCyclePeriod As String = "0"
    Dim tmpTotalCycles As String = "0"

    Dim tmpGTIN As String = ""

    Dim tmpProductTemplateId As String = "1"

    Dim tmpCustomerEntersPrice As Boolean = False
    Dim tmpMinimumCustomerEnteredPrice As String = "0"
    Dim tmpMaximumCustomerEnteredPrice As String = "0"

    Dim tmpGiftCardType As String = "0"

    Dim tmpBackOrders As String = "0"

    Dim tmpCallForPrice As Boolean = False

    Dim tmpDisplayStockQty As Boolean = True

    Dim tmpIsDownload As Boolean = False
    Dim tmpUmlimitedDownloads As Boolean = True
    Dim tmpHasSampleDownload As Boolean = False
    Dim tmpDownloadID As String = "0"
    Dim tmpSampleDownloadID As String = "0"
    Dim tmpMaxNumberOfDownloads As String = "0"
    Dim tmpDownloadExpirationDays As String = "0"
    Dim tmpHasUserAgreement As Boolean = False
    Dim tmpUserAgreement As String = ""
    Dim tmpDownloadURL As String = ""
    Dim tmpSampleDownloadURL As String = ""
    Dim tmpDownloadActivityType As String = "0"
    Dim tmpchkUseSampleDownloadURL As Boolean = False
    Dim tmpchkUseDownloadURL As Boolean = False

    Dim tmpdisplaystockavailability As Boolean = False

    ''' <summary>
    ''' One queued cell edit: the product Id, the grid column name (which is also the Product
    ''' property name) and the new value as text. gvProducts_CurrentRowChanged converts the text
    ''' when it flushes the queue.
    ''' </summary>
    Public Class ChangeList
        Public Property ProductId As Integer

        Public Property ColName As String

        Public Property NewVal As String

    End Class

    ''' <summary>
    ''' Ticking the box reruns the search with the picture flag set and then shows Picture1.
    ''' Unticking only hides the column, without a new query. Before a search has bound the grid
    ''' there is no Picture1 column, and both paths leave it alone.
    ''' </summary>
    Private Sub chkLoadPicture_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoadPicture.CheckedChanged
        If chkLoadPicture.Checked = True Then
            BindProductsToDataGridView()

            If gvProducts.Columns("Picture1") IsNot Nothing Then gvProducts.Columns("Picture1").IsVisible = True
        Else

            If gvProducts.Columns("Picture1") IsNot Nothing Then gvProducts.Columns("Picture1").IsVisible = False
        End If
        gvProducts.Refresh()
    End Sub

    ''' <summary>
    ''' Choosing a layout reruns the search, because SetDataGrid only runs after a search that finds
    ''' products. Otherwise the new layout is not applied until the next such search.
    ''' </summary>
    Private Sub ddGridLayout_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles ddGridLayout.SelectedIndexChanged

        BindProductsToDataGridView()
    End Sub

    ''' <summary>
    ''' Saves the current columns under the name typed or chosen in the layout dropdown, so a new
    ''' name creates a new layout and an existing name is overwritten. Only Yes saves; No and Cancel
    ''' do nothing.
    ''' </summary>
    Private Sub btnSaveLayout_Click(sender As Object, e As EventArgs) Handles btnSaveLayout.Click

        Dim reply As MsgBoxResult
        Dim LayoutName As String = ddGridLayout.Text

        If LayoutName.Trim = "" Then
            MessageBox.Show("Please enter a Layout Name")
            Return
        End If

        reply = MsgBox("You are about to save the grid definition for " & LayoutName & ".   Continue with the Save?", MsgBoxStyle.YesNoCancel)
        If reply = MsgBoxResult.Yes Then
            ' The existing rows are deleted first so that columns no longer visible do not linger.
            ' Only visible columns are stored, each with its current index; this matches
            ' SetDataGrid, which hides every column not named in the layout.
            svcBE.DeleteByScreenNameLayoutName(gblScreenName, LayoutName)

            For Each col As GridViewDataColumn In gvProducts.Columns
                If col.IsVisible = True Then
                    clsCommon.InsertUpdateColumnToBulkEditTable(gblScreenName, LayoutName, col.Name, col.IsVisible, col.Index)
                End If
            Next

            ' Rebinding replaces the dropdown items, so the saved name is set back as the dropdown
            ' text.
            BindLayoutNames()

            ddGridLayout.Text = LayoutName
            lblLayoutFeedback.Text = "Layout Saved"
            lblLayoutFeedback.ForeColor = Color.Green


        End If

    End Sub

    ''' <summary>
    ''' Deletes the layout named in the dropdown after confirmation. "default" is refused, since
    ''' SetDataGrid and initGridLayout fall back to it. The check is made on the trimmed text and is
    ''' case-sensitive.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

        Dim reply As MsgBoxResult
        Dim LayoutName As String = ddGridLayout.Text

        If LayoutName.Trim = "" Then
            MessageBox.Show("Please enter a Layout Name")
            Return
        End If

        If LayoutName.Trim = "default" Then
            MessageBox.Show("Can't delete the default layout!")
            Return

        End If

        reply = MsgBox("Are You Sure You Wish To Delete The Grid Definition for " & LayoutName & "?", MsgBoxStyle.YesNoCancel)
        If reply = MsgBoxResult.Yes Then
            svcBE.DeleteByScreenNameLayoutName(gblScreenName, LayoutName)

            lblLayoutFeedback.Text = "Layout Deleted"
            lblLayoutFeedback.ForeColor = Color.Green

            ' After the delete, the list is rebuilt, "default" is selected and the search is rerun
            ' so the grid shows the default layout.
            BindLayoutNames()
            ddGridLayout.Text = "default"
            BindProductsToDataGridView()
        End If
    End Sub


    ''' <summary>
    ''' Shows a live character count while a text cell is being edited; the sender is expected to be
    ''' the active RadTextBoxEditor. For any other editor the cast fails, the exception is swallowed
    ''' and the label is left as it was. For example, typing 37 characters into MetaTitle shows
    ''' "MetaTitle : 37/400 allowed". The limit is only displayed here, not enforced.
    ''' </summary>
    Private Sub gvProducts_ValueChanged(sender As Object, e As EventArgs) Handles gvProducts.ValueChanged

        Try

            Dim oEditor As RadTextBoxEditor = CType(sender, RadTextBoxEditor)
            Dim dString As String = oEditor.Value

            Dim colName As String = CType(CType(oEditor.OwnerElement, GridDataCellElement).ColumnInfo, GridViewTextBoxColumn).Name
            If colName = "MetaTitle" Or colName = "MetaKeywords" Then
                lblEditing.Text = colName & " : " & dString.Length & "/400 allowed"

            ElseIf colName = "MetaDescription" Then
                lblEditing.Text = colName & " : " & dString.Length & "/unlimited"

            Else
                lblEditing.Text = ""

            End If

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Shows the same count as soon as a text editor opens, before any typing. If the column is not
    ''' a text box column or the value cannot be read, the exception is swallowed and the label
    ''' keeps its previous text.
    ''' </summary>
    Private Sub gvProducts_CellEditorInitialized(sender As Object, e As GridViewCellEventArgs) Handles gvProducts.CellEditorInitialized

        Try
            Dim column As GridViewTextBoxColumn = DirectCast(DirectCast(sender, GridViewEditManager).GridViewElement.CurrentColumn, GridViewTextBoxColumn)
            Dim value = DirectCast(DirectCast(sender, GridViewEditManager).ActiveEditor, RadTextBoxEditor).Value

            If column.Name = "MetaTitle" Or column.Name = "MetaKeywords" Then
                lblEditing.Text = column.Name & " : " & value.Length & "/" & "400 allowed"


            ElseIf column.Name = "MetaDescription" Then
                lblEditing.Text = column.Name & " : " & value.Length & "/" & "unlimited"

            Else
                lblEditing.Text = ""

            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
