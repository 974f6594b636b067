Imports System.Data.SqlClient
Imports QuaneRex.BAL
Imports System.Net.Mail
Imports System.Data.Entity.Infrastructure
Imports System.Data.Entity
Imports QuaneRex.DAL
Imports Telerik.WinControls.UI

Partial Public Class noP_MaintProductsQuickEntry
    Inherits frmCommon

#Region "Declaration"

#End Region

    ''' <summary>
    ''' Reads the search mode and term, stops with both inputs highlighted yellow when the term is
    ''' blank, and otherwise loads matching products and binds them to the grid. For example,
    ''' choosing the mode whose text matches cmbsearchby1 and typing only spaces trims to "", so no
    ''' query runs.
    ''' </summary>
    Public Sub BindProductsToDataGridView()
        Dim objProducts As New clsProduct
        Dim searchname As String
        Dim prdlst As New List(Of QuaneRex.DAL.Product)

        Dim ProductNameOrID As String = txtSearchBy.Text
        searchname = ""

        ' Any exception while picking the term is swallowed, leaving searchname as "". Examples
        ' are a criteria item that is not a ComboBoxItem, or no selection, so x is Nothing and
        ' x.Display throws. The blank check below then stops the search.
        Try
            ' The item text must equal the localized text for the current frmMDI.LanguageCode.
            ' With Or rather than OrElse, all three GetControlText lookups are evaluated every
            ' time.
            If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") _
                Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") _
                Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
                searchname = txtSearchBy.Text
            ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") _
                Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
                ' For category or manufacturer modes, the item's Value, not its display text,
                ' becomes the search term.
                Dim x As ComboBoxItem = cmbSearchCriteria.SelectedItem
                Dim display = x.Display
                Dim value = x.Value
                searchname = value
            End If
        Catch ex As Exception

        End Try

        ' Also reached when the selected mode matches none of the five localized texts, since
        ' searchname then stays "". Both inputs turn yellow whichever one the mode uses.
        If searchname.Trim = "" Then
            Me.cmbSearchCriteria.BackColor = Color.Yellow
            Me.txtSearchBy.BackColor = Color.Yellow
            Exit Sub
        End If

        ' The selected mode item itself is passed as the search type, along with the term, the
        ' deleted-only flag and two False flags. A Nothing result is handled below.
        prdlst = objProducts.GetProductSelectedEF(cmbSearchBy.SelectedItem, searchname, Me.chkDeletedOnly.Checked, False, False)

        'otherwise for media the filed value is not matching with cell value and 
        'the field is not showing anithing and in tooltip also it is not showing
        If gblMediaStoreInDb Then
            gvProducts.Columns("Img").FieldName = "Picture1"
            gvProducts.Columns("Img").Width = 50
        End If

        ' Assign Values to Grid if it is not null
        ' Its null only if DB structure is incompatible and does not show Picture1 column
        If prdlst Is Nothing Then
            ClearDatagrid()
            Exit Sub
        End If
        ' An empty result clears the grid the same way a Nothing result does, but continues to the
        ' end of the method rather than exiting early.
        If prdlst.Count = 0 Then
            ClearDatagrid()
        Else
            gvProducts.Visible = True
            ' The BindingSource gets the list and DataMember "Id", but the grid is given prdlst
            ' directly, so what the grid shows comes from the list alone.
            Dim reportsBindingSource As New BindingSource
            reportsBindingSource.DataSource = prdlst
            reportsBindingSource.DataMember = "Id"
            gvProducts.DataSource = prdlst

            'to show only selected columns
            For i As Integer = 0 To gvProducts.Columns.Count - 1
                ' Hiding everything first means any other product property that becomes a column
                ' stays hidden; only the columns named below are shown again.
                gvProducts.Columns(i).IsVisible = False
            Next
            gvProducts.Columns("Name").IsVisible = True
            gvProducts.Columns("Id").IsVisible = True
            If gblMediaStoreInDb Then
                gvProducts.Columns("img").IsVisible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' When the new current row has an id cell, the id goes into hdnProductID before the loaders
    ''' run. The panel is then filled and shown, fck1 is emptied, and product data, the picture list
    ''' and the selected tab's content load in that order.
    ''' </summary>
    Private Sub gvProducts_CurrentRowChanged(sender As System.Object, e As CurrentRowChangedEventArgs) Handles gvProducts.CurrentRowChanged

        Dim currrow As GridViewRowInfo = e.CurrentRow

        Dim prodid As String

        ' A row without an id cell skips loading and leaves the panel and hdnProductID as they
        ' were.
        If e.CurrentRow IsNot Nothing AndAlso Not (e.CurrentRow.Cells("id") Is Nothing) Then
            prodid = e.CurrentRow.Cells("id").Value
            hdnProductID.Text = prodid
            Me.pnlProducts.Dock = DockStyle.Fill

            pnlProducts.Visible = True

            fck1.HtmlContent = ""


            GetProductData()
            BindProductPictureList()
            GetContentBasedOnTab(pg.SelectedPage.Name)

        Else
            prodid = 0
        End If

        ' Runs on every row change, including rows without an id, and then re-enables the language
        ' list.
        LanguageChangeHandler(ddLanguage.SelectedIndex)
        Me.ddLanguage.Enabled = True
    End Sub

    Private Sub gvProducts_RowSourceNeeded(sender As System.Object, e As GridViewRowSourceNeededEventArgs) Handles gvProducts.RowSourceNeeded
    End Sub

    ''' <summary>
    ''' Puts the editor into a blank new-product state. It unchecks categories, rebinds the lookups,
    ''' refills the fixed lists, then assigns control values and shadow fields. Later assignments
    ''' win, so StockQuantityTextBox is set to "1" and then 10000, and its final text is "10000".
    ''' </summary>
    Public Sub ClearProductFields()
        Dim i As Integer
        ' Clears every category tick; with no items the loop body never runs.
        For i = 0 To listCat.Items.Count - 1
            Dim newValue As System.Windows.Forms.CheckState
            newValue = System.Windows.Forms.CheckState.Unchecked
            listCat.SetItemCheckState(i, newValue)

        Next

        Dim cmbTaxCat As ComboBox
        Dim oTaxCategory As List(Of QuaneRex.DAL.TaxCategory)
        cmbTaxCat = Me.cmbTaxCategoryID
        ' The tax categories are fetched again on each reset and bound with ID as the value and
        ' Name as the display text.
        oTaxCategory = svcLookup.GetTaxCategory
        cmbTaxCat.DataSource = oTaxCategory
        cmbTaxCat.ValueMember = "ID"
        cmbTaxCat.DisplayMember = "Name"

        Dim cmbLowStock As ComboBox
        cmbLowStock = Me.cmbLowStockActivityID
        ' Each fixed list is cleared before it is filled, so repeated resets do not add duplicate
        ' entries. The insertion order decides what index 0 means when the reset later selects it.
        cmbLowStock.Items.Clear()
        cmbLowStock.Items.Add("Nothing")
        cmbLowStock.Items.Add("Disable Buy Button")
        cmbLowStock.Items.Add("Unpublish")

        Dim cmbManageInventory As ComboBox
        cmbManageInventory = Me.cmbManageInventory
        cmbManageInventory.Items.Clear()
        ' The first entry here is the one SelectedIndex = 0 chooses below, so it is the default
        ' inventory mode.
        cmbManageInventory.Items.Add("Don't track inventory for this product")
        cmbManageInventory.Items.Add("Track inventory for this product")
        cmbManageInventory.Items.Add("Track inventory for this variant by attributes")

        Dim cmbDownloadActivationType As ComboBox
        cmbDownloadActivationType = Me.cmbDownloadActivationType
        cmbDownloadActivationType.Items.Clear()
        cmbDownloadActivationType.Items.Add("When order is paid")
        cmbDownloadActivationType.Items.Add("Manually")

        Dim cmbBackorders As ComboBox
        cmbBackorders = Me.cmbBackorders
        cmbBackorders.Items.Clear()
        cmbBackorders.Items.Add("No Backorders")
        cmbBackorders.Items.Add("Allow quantity below 0")
        cmbBackorders.Items.Add("Allow quantity below 0 and notify customer")

        Dim cmbGiftCard As ComboBox
        cmbGiftCard = Me.cmbGiftCardType
        cmbGiftCard.Items.Clear()
        cmbGiftCard.Items.Add("Virtual")
        cmbGiftCard.Items.Add("Physical")

        ' Both mark-as-new dates get the same current UTC time, so the window starts and ends at
        ' the reset moment.
        Me.dtMarkAsNewEnd.Value = DateTime.UtcNow
        Me.dtMarkAsNewStart.Value = DateTime.UtcNow

        Dim tmpnullable As Nullable(Of DateTime)
        tmpnullable = Nothing
        ' Special price dates are set to the picker's null value and the price text is blanked, so
        ' no special price carries over.
        Me.dtSpecialPriceBegin.SetToNullValue()
        Me.dtSpecialPriceEnd.SetToNullValue()
        Me.txtSpecialPrice.Text = ""

        BindRentalPeriodType()
        BindProductTemplateBox()

        BindWarehouseBox()
        BindDeliveryDateBox()

        BindVendor()
        BindBasePrices()

        ' Reset together with the three base-price controls set further down.
        Me.tmpBasepriceAmount = 0
        Me.tmpBasepriceBaseAmount = 0
        Me.tmpBasepriceEnabled = False

        ' Reads chkIsDownload before it is cleared near the end of this method, so the tab shows
        ' or hides according to the previous product's setting.
        If Me.chkIsDownload.Checked = True Then
            Call toggleDownloadTab("show")
        Else
            Call toggleDownloadTab("hide")

        End If
        Me.tmplblConfirmPV = ""

        ' The tax combo's SelectedValue is assigned three times in this method; the last
        ' assignment, an empty string, is the one left in place.
        cmbTaxCat.SelectedValue = 0
        Me.chkIsService.Checked = False
        Me.chkShipSeparately.Checked = False
        Me.chkIsRental.Checked = False
        Me.txtRentalPeriodLength.Value = 0
        Me.chkUseMultipleWarehouses.Checked = False
        Me.txtOverrideGiftCardAmt.Text = "0.00"
        Me.txtSEOName.Text = ""
        ' The Integer 0 is stored as the text "0".
        Me.lbl_hdnSeoId.Text = 0
        ' Nothing inside this block uses the With target; every assignment is qualified with Me or
        ' names a field directly, so the block only groups the statements.
        With pnlProducts
            hdnProductID.Text = ""
            Me.NameTextBox1.Text = ""
            Me.ShortDescriptionTextBox.Text = ""
            fck1.HtmlContent = ""

            tmpMetaTitleTextBox = ""
            tmpMetaDescriptionTextBox = ""
            tmpMetaKeywordsTextBox = ""
            tmpSENameTextBox = ""
            tmpCreatedOnDateTimePicker = ""
            tmpUpdatedOnDateTimePicker = ""
            tmpAdminCommentTextBox1 = ""
            Me.ProductPictureIDTextbox.Text = ""

            ' The Integer 1 becomes the string "1" in this String field.
            tmpProductTemplateId = 1
            Me.SKUTextBox.Text = ""
            Me.txtGTIN.Text = ""
            Me.ManufacturerPartNumberTextBox.Text = ""
            ' These "0.00" values are overwritten with "" further down in this block and again
            ' after it. Price, old price, cost and the dimensions therefore end up blank, not
            ' zero.
            Me.PriceTextBox.Text = "0.00"
            Me.OldPriceTextBox.Text = "0.00"
            Me.ProductCost.Text = "0.00"
            Me.WeightTextBox.Text = "0.00"
            Me.HeightTextBox.Text = "0.00"
            Me.LengthTextBox.Text = "0.00"
            Me.WidthTextBox.Text = "0.00"
            ' Replaced a few lines later by 10000, which is the value that remains.
            Me.StockQuantityTextBox.Text = "1"
            Me.dtPreOrder.SetToNullValue()
            tmpPublishedCheckBox1 = True
            tmpchkACL = False
            tmpAllowCustomerReviewsCheckBox = True
            tmpShowOnHomePageCheckBox = False
            tmpDeletedCheckBox1 = False
            tmplblConfirmProduct = ""

            cmbLowStock.SelectedIndex = 0
            cmbManageInventory.SelectedIndex = 0
            cmbDownloadActivationType.SelectedIndex = 0
            cmbGiftCard.SelectedIndex = 0
            ' Assigning the Double 0.0 to Text gives "0", not "0.00", unlike the price boxes
            ' above.
            Me.txtBasePrice.Text = 0.0
            Me.txtBasePriceBaseAmount.Text = 0.0
            Me.chkIsBasePriceEnabled.Checked = False
            Me.NameTextBox1.Text = ""
            tmpIsFreeShipping = False
            tmpDisableBuyButton = False
            tmpCallForPrice = False
            Me.ProductCost.Text = ""
            Me.WidthTextBox.Text = ""
            Me.WeightTextBox.Text = ""
            Me.LengthTextBox.Text = ""
            tmpDisplayOrder = "1"
            tmpAdminCommentTextBox1 = ""
            Me.HeightTextBox.Text = ""
            tmpPublished = True
            Me.OldPriceTextBox.Text = ""
            Me.PriceTextBox.Text = ""
            Me.ManufacturerPartNumberTextBox.Text = ""
            Me.SKUTextBox.Text = ""
            tmpDescription = ""
            Me.ProductPictureIDTextbox.Text = "0"
            ' Copies hdnProductID after it was blanked at the top of this block, so the shadow
            ' product id ends up "".
            tmpProductID = hdnProductID.Text
            tmpProductVariantId = "0"
            tmpTaxCategoryID = "0"
            tmpBackOrders = "0"
            tmpDisplayStockQty = False
            tmpManageInventory = "0"
            tmpDisplayStockQty = False
            ' The Integer 10000 is converted to the text "10000".
            Me.StockQuantityTextBox.Text = 10000
            ' Integer assignments to String fields store "0", "1" and "10000" for the minimum
            ' stock and the order quantity limits.
            tmpMinStockQuantity = 0
            ' The shadow value is "1", while NotifyAdminForQuantityBelowTextBox is set to "" after
            ' the block.
            tmpNotifyAdmin = "1"
            tmpOrderMininumQty = 1
            tmpOrderMaximumQty = 10000
            tmpLowStockActivityID = "0"
            tmpDownloadActivityType = "0"
            tmpIsDownload = False
            tmpDownloadID = "0"
            tmpSampleDownloadID = "0"
            tmpMaxNumberOfDownloads = "0"
            tmpHasSampleDownload = False
            tmpUmlimitedDownloads = False
            ' The Integer 0 is stored as "0".
            tmpDownloadExpirationDays = 0
            tmpHasUserAgreement = False
            tmpUserAgreement = ""
            tmpGiftCardType = "0"
            tmpIsGiftCard = False
            tmpMaximumCustomerEnteredPrice = ""
            tmpMinimumCustomerEnteredPrice = ""
            tmpCustomerEntersPrice = False
            tmpTotalCycles = "0"
            tmpIsRecurring = False
            tmpCycleLength = "0"
            tmpCyclePeriod = "0"
            tmpAvailableEndDate = ""
            tmpAvailableStartDate = ""
            tmpDeleted = False
            tmpTaxCategoryID = "0"
            ' Shipping is on by default, matching IsShipEnabledCheckBox, which is set True after
            ' the block.
            tmpIsShipEnabled = True
            tmpAddShippingCharge = "0"
            tmpIsTaxExempt = False
            tmpAvailableForPreOrder = False
            Me.fck2.HtmlContent = ""
        End With


        ' From here the visible controls receive their final values, overriding any set for them
        ' inside the block.
        cmbTaxCat.SelectedValue = 0
        cmbLowStock.SelectedIndex = 0
        cmbManageInventory.SelectedIndex = 0
        cmbDownloadActivationType.SelectedIndex = 0
        ' cmbBackorders is set to index 0, "No Backorders", only at this point in the method.
        cmbBackorders.SelectedIndex = 0
        cmbGiftCard.SelectedIndex = 0
        cmbProductType.SelectedIndex = 0
        Me.IsFreeShippingCheckBox.Checked = False
        Me.DisableBuyButtonCheckBox.Checked = False
        Me.chkCallForPrice.Checked = False
        Me.ProductCost.Text = ""
        Me.WidthTextBox.Text = ""
        Me.WeightTextBox.Text = ""
        Me.LengthTextBox.Text = ""
        ' New products default to display order "1" and published.
        Me.DisplayOrderTextBox.Text = "1"
        Me.AdminCommentTextBox.Text = ""
        Me.HeightTextBox.Text = ""
        Me.PublishedCheckBox.Checked = True
        Me.OldPriceTextBox.Text = ""
        Me.PriceTextBox.Text = ""
        Me.ManufacturerPartNumberTextBox.Text = ""
        Me.SKUTextBox.Text = ""
        Me.chkDisplayStockQuantity.Checked = False
        Me.chkDisplayStockLevels.Checked = False
        ' Stock 10000, minimum stock 0 and order limits 1 to 10000 are assigned as numbers and
        ' shown as their text.
        Me.StockQuantityTextBox.Text = 10000
        Me.MinStockQuantityTextBox.Text = 0
        Me.NotifyAdminForQuantityBelowTextBox.Text = ""
        Me.OrderMinimumQuantityTextBox.Text = 1
        Me.OrderMaximumQuantityTextBox.Text = 10000
        Me.cmbLowStockActivityID.SelectedIndex = 0
        Me.DownloadActivationTypeTextBox.Text = ""
        Me.chkIsDownload.Checked = False
        Me.lblhdnDownloadID.Text = "0"
        Me.lblhdnSampleDownloadID.Text = "0"
        Me.txtMaxDownloads.Text = "0"
        Me.chkHasSampleDownload.Checked = False
        Me.chkUnlimitedDownloads.Checked = False
        ' The Integer 0 shows as "0".
        Me.txtDownloadExpirationDays.Text = 0
        Me.chkHasUserAgreement.Checked = False
        Me.txtUserAgreement.Text = ""
        Me.chkIsGiftCard.Checked = False
        Me.txtMaximumCustomerEnteredPrice.Text = ""
        Me.txtMinimumCustomerEnteredPrice.Text = ""
        Me.chkCustomerEntersPrice.Checked = False
        ' The recurring fields are blanked here, while their shadow values above are "0".
        Me.txtTotalCycles.Text = ""
        Me.chkIsRecurring.Checked = False
        Me.txtCycleLength.Text = ""
        Me.txtCyclePeriod.Text = ""
        Me.txtAvailableEndDate.Text = ""
        Me.txtAvailableStartDate.Text = ""
        Me.DeletedCheckBox.Checked = False

        ' Last of the three tax-combo assignments, so its final SelectedValue is an empty string.
        Me.cmbTaxCategoryID.SelectedValue = ""
        Me.IsShipEnabledCheckBox.Checked = True
        Me.AdditionalShippingChargeTextBox.Text = ""
        Me.IsTaxExemptCheckBox.Checked = False
        ' fck2 is emptied both inside the block and here.
        Me.fck2.HtmlContent = ""

        Dim s1 As String = ""
    End Sub
End Class
