' Collects every field of a product variant from the variant tab pages and form controls, puts
' defaults in place of blank or non-numeric entries, saves the download and sample-download
' records, and then deletes, inserts or updates the variant or writes its localized name and
' description. The hidden product and variant ID text boxes carry state between calls. Inserting a
' variant writes the new ID back so the next save takes the update path, and the search and
' variant-clear handlers reset it to zero. The language dropdown decides between saving the
' variant record itself (first entry) and saving localized text for an existing variant. The
' remaining handlers wire buttons to these routines and to the product-level save, clear and bind
' routines.
Imports Telerik.WinControls.UI
Imports System.Windows.Forms
Imports QuaneRex.BAL
Imports QuaneRex.DAL

Partial Public Class noP_MaintProductsNew
    Inherits frmCommon

    ''' <summary>
    ''' All inputs are read and the download records saved before action is examined, so even a
    ''' Delete call writes download records first. "Delete" removes the variant; any other value
    ''' saves it.
    ''' </summary>
    Public Sub ProductVariantAction(action As String)

        Dim _pname As String, _desc As String
        Dim _download() As Byte
        Dim _productVariant As ProductVariant
        Dim _variantDetailTab, _inventoryTab, _downloadTab, _miscTab As RadPageViewPage
        Dim _sku As String, _admincomment As String

        'Detail Tab
        _variantDetailTab = New RadPageViewPage
        _inventoryTab = New RadPageViewPage
        _downloadTab = New RadPageViewPage
        _miscTab = New RadPageViewPage

        ' The four pages are taken from the tabVariant page collection by name, and their Controls
        ' collections serve every field lookup that follows.
        _variantDetailTab = Me.tabVariant.Pages.Item("tabDetail")
        _inventoryTab = Me.tabVariant.Pages.Item("tabInventory")
        _downloadTab = Me.tabVariant.Pages.Item("tabDownload")
        _miscTab = Me.tabVariant.Pages.Item("tabMisc")

        Dim _productID = Me.hdnProductID.Text
        Dim _variantID = Me.hdnProductVariantID.Text
        ' Controls(name) returns Nothing when no child has that name, so renaming or moving a
        ' control makes the cast give Nothing and reading its Text throws; none of these reads is
        ' guarded.
        _sku = CType(_variantDetailTab.Controls("SKUTextbox"), TextBox).Text
        _pname = CType(_variantDetailTab.Controls("NameTextbox"), TextBox).Text
        _desc = ""
        ' The editor read is the only guarded lookup: if the editor is missing or fails, the
        ' description stays empty and the save carries on.
        Try
            _desc = CType(_variantDetailTab.Controls("fck2"), QuaneRex.WinFckEditor.FckEditor).HtmlContent
        Catch ex As Exception

        End Try

        _admincomment = CType(_variantDetailTab.Controls("AdminCommentTextBox"), TextBox).Text
        Dim _price = CType(_variantDetailTab.Controls("PriceTextbox"), TextBox).Text
        Dim _oldPrice = CType(_variantDetailTab.Controls("OldPriceTextbox"), TextBox).Text
        Dim _mpn = CType(_variantDetailTab.Controls("ManufacturerPartNumberTextbox"), TextBox).Text

        Dim _publishedCheckbox = CType(_variantDetailTab.Controls("PublishedCheckbox"), CheckBox).Checked

        Dim _displayOrdier As String
        Dim _weight, _width, _length, _height, _pictureID, _allowedQuantities As String
        _displayOrdier = CType(_variantDetailTab.Controls("DisplayOrderTextbox"), TextBox).Text
        _weight = CType(_variantDetailTab.Controls("WeightTextbox"), TextBox).Text
        _width = CType(_variantDetailTab.Controls("WidthTextbox"), TextBox).Text
        _length = CType(_variantDetailTab.Controls("LengthTextbox"), TextBox).Text
        _height = CType(_variantDetailTab.Controls("HeightTextbox"), TextBox).Text
        _pictureID = CType(_variantDetailTab.Controls("PictureIDTextbox"), TextBox).Text

        'new fields
        _allowedQuantities = CType(_variantDetailTab.Controls("txtAllowedQuantities"), TextBox).Text


        ' Shipping, buy-button, pre-order, tax, date and deleted controls are form members rather
        ' than tab-page children, so they are read directly instead of by name.
        Dim _IsShipEnabled = Me.IsShipEnabledCheckBox.Checked
        Dim _IsFreeShipping = Me.IsFreeShippingCheckBox.Checked
        Dim _DisableBuyButtonCheckBox = Me.DisableBuyButtonCheckBox.Checked
        'Inventory Tab
        Dim _PreOrder = Me.chkPreOrder.Checked
        Dim _additionalShippingCharge = Me.AdditionalShippingChargeTextBox.Text
        ' SelectedIndex is stored as text, so an empty selection becomes "-1" and the position,
        ' not an item value, becomes ManageInventoryMethodId; the gift card type, backorder and
        ' download activation combos work the same way.
        Dim _managedInventory As String = CType(_inventoryTab.Controls("cmbManageInventory"), ComboBox).SelectedIndex
        Dim _stockQuantityTextbox As String = CType(_inventoryTab.Controls("StockQuantityTextbox"), TextBox).Text
        Dim _minStockQuantityTextbox As String = CType(_inventoryTab.Controls("MinStockQuantityTextbox"), TextBox).Text
        ' Unlike the index-based combos, low stock activity and tax category take the bound
        ' SelectedValue rather than the position.
        Dim _lowStockActivityID As String = CType(_inventoryTab.Controls("cmbLowStockActivityID"), ComboBox).SelectedValue
        Dim _taxCategoryID As String = Me.cmbTaxCategoryID.SelectedValue
        Dim _notifyAdminForQuantityBelow As String = CType(_inventoryTab.Controls("NotifyAdminForQuantityBelowTextBox"), TextBox).Text
        Dim _orderMinimumQuantity = CType(_inventoryTab.Controls("OrderMinimumQuantityTextBox"), TextBox).Text
        Dim _orderMaximumQuantity As String = CType(_inventoryTab.Controls("OrderMaximumQuantityTextBox"), TextBox).Text
        Dim _startDate As String = Me.txtAvailableStartDate.Text()
        Dim _stopDate As String = Me.txtAvailableEndDate.Text()
        Dim _isTaxExempt As Boolean = Me.IsTaxExemptCheckBox.Checked
        Dim _isDeleted As Boolean = Me.DeletedCheckBox.Checked
        'Gift card
        Dim _giftCard = CType(_miscTab.Controls("chkIsGiftCard"), CheckBox).Checked

        'Recurring payments
        Dim _ProductCost As String = CType(_variantDetailTab.Controls("ProductCost"), TextBox).Text
        Dim _isRecurring = CType(_miscTab.Controls("chkIsRecurring"), CheckBox).Checked
        Dim _recurringCycleLength = CType(_miscTab.Controls("txtCycleLength"), TextBox).Text
        Dim _recurringCyclePeriod = CType(_miscTab.Controls("txtCyclePeriod"), TextBox).Text
        Dim _recurringTotalCycles = CType(_miscTab.Controls("txtTotalCycles"), TextBox).Text
        Dim _gtin As String = CType(_miscTab.Controls("txtGTIN"), TextBox).Text
        Dim _customerEntersPrice = CType(_miscTab.Controls("chkCustomerEntersPrice"), CheckBox).Checked
        Dim _minimumCustomerEnteredPrice = CType(_miscTab.Controls("txtMinimumCustomerEnteredPrice"), TextBox).Text
        Dim _maximumCustomerEnteredPrice = CType(_miscTab.Controls("txtMaximumCustomerEnteredPrice"), TextBox).Text
        Dim _giftCardType As String = CType(_miscTab.Controls("cmbGiftCardType"), ComboBox).SelectedIndex

        Dim _backOrders As String = CType(_inventoryTab.Controls("cmbBackorders"), ComboBox).SelectedIndex
        Dim _callForPrice = CType(_variantDetailTab.Controls("chkCallForPrice"), CheckBox).Checked

        Dim _displayStockQuantity = CType(_inventoryTab.Controls("chkDisplayStockQuantity"), CheckBox).Checked

        'Download Tab
        Dim _isDownloadProduct = CType(_downloadTab.Controls("chkIsDownload"), CheckBox).Checked
        Dim _unlimitedDownloadsCheckBox = CType(_downloadTab.Controls("chkUnlimitedDownloads"), CheckBox).Checked
        Dim _sampleDownloadEnabled = CType(_downloadTab.Controls("chkHasSampleDownload"), CheckBox).Checked
        ' The download IDs come from hidden labels; "0" means no record exists yet and sends the
        ' code below into the insert branch.
        Dim _downloadID As String = CType(_downloadTab.Controls("lblhdnDownloadID"), Label).Text
        Dim _sampleDownloadID As String = CType(_downloadTab.Controls("lblhdnSampleDownloadID"), Label).Text
        Dim _maxNumberOfDownloads = CType(_downloadTab.Controls("txtMaxDownloads"), TextBox).Text
        Dim _downloadExpirationDays = CType(_downloadTab.Controls("txtDownloadExpirationDays"), TextBox).Text
        Dim _hasUserAgreementCheckBox = CType(_downloadTab.Controls("chkHasUserAgreement"), CheckBox).Checked
        Dim _userAgreement = CType(_downloadTab.Controls("txtUserAgreement"), TextBox).Text
        Dim _downloadPath As String = CType(_downloadTab.Controls("txtDownloadURL"), TextBox).Text
        Dim _sampleDownloadURL As String = CType(_downloadTab.Controls("txtSampleDownloadURL"), TextBox).Text
        Dim _downloadActivationType As String = CType(_downloadTab.Controls("cmbDownloadActivationType"), ComboBox).SelectedIndex
        Dim _useSampleDownloadUrl = CType(_downloadTab.Controls("chkUseSampleDownloadURL"), CheckBox).Checked
        Dim _useDownloadUrl = CType(_downloadTab.Controls("chkUseDownloadURL"), CheckBox).Checked

        ' This empty array becomes the DownloadBinary of both new records, so downloads created
        ' here hold only a URL.
        _download = {}

        ' Any failure in this block is shown in a message, and the download ID keeps the value read
        ' from the label.
        Try
            ' The label text is compared with a number, so VB converts it; text that is not
            ' numeric makes the conversion throw and lands in the catch below.
            If _downloadID = 0 Then
                If _downloadPath.Trim <> "" Then
                    Dim download As New QuaneRex.DAL.Download
                    download.UseDownloadUrl = _useDownloadUrl
                    download.DownloadUrl = _downloadPath
                    download.DownloadBinary = _download
                    download.ContentType = ""
                    download.Filename = ""
                    download.Extension = ""
                    download.IsNew = True
                    ' The ID returned by InsertDownload replaces the label value, so the variant
                    ' saved below points at the new record; the label itself is not updated here.
                    _downloadID = svcProduct.InsertDownload(download)
                Else
                    _downloadID = 0
                End If
            Else
                svcProduct.UpdateDownloadURLsByID(_useDownloadUrl, _downloadPath, _downloadID)
            End If
            svcProduct.UpdateDownloadURLsByID(_useDownloadUrl, _downloadPath, _downloadID)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            ' Same pattern as the main download, except that the URL update for an existing sample
            ' record happens only in the else branch.
            If _sampleDownloadID = 0 Then
                If _sampleDownloadURL.Trim <> "" Then

                    Dim download As New QuaneRex.DAL.Download
                    download.UseDownloadUrl = _useSampleDownloadUrl
                    download.DownloadUrl = _sampleDownloadURL
                    download.DownloadBinary = _download
                    download.ContentType = ""
                    download.Filename = ""
                    download.Extension = ""
                    download.IsNew = True
                    _sampleDownloadID = svcProduct.InsertDownload(download)

                Else
                    _sampleDownloadID = 0
                End If
            Else
                svcProduct.UpdateDownloadURLsByID(_useSampleDownloadUrl, _sampleDownloadURL, _sampleDownloadID)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Dim _displayStocklevels = CType(_inventoryTab.Controls("chkDisplayStockLevels"), CheckBox).Checked

        Dim _MDate, _createdDate As DateTime
        _createdDate = DateTime.Now
        _MDate = DateTime.Now

        'Logic Inserts
        If IsNumeric(_stockQuantityTextbox) Then
        Else
            ' Each check below replaces text that IsNumeric rejects, an empty box included, with a
            ' default, so a blank stock quantity is saved as 10000, and a blank minimum stock,
            ' order minimum or order maximum is saved as 1.
            _stockQuantityTextbox = CType(10000, String)
        End If

        If IsNumeric(_minStockQuantityTextbox) Then
        Else
            _minStockQuantityTextbox = CType(1, String)
        End If

        If IsNumeric(_orderMinimumQuantity) Then
        Else
            _orderMinimumQuantity = CType(1, String)
        End If

        If IsNumeric(_orderMaximumQuantity) Then
        Else
            _orderMaximumQuantity = CType(1, String)
        End If


        If IsNumeric(_additionalShippingCharge) Then
        Else
            ' A blank additional shipping charge or admin notification threshold becomes "0".
            _additionalShippingCharge = CType(0, String)
        End If


        If IsNumeric(_notifyAdminForQuantityBelow) Then
        Else
            _notifyAdminForQuantityBelow = CType(0, String)
        End If


        If IsNumeric(_notifyAdminForQuantityBelow) Then
        Else
            _notifyAdminForQuantityBelow = CType(0, String)
        End If

        If IsNumeric(_weight) Then
        Else
            ' Assigning the Integer 0 to these String variables stores "0"; weight, width, length,
            ' height, picture ID, both prices and cost all default this way.
            _weight = 0
        End If

        If IsNumeric(_width) Then
        Else
            _width = 0
        End If


        If IsNumeric(_length) Then
        Else
            _length = 0
        End If

        If IsNumeric(_height) Then
        Else
            _height = 0
        End If

        If IsNumeric(_displayOrdier) Then
        Else
            ' A blank display order becomes 1, not 0.
            _displayOrdier = 1
        End If

        If IsNumeric(_pictureID) Then
        Else
            _pictureID = 0
        End If

        If IsNumeric(_price) Then
        Else
            _price = 0
        End If

        If IsNumeric(_oldPrice) Then
        Else
            _oldPrice = 0
        End If

        If IsNumeric(_productCost) Then
        Else
            _productCost = 0
        End If

        If IsNumeric(_downloadExpirationDays) Then
        Else
            ' A blank expiration becomes 9999 days, while the max downloads box gets no default
            ' and is assigned exactly as typed.
            _downloadExpirationDays = 9999
        End If


        If IsNumeric(_recurringCycleLength) Then
        Else
            _recurringCycleLength = 0
        End If


        If IsNumeric(_recurringCyclePeriod) Then
        Else
            _recurringCyclePeriod = 0
        End If

        If IsNumeric(_recurringTotalCycles) Then
        Else
            ' Recurring cycle length and period default to 0, but total cycles defaults to 1.
            _recurringTotalCycles = 1
        End If

        If IsDate(_startDate) Then
        Else
            ' A start date that IsDate rejects becomes the previous day at midnight: DateAdd steps
            ' back one day, FormatDateTime drops the time, CDate parses the text back, and
            ' assigning to the String turns it into text again.
            _startDate = CDate(FormatDateTime(DateAdd(DateInterval.Day, -1, Now), DateFormat.ShortDate))
        End If

        If IsDate(_stopDate) Then
        Else
            ' A missing end date becomes the same day thirty years ahead, so a variant with
            ' neither date is available from yesterday onward.
            _stopDate = CDate(FormatDateTime(DateAdd(DateInterval.Year, 30, Now), DateFormat.ShortDate))
        End If

        If IsNumeric(_minimumCustomerEnteredPrice) Then
        Else
            _minimumCustomerEnteredPrice = 0
        End If

        If IsNumeric(_maximumCustomerEnteredPrice) Then
        Else
            ' Both customer-entered price limits default to 0 even when CustomerEntersPrice is
            ' checked.
            _maximumCustomerEnteredPrice = 0
        End If

        ' Every property is assigned from text or a Boolean and relies on implicit conversion to
        ' its type. Fields that get no default above, such as allowed quantities, max downloads,
        ' tax category and low stock activity, go in as read.
        _productVariant = New ProductVariant

        _productVariant.AdditionalShippingCharge = _additionalShippingCharge
        _productVariant.AdminComment = _admincomment
        _productVariant.AvailableEndDateTimeUtc = _stopDate
        _productVariant.AvailableStartDateTimeUtc = _startDate
        _productVariant.BackorderModeId = _backOrders
        _productVariant.CallForPrice = _callForPrice
        _productVariant.CustomerEntersPrice = _customerEntersPrice
        _productVariant.RecurringCycleLength = _recurringCycleLength
        _productVariant.RecurringCyclePeriodId = _recurringCyclePeriod
        _productVariant.Deleted = _isDeleted
        _productVariant.Description = _desc
        _productVariant.DisableBuyButton = _DisableBuyButtonCheckBox
        _productVariant.DisplayOrder = _displayOrdier
        _productVariant.DisplayStockAvailability = _displayStocklevels
        _productVariant.DisplayStockQuantity = _displayStockQuantity
        _productVariant.DownloadActivationTypeId = _downloadActivationType
        _productVariant.DownloadExpirationDays = _downloadExpirationDays
        ' Carries the ID produced or kept by the download block, so a failure there leaves the
        ' label's value here.
        _productVariant.DownloadId = _downloadID
        _productVariant.GiftCardTypeId = _giftCardType

        _productVariant.HasSampleDownload = _sampleDownloadEnabled
        _productVariant.HasUserAgreement = _hasUserAgreementCheckBox
        _productVariant.Height = _height
        _productVariant.IsDownload = _isDownloadProduct
        _productVariant.IsFreeShipping = _IsFreeShipping
        _productVariant.IsGiftCard = _giftCard
        _productVariant.IsRecurring = _isRecurring
        _productVariant.IsShipEnabled = _IsShipEnabled
        _productVariant.IsTaxExempt = _isTaxExempt
        _productVariant.Length = _length
        _productVariant.LowStockActivityId = _lowStockActivityID
        _productVariant.ManageInventoryMethodId = _managedInventory
        _productVariant.ManufacturerPartNumber = _mpn
        _productVariant.MaximumCustomerEnteredPrice = _maximumCustomerEnteredPrice
        _productVariant.MaxNumberOfDownloads = _maxNumberOfDownloads

        _productVariant.MinimumCustomerEnteredPrice = _minimumCustomerEnteredPrice
        _productVariant.MinStockQuantity = _minStockQuantityTextbox
        _productVariant.Name = _pname
        _productVariant.NotifyAdminForQuantityBelow = _notifyAdminForQuantityBelow
        _productVariant.OldPrice = _oldPrice
        _productVariant.OrderMaximumQuantity = _orderMaximumQuantity
        _productVariant.OrderMinimumQuantity = _orderMinimumQuantity
        _productVariant.PictureId = _pictureID
        _productVariant.Price = _price
        _productVariant.ProductCost = _productCost
        _productVariant.ProductId = _productID

        ' Id is set only for numeric text; an empty hidden box leaves Id at its default.
        If IsNumeric(_variantID) Then
            _productVariant.Id = _variantID
        End If

        _productVariant.AllowedQuantities = _allowedQuantities

        _productVariant.Published = _publishedCheckbox
        _productVariant.SampleDownloadId = _sampleDownloadID
        _productVariant.Sku = _sku
        _productVariant.StockQuantity = _stockQuantityTextbox
        _productVariant.TaxCategoryId = _taxCategoryID
        _productVariant.RecurringTotalCycles = _recurringTotalCycles
        _productVariant.UnlimitedDownloads = _unlimitedDownloadsCheckBox
        ' UpdatedOnUtc takes local time from DateTime.Now, while CreatedOnUtc on insert takes
        ' Date.UtcNow.
        _productVariant.UpdatedOnUtc = _MDate
        _productVariant.UserAgreementText = _userAgreement
        _productVariant.Weight = _weight
        _productVariant.Width = _width
        _productVariant.Gtin = _gtin
        _productVariant.AvailableForPreOrder = _PreOrder

        ' Both flags are looked up with the raw variant ID text, even for a variant not yet saved.
        _productVariant.HasDiscountsApplied = svcProduct.DetermineIfProductVariantHasDiscountsApplied(_variantID)
        _productVariant.HasTierPrices = svcProduct.DetermineIfProductVariantHasTierPrice(_variantID)

        ' The delete uses only the variant ID from everything built above. A failure is swallowed
        ' with no message and leaves the label unchanged, and Exit Sub skips the save logic in
        ' every case.
        If action = "Delete" Then
            Try
                Call svcProduct.DeleteVariantByProductVariantId(_variantID)
                ' The grid row is hidden, not removed, so the grid keeps it until it is rebound.
                Me.gvProducts.CurrentRow.IsVisible = False
                Me.lblConfirmPV.Text = "Variant Deleted Successfully"

            Catch ex As Exception

            End Try
            Exit Sub
        End If

        'Decide Update or Insert
        If _variantID = "" OrElse _variantID = 0 Then
            _variantID = -1
        End If

        If _variantID = "-1" Then

            ' Index 0 of the language list is the only one that saves the variant record; other
            ' entries write just the localized Name and Description.
            If Me.ddLanguage.SelectedIndex = 0 Then

                Try

                    _productVariant.CreatedOnUtc = Date.UtcNow

                    ' The returned ID is written back to the hidden box, so the next save updates
                    ' this variant and language saves can find it; the image and SKU controls are
                    ' shown once a variant exists.
                    Me.hdnProductVariantID.Text = svcProduct.InsertVariantQuery(_productVariant)
                    _variantDetailTab.Controls("txtAddImage").Visible = True
                    _variantDetailTab.Controls("PictureIDLabel").Visible = True
                    _variantDetailTab.Controls("lblRCToDeleteSKU").Visible = True

                    Me.lblConfirmPV.Text = "Variant Added Successfully"


                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Else
                ' Localized text needs a saved variant ID, so this branch proceeds only when the
                ' hidden box holds a positive number.
                If Val(Me.hdnProductVariantID.Text) > 0 Then
                    'Do Insert of Localized Fields here: Name and Description
                    svcLanguage.InsertLocaleProperty(Me.ddLanguage.SelectedValue, Me.hdnProductVariantID.Text, "ProductVariant", "Name", Me.NameTextBox.Text)
                    svcLanguage.InsertLocaleProperty(Me.ddLanguage.SelectedValue, Me.hdnProductVariantID.Text, "ProductVariant", "Description", fck2.HtmlContent)
                    Me.lblConfirmPV.Text = "Language Added Successfully"
                Else
                    MessageBox.Show("Save the variant in the default language before adding another language.")
                End If

            End If

        Else


            If Me.ddLanguage.SelectedIndex = 0 Then
                Try
                    ' The ID is passed separately from the object; a failed update is shown and
                    ' the confirmation label keeps its old text.
                    svcProduct.UpdateVariantQuery(_productVariant, _variantID)
                    Me.lblConfirmPV.Text = "Variant Updated Successfully"
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Else
                'Read into the Localized Table:
                'If Exists, Do Localized Update else Do Localized Insert
                Dim propLocal As List(Of LocalizedProperty) = svcLanguage.GetLocalizedPropertiesForProductIDandLanguageID(Me.ddLanguage.SelectedValue, Me.hdnProductVariantID.Text, "ProductVariant")

                ' Existence is checked once for the variant and language, so Name and Description
                ' are inserted together or updated together. These calls sit outside any Try, so a
                ' failure leaves this method as an exception.
                If propLocal.Count = 0 Then
                    'Do Insert of Localized Fields here: Name and Description
                    svcLanguage.InsertLocaleProperty(Me.ddLanguage.SelectedValue, Me.hdnProductVariantID.Text, "ProductVariant", "Name", Me.NameTextBox.Text)
                    svcLanguage.InsertLocaleProperty(Me.ddLanguage.SelectedValue, Me.hdnProductVariantID.Text, "ProductVariant", "Description", Me.fck2.HtmlContent)
                    Me.lblConfirmPV.Text = "Language Added Successfully"

                Else

                    'Do Update of Localized Fields here: Name and Description
                    svcLanguage.UpdateLocaleProperty(Me.ddLanguage.SelectedValue, Me.hdnProductVariantID.Text, "ProductVariant", "Name", Me.NameTextBox.Text)
                    svcLanguage.UpdateLocaleProperty(Me.ddLanguage.SelectedValue, Me.hdnProductVariantID.Text, "ProductVariant", "Description", Me.fck2.HtmlContent)
                    Me.lblConfirmPV.Text = "Language Updated Successfully"

                End If
            End If

        End If


    End Sub

    Public Sub BindProductTemplateBox()

        ' DisplayMember and ValueMember are set before DataSource, so the combo binds once,
        ' showing template names and returning Id as SelectedValue.
        Dim lstProductTemplate As List(Of ProductTemplate) = svcLookup.GetProductTemplateAll

        Me.cmbTemplate.DisplayMember = "Name"
        Me.cmbTemplate.ValueMember = "Id"
        Me.cmbTemplate.DataSource = lstProductTemplate
    End Sub

    Private Sub btnGetProducts_Click(sender As Object, e As EventArgs) Handles btnGetProducts.Click

        ' The grid is cleared and both hidden IDs are reset to "0" before rebinding, so no later
        ' save acts on a product or variant chosen before the search.
        ClearDatagrid()

        hdnProductID.Text = 0
        hdnProductVariantID.Text = 0
        Call ClearProductFields()
        Me.pnlProductVariant.Visible = False

        Call BindProductsToDataGridView()

    End Sub

    Private Sub btnProductClear_Click(sender As Object, e As EventArgs) Handles btnProductClear.Click
        Call ClearProductFields()
        Me.pnlProductVariant.Visible = False
        ' Returning to the first language and disabling the list makes the next product save go to
        ' the default language; only a product submit enables the list again.
        ddLanguage.SelectedIndex = 0
        ddLanguage.Enabled = False
    End Sub

    Private Sub btnProductSubmit_Click(sender As Object, e As EventArgs) Handles btnProductSubmit.Click
        ' The language list is enabled and the grid refreshed once the save call returns.
        Call ProductInsertUpdate("InsertUpdate")
        ddLanguage.Enabled = True
        Me.gvProducts.Refresh()

    End Sub

    Private Sub btnproductdelete_Click(sender As Object, e As EventArgs) Handles btnproductdelete.Click
        ' Fields are cleared and the variant panel hidden after the delete call returns.
        Call ProductInsertUpdate("Delete")
        Call ClearProductFields()
        Me.pnlProductVariant.Visible = False

    End Sub

    Private Sub btnVarSave_Click(sender As Object, e As EventArgs) Handles btnVarSave.Click
        ' "Save" is not tested by name; ProductVariantAction treats every value other than
        ' "Delete" as a save.
        Call ProductVariantAction("Save")
    End Sub

    Private Sub btnVarClear_Click(sender As Object, e As EventArgs) Handles btnVarClear.Click
        ' Resetting the hidden ID to "0" makes the next variant save an insert; the variant list
        ' is then rebound.
        Me.hdnProductVariantID.Text = "0"
        Call BindProductVariants()

    End Sub

    Private Sub btnVarDelete_Click(sender As Object, e As EventArgs) Handles btnVarDelete.Click
        ' The delete also runs the download saves that come first in ProductVariantAction.
        Call ProductVariantAction("Delete")
    End Sub
End Class
