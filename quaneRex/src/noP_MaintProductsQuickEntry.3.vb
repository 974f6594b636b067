Imports System.ServiceModel
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Partial Public Class noP_MaintProductsQuickEntry
    Inherits quaneRex.frmCommon

    ''' <summary>
    ''' Fills the edit form from the product whose ID is in hdnProductID. It rebuilds the
    ''' fixed-choice combos, then copies each returned product's values into the tmp fields and the
    ''' controls. Several lookups are wrapped so that a bad value falls back to a default and the
    ''' rest of the form still loads.
    ''' </summary>
    Public Sub GetProductData()
        ' Everything else in the method depends on this list. If it is empty, the loop never runs,
        ' so the form is left with rebuilt combos and no product values.
        Dim lProduct As List(Of QuaneRex.DAL.Product) = svcProduct.GetProductDataByProductID(hdnProductID.Text)
        ' Clears any earlier confirmation text so it does not carry over to the product being
        ' loaded.
        lblConfirmProduct.Text = ""
        ' These combos are cleared and refilled on every call so repeated loads do not duplicate
        ' their items. Item order matters: the stored IDs are used directly as SelectedIndex, so
        ' LowStockActivityId 1 selects "Disable Buy Button", and reordering the items would change
        ' every mapping.
        With cmbLowStockActivityID
            .Items.Clear()
            .Items.Add("Nothing")
            .Items.Add("Disable Buy Button")
            .Items.Add("Unpublish")
        End With

        ' ManageInventoryMethodId 0, 1 and 2 map by position to these three entries.
        With cmbManageInventory
            .Items.Clear()
            .Items.Add("Don't track inventory for this product")
            .Items.Add("Track inventory for this product")
            .Items.Add("Track inventory for this variant by attributes")
        End With
        ' DownloadActivationTypeId 0 selects "When order is paid" and 1 selects "Manually".
        With cmbDownloadActivationType
            .Items.Clear()
            .Items.Add("When order is paid")
            .Items.Add("Manually")
        End With
        ' BackorderModeId 0–2 map by position; for example, 2 selects the notify-customer option.
        With cmbBackorders
            .Items.Clear()
            .Items.Add("No Backorders")
            .Items.Add("Allow quantity below 0")
            .Items.Add("Allow quantity below 0 and notify customer")
        End With
        ' GiftCardTypeId 0 is Virtual and 1 is Physical.
        With cmbGiftCardType
            .Items.Clear()
            .Items.Add("Virtual")
            .Items.Add("Physical")
        End With
        ' Normally one product comes back. If several do, each pass overwrites the same controls,
        ' so the last product's values remain.
        For Each lProductX As QuaneRex.DAL.Product In lProduct
            tmpAdminCommentTextBox1 = lProductX.AdminComment
            tmpAllowCustomerReviewsCheckBox = lProductX.AllowCustomerReviews
            tmpProductTemplateId = lProductX.ProductTemplateId
            NameTextBox1.Text = lProductX.Name
            ShortDescriptionTextBox.Text = lProductX.ShortDescription
            tmpMetaDescriptionTextBox = lProductX.MetaDescription
            tmpMetaKeywordsTextBox = lProductX.MetaKeywords
            tmpMetaTitleTextBox = lProductX.MetaTitle
            tmpDeletedCheckBox1 = lProductX.Deleted
            tmpchkACL = lProductX.SubjectToAcl
            tmpPublishedCheckBox1 = lProductX.Published
            tmpShowOnHomePageCheckBox = lProductX.ShowOnHomePage
            tmpBasepriceAmount = lProductX.BasepriceAmount
            tmpBasepriceBaseAmount = lProductX.BasepriceBaseAmount
            tmpBasepriceBaseUnitId = lProductX.BasepriceBaseUnitId
            tmpBasepriceEnabled = lProductX.BasepriceEnabled
            tmpBasepriceUnitId = lProductX.BasepriceUnitId

            ' The product's UTC date values are converted to strings here; they are not shown in a
            ' control by this method.
            tmpCreatedOnDateTimePicker = lProductX.CreatedOnUtc
            tmpUpdatedOnDateTimePicker = lProductX.UpdatedOnUtc
            tmpRatingSumTextBox = lProductX.ApprovedRatingSum

            ' The picture lookup runs once per loop pass, again by the ID in hdnProductID.
            Dim lProduct_picture_mapping As List(Of QuaneRex.DAL.Picture) = svcProduct.GetAllProductPictureDataByProductIDFirstOne(hdnProductID.Text)
            If lProduct_picture_mapping.Count > 0 Then
                ' If several pictures are returned, each assignment overwrites the last, so the
                ' final Id in the list remains.
                For Each lProduct_picture_mappingX As QuaneRex.DAL.Picture In lProduct_picture_mapping
                    ProductPictureIDTextbox.Text = lProduct_picture_mappingX.Id
                Next
            Else
                ' No picture yields "0" in the box rather than leaving the previous product's
                ' picture ID.
                ProductPictureIDTextbox.Text = 0
            End If

            ' The editor is initialised before its HTML content is set; this happens again on
            ' every loop pass.
            initProductEditor()
            gblFullDescription = lProductX.FullDescription
            Me.fck1.HtmlContent = gblFullDescription

            chkShowOnHomePage.Checked = lProductX.ShowOnHomePage
            chkAllowCustomerReviews.Checked = lProductX.AllowCustomerReviews
            chkACL.Checked = lProductX.SubjectToAcl

            ' Any exception while assigning the special-price start date leaves the picker empty
            ' (null value) instead of stopping the load.
            Try
                dtSpecialPriceBegin.Value = lProductX.SpecialPriceStartDateTimeUtc
            Catch ex As Exception
                dtSpecialPriceBegin.SetToNullValue()
            End Try

            Try
                ' Same rule for the end date: a failure leaves this picker empty, independent of
                ' the start date.
                dtSpecialPriceEnd.Value = lProductX.SpecialPriceEndDateTimeUtc
            Catch ex As Exception
                dtSpecialPriceEnd.SetToNullValue()
            End Try
            Try
                ' On failure the special price box is emptied rather than keeping the previous
                ' product's text.
                txtSpecialPrice.Text = lProductX.SpecialPrice
            Catch ex As Exception
                txtSpecialPrice.Text = Nothing
            End Try
            'Mark as new
            chkMarkAsNew.Checked = lProductX.MarkAsNew
            ' Unlike the special-price pickers, a failure here sets the current UTC time, so the
            ' picker always ends up with a date.
            Try
                dtMarkAsNewStart.Value = lProductX.MarkAsNewStartDateTimeUtc
            Catch ex As Exception
                dtMarkAsNewStart.Value = DateTime.UtcNow
            End Try
            Try
                ' Same fallback as the start date: the current UTC time.
                dtMarkAsNewEnd.Value = lProductX.MarkAsNewEndDateTimeUtc
            Catch ex As Exception
                dtMarkAsNewEnd.Value = DateTime.UtcNow
            End Try
            Try
                ' A failure shows "0.00" so the box never keeps a stale amount.
                txtOverrideGiftCardAmt.Text = lProductX.OverriddenGiftCardAmount
            Catch ex As Exception
                txtOverrideGiftCardAmt.Text = "0.00"
            End Try
            ' The tax list is fetched and rebound on every loop pass. ValueMember "ID" is what
            ' lets the later SelectedValue assignments match TaxCategoryId.
            Dim lTaxCategory As List(Of QuaneRex.DAL.TaxCategory) = svcLookup.GetTaxCategory
            Dim lcb As ComboBox = cmbTaxCategoryID
            With lcb
                .DataSource = lTaxCategory
                .ValueMember = "ID"
                .DisplayMember = "Name"
            End With
            ' The slug is read for the selected language; with no language text selected it is
            ' read for language ID 0. lbl_hdnSeoId records which language ID was used, e.g. "0" in
            ' the fallback case.
            If ddLanguage.SelectedText <> "" Then
                txtSEOName.Text = svcProduct.GetSlugByEntID_EntName_Language(Convert.ToInt32(hdnProductID.Text), Convert.ToInt32(ddLanguage.SelectedValue), "Product")
                lbl_hdnSeoId.Text = ddLanguage.SelectedValue
            Else
                txtSEOName.Text = svcProduct.GetSlugByEntID_EntName_Language(Convert.ToInt32(hdnProductID.Text), Convert.ToInt32("0"), "Product")
                lbl_hdnSeoId.Text = "0"
            End If

            Try
                ' If the product's tax category cannot be selected, value 0 is tried instead.
                lcb.SelectedValue = lProductX.TaxCategoryId
            Catch ex As Exception
                lcb.SelectedValue = 0
            End Try

            'cmbLowStockActivityID
            Try
                ' SelectedIndex must lie between -1 and the item count minus 1. An ID such as 3
                ' raises ArgumentOutOfRangeException, which is caught here so the first entry is
                ' chosen instead.
                cmbLowStockActivityID.SelectedIndex = lProductX.LowStockActivityId

            Catch ex As Exception
                cmbLowStockActivityID.SelectedIndex = 0
            End Try
            'cmbManageInventory
            Try
                ' An out-of-range method ID falls back to the first entry, "Don't track inventory
                ' for this product".
                cmbManageInventory.SelectedIndex = lProductX.ManageInventoryMethodId
            Catch ex As Exception
                cmbManageInventory.SelectedIndex = 0
            End Try
            'cmbDownloadActivationType
            Try
                ' Falls back to "When order is paid" when the stored ID is outside 0–1.
                cmbDownloadActivationType.SelectedIndex = lProductX.DownloadActivationTypeId
            Catch ex As Exception
                cmbDownloadActivationType.SelectedIndex = 0
            End Try

            'cmbBackOrder
            Try
                ' Falls back to "No Backorders" when the stored mode is outside 0–2.
                cmbBackorders.SelectedIndex = lProductX.BackorderModeId
            Catch ex As Exception
                cmbBackorders.SelectedIndex = 0
            End Try
            'cmbGiftCardTypeID
            Try
                ' Falls back to Virtual when the stored type is outside 0–1.
                cmbGiftCardType.SelectedIndex = lProductX.GiftCardTypeId
            Catch ex As Exception
                cmbGiftCardType.SelectedIndex = 0
            End Try

            Try
                ' Matching is by value, so cmbTemplate must already be bound to a list whose value
                ' member holds template IDs. On failure the first template is selected.
                cmbTemplate.SelectedValue = lProductX.ProductTemplateId
            Catch ex As Exception
                cmbTemplate.SelectedIndex = 0
            End Try

            IsFreeShippingCheckBox.Checked = lProductX.IsFreeShipping
            DisableBuyButtonCheckBox.Checked = lProductX.DisableBuyButton

            chkCallForPrice.Checked = lProductX.CallForPrice
            ' Numeric and decimal values below are turned into text on assignment, so their
            ' formatting follows the current culture.
            ProductCost.Text = lProductX.ProductCost
            WidthTextBox.Text = lProductX.Width
            WeightTextBox.Text = lProductX.Weight
            LengthTextBox.Text = lProductX.Length

            DisplayOrderTextBox.Text = lProductX.DisplayOrder

            AdminCommentTextBox.Text = lProductX.AdminComment
            HeightTextBox.Text = lProductX.Height

            PublishedCheckBox.Checked = lProductX.Published
            OldPriceTextBox.Text = lProductX.OldPrice
            PriceTextBox.Text = lProductX.Price
            ManufacturerPartNumberTextBox.Text = lProductX.ManufacturerPartNumber
            SKUTextBox.Text = lProductX.Sku

            ' The service checkbox reflects
            ' IsTelecommunicationsOrBroadcastingOrElectronicServices.
            chkIsService.Checked = lProductX.IsTelecommunicationsOrBroadcastingOrElectronicServices
            chkShipSeparately.Checked = lProductX.ShipSeparately

            chkIsRental.Checked = lProductX.IsRental
            ' The rental length goes into a spin editor's numeric Value rather than a text box.
            txtRentalPeriodLength.Value = lProductX.RentalPriceLength
            chkUseMultipleWarehouses.Checked = lProductX.UseMultipleWarehouses

            'cmbRentalPricePeriodId
            cmbRentalPeriodType.SelectedValue = lProductX.RentalPricePeriodId
            ' This checkbox reflects DisplayStockAvailability.
            chkDisplayStockQuantity.Checked = lProductX.DisplayStockQuantity
            chkDisplayStockLevels.Checked = lProductX.DisplayStockAvailability
            StockQuantityTextBox.Text = lProductX.StockQuantity
            MinStockQuantityTextBox.Text = lProductX.MinStockQuantity
            NotifyAdminForQuantityBelowTextBox.Text = lProductX.NotifyAdminForQuantityBelow
            OrderMinimumQuantityTextBox.Text = lProductX.OrderMinimumQuantity
            OrderMaximumQuantityTextBox.Text = lProductX.OrderMaximumQuantity
            ' The low-stock index is assigned a second time from the stored ID, with the same
            ' fallback as the guarded assignment above.
            Try
                cmbLowStockActivityID.SelectedIndex = lProductX.LowStockActivityId
            Catch ex As Exception
                cmbLowStockActivityID.SelectedIndex = 0
            End Try
            ' The raw activation type ID is also shown as text, alongside the
            ' cmbDownloadActivationType selection.
            DownloadActivationTypeTextBox.Text = lProductX.DownloadActivationTypeId

            chkIsDownload.Checked = lProductX.IsDownload

            ' The download IDs are kept as text in labels, so the form holds them without an
            ' editor.
            lblhdnDownloadID.Text = lProductX.DownloadId
            lblhdnSampleDownloadID.Text = lProductX.SampleDownloadId

            txtMaxDownloads.Text = lProductX.MaxNumberOfDownloads
            chkHasSampleDownload.Checked = lProductX.HasSampleDownload
            chkUnlimitedDownloads.Checked = lProductX.UnlimitedDownloads
            txtAllowedQuantities.Text = lProductX.AllowedQuantities
            ' A missing expiration day count is shown as 0, so the box is never blank.
            If lProductX.DownloadExpirationDays.HasValue Then
                txtDownloadExpirationDays.Text = lProductX.DownloadExpirationDays
            Else
                txtDownloadExpirationDays.Text = 0
            End If
            chkHasUserAgreement.Checked = lProductX.HasUserAgreement

            txtUserAgreement.Text = lProductX.UserAgreementText

            chkIsGiftCard.Checked = lProductX.IsGiftCard

            txtMaximumCustomerEnteredPrice.Text = lProductX.MaximumCustomerEnteredPrice
            txtMinimumCustomerEnteredPrice.Text = lProductX.MinimumCustomerEnteredPrice
            chkCustomerEntersPrice.Checked = lProductX.CustomerEntersPrice

            txtTotalCycles.Text = lProductX.RecurringTotalCycles
            chkIsRecurring.Checked = lProductX.IsRecurring

            txtCycleLength.Text = lProductX.RecurringCycleLength
            txtCyclePeriod.Text = lProductX.RecurringCyclePeriodId
            ' A missing end date leaves the masked box empty; a present one is converted to text,
            ' which the mask then has to accept.
            If lProductX.AvailableEndDateTimeUtc.HasValue Then
                txtAvailableEndDate.Text = lProductX.AvailableEndDateTimeUtc
            Else
                txtAvailableEndDate.Text = ""
            End If

            ' Same treatment for the start date: empty when there is no value.
            If lProductX.AvailableStartDateTimeUtc.HasValue Then
                txtAvailableStartDate.Text = lProductX.AvailableStartDateTimeUtc
            Else
                txtAvailableStartDate.Text = ""
            End If
            chkPreOrder.Checked = lProductX.AvailableForPreOrder

            DeletedCheckBox.Checked = lProductX.Deleted
            ' Sets the tax category a second time by value, without the fallback used earlier.
            cmbTaxCategoryID.SelectedValue = lProductX.TaxCategoryId
            IsShipEnabledCheckBox.Checked = lProductX.IsShipEnabled

            AdditionalShippingChargeTextBox.Text = lProductX.AdditionalShippingCharge
            IsTaxExemptCheckBox.Checked = lProductX.IsTaxExempt
            ' Warehouse, vendor and delivery-date combos match by SelectedValue, so their lists
            ' must already be bound before this method runs.
            cmbWarehouse.SelectedValue = lProductX.WarehouseId

            cmbVendor.SelectedValue = lProductX.VendorId
            cmbDeliveryDate.SelectedValue = lProductX.DeliveryDateId

            Try
                ' Falls back to the current UTC time, like the mark-as-new pickers.
                dtPreOrder.Value = lProductX.PreOrderAvailabilityStartDateTimeUtc
            Catch ex As Exception
                dtPreOrder.Value = DateTime.UtcNow
            End Try
            ' The base-price controls are filled from the snapshot fields set at the top of the
            ' loop, not read again from the product.
            chkIsBasePriceEnabled.Checked = tmpBasepriceEnabled
            txtBasePrice.Text = tmpBasepriceAmount
            txtBasePriceBaseAmount.Text = tmpBasepriceBaseAmount
            ddBasePriceUnit.SelectedValue = tmpBasepriceUnitId
            ddBasePriceBaseUnit.SelectedValue = tmpBasepriceBaseUnitId

            txtGTIN.Text = lProductX.Gtin
            chkLimitedToStores.Checked = lProductX.LimitedToStores

            ' Only product types 5 and 10 are mapped, to indexes 0 and 1. Any other ID leaves the
            ' combo's previous selection in place.
            If lProductX.ProductTypeId = 5 Then
                cmbProductType.SelectedIndex = 0
            ElseIf lProductX.ProductTypeId = 10 Then
                cmbProductType.SelectedIndex = 1
            End If
            ' The parent grouped product ID is shown as text.
            txtParentProductid.Text = (lProductX.ParentGroupedProductId)

            chkShowIndividually.Checked = lProductX.VisibleIndividually

            'SeoTab
            MetaDescriptionTextBox.Text = lProductX.MetaDescription
            MetaKeywordsTextBox.Text = lProductX.MetaKeywords
            MetaTitleTextBox.Text = lProductX.MetaTitle


            ' This check runs after chkIsDownload has been set from the product, so the download
            ' tab's visibility always matches the loaded product.
            If chkIsDownload.Checked Then
                toggleDownloadTab("show")
            Else
                toggleDownloadTab("hide")
            End If
            ' This is the last value set in each loop pass.
            chkOnlyAddExistingAttrCombos.Checked = lProductX.AllowAddingOnlyExistingAttributeCombinations


        Next
    End Sub
End Class
