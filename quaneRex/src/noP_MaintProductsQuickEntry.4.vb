Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Telerik.Data
Imports Telerik.WinControls.UI.Docking
Imports System.Security.Cryptography
Imports QuaneRex.DAL

Partial Public Class noP_MaintProductsQuickEntry
    Inherits quaneRex.frmCommon

    ''' <summary>
    ''' Reads every product control on the form, replaces blank or non-numeric entries with fixed
    ''' defaults, then acts on the action string. "InsertUpdate" saves the base product or its
    ''' translation, depending on the language drop-down. "Delete" removes the product and its URL
    ''' slug. The comparison is exact and case-sensitive, so any other action string reads the form
    ''' and then does nothing. Several conversions run before the branch, so an unconvertible value
    ''' throws before anything is written.
    ''' </summary>
    Sub ProductInsertUpdate(ByVal action As String)

        Dim svcProd As New QuaneRex.DAL.svcProduct
        ' The panel is kept so that a child control can be looked up by name after a successful
        ' insert.
        Dim productPanel As Telerik.WinControls.UI.RadPanel = pnlProducts

        Dim boolLicense As Boolean = False

        boolLicense = False

        Dim tmpProductID As String
        ' An empty hidden ID marks a product not yet saved, which sends an "InsertUpdate" to the
        ' insert path. The hidden ID is read again before the branch.
        tmpProductID = (hdnProductID.Text)

        Dim ProductNameTextBox As String = NameTextBox1.Text
        Dim tmpShortDescriptionTextBox As String = ShortDescriptionTextBox.Text
        Dim tmpFullDescriptionTextBox As String = ""
        ' An empty editor falls back to the HTML held in gblFullDescription, and whichever text
        ' wins is written back to it. Example: the editor is cleared and the global still holds
        ' the earlier HTML, so the earlier HTML is saved and kept for the next call.
        If fck1.HtmlContent = "" Then
            tmpFullDescriptionTextBox = gblFullDescription
        Else
            tmpFullDescriptionTextBox = fck1.HtmlContent
        End If
        gblFullDescription = tmpFullDescriptionTextBox

        Dim boolShowOnHomePage As Boolean
        Dim CustomMetaKeywordsTextBox As String
        Dim CustomMetaDescriptionTextBox As String
        Dim CustomMetaTitleTextBox As String
        Dim CustomSEName As String
        Dim tmpAdminCommentTextBox As String
        Dim CreatedOnDateTextBox As String
        Dim UpdatedOnDateTextBox As String
        Dim boolSubjectToAcl As Boolean
        Dim boolAllowCustomerReviews As Boolean

        Dim boolPublished As Boolean
        Dim strSKU As String

        Dim ProductType As String = ""
        Dim AdminComment As String

        CustomMetaTitleTextBox = MetaTitleTextBox.Text
        CustomMetaDescriptionTextBox = MetaDescriptionTextBox.Text
        CustomMetaKeywordsTextBox = MetaKeywordsTextBox.Text
        ' The SEO name and both timestamps come from values not declared in this method rather
        ' than from controls.
        CustomSEName = tmpSENameTextBox
        CreatedOnDateTextBox = tmpCreatedOnDateTimePicker
        UpdatedOnDateTextBox = tmpUpdatedOnDateTimePicker

        Dim IsDownloadDelivered As Boolean = chkIsService.Checked
        ' The rental length and rental period conversions have no fallback, so those boxes must
        ' hold convertible values. A blank or non-numeric gift-card override box saves 0.
        Dim RentalPriceLength As Integer = Convert.ToInt32(txtRentalPeriodLength.Value)
        Dim RentalPricePeriodID As Integer = CInt(cmbRentalPeriodType.SelectedValue)
        Dim tmpOverrideGiftCardAmount As Decimal = If(IsNumeric(txtOverrideGiftCardAmt.Text), CDec(txtOverrideGiftCardAmt.Text), 0D)

        Dim tmpSpecialPrice As Nullable(Of Decimal) = Nothing
        ' A special price that cannot be converted is swallowed, and the value stays Nothing,
        ' which later stores no special price.
        Try
            tmpSpecialPrice = CDec(txtSpecialPrice.Text)
        Catch ex As Exception
        End Try
        Dim tmpSpecialPriceBegin As Date = dtSpecialPriceBegin.Value
        Dim tmpSpecialPriceEnd As Date = dtSpecialPriceEnd.Value

        ' The update stamp is the local time rendered as text in the current culture. It is
        ' converted back to a Date when assigned to the entity.
        UpdatedOnDateTextBox = CStr(Now)
        tmpAdminCommentTextBox = AdminCommentTextBox.Text
        boolPublished = PublishedCheckBox.Checked
        boolSubjectToAcl = chkACL.Checked
        boolAllowCustomerReviews = chkAllowCustomerReviews.Checked
        boolShowOnHomePage = chkShowOnHomePage.Checked

        ' A missing or unparseable creation date becomes the current time, so a new product always
        ' gets a creation stamp.
        If Not IsDate(CreatedOnDateTextBox) Then
            CreatedOnDateTextBox = CStr(Date.UtcNow)
        End If

        strSKU = SKUTextBox.Text
        AdminComment = AdminCommentTextBox.Text

        ' Price, old price, part number, size, picture, stock and cost go into variables not
        ' declared here. Those variables are overwritten with defaults below when non-numeric.
        tmpPrice = PriceTextBox.Text
        tmpOldPrice = OldPriceTextBox.Text
        tmpManufacturerPartNo = ManufacturerPartNumberTextBox.Text
        Dim tmpDisplayOrder As String = DisplayOrderTextBox.Text
        tmpWeight = WeightTextBox.Text
        tmpWidth = WidthTextBox.Text
        tmpLength = LengthTextBox.Text
        tmpHeight = HeightTextBox.Text

        tmpPicture = ProductPictureIDTextbox.Text

        Dim AllowedQuantities As String = txtAllowedQuantities.Text

        Dim IsShipEnabled As Boolean = IsShipEnabledCheckBox.Checked
        Dim IsFreeShipping As Boolean = IsFreeShippingCheckBox.Checked
        Dim boolDisableBuyButton As Boolean = DisableBuyButtonCheckBox.Checked
        Dim boolAvailableForPreOrder As Boolean = chkPreOrder.Checked
        Dim AdditionalShippingCharge As String = AdditionalShippingChargeTextBox.Text
        ' Manage-inventory, low-stock, gift-card, backorder and download-activation IDs are taken
        ' from the combo's position, not a bound value. The combo item order must match the stored
        ' IDs. Tax category, warehouse, vendor and delivery date use SelectedValue instead.
        Dim tmpManageInventory As String = CStr(cmbManageInventory.SelectedIndex)
        tmpStockQuantity = StockQuantityTextBox.Text
        Dim MinStockQuantity As String = MinStockQuantityTextBox.Text
        Dim LowStockActivityID As String = CStr(cmbLowStockActivityID.SelectedIndex)
        Dim TaxCategoryID As String = CStr(cmbTaxCategoryID.SelectedValue)
        Dim NotifyAdminForQuantityBelow As String = NotifyAdminForQuantityBelowTextBox.Text
        Dim OrderMinimumQuantity As String = OrderMinimumQuantityTextBox.Text
        Dim OrderMaximumQuantity As String = OrderMaximumQuantityTextBox.Text

        Dim AvailableStartDate As String = txtAvailableStartDate.Text
        Dim AvailableEndDate As String = txtAvailableEndDate.Text

        Dim IsTaxExempt As Boolean = IsTaxExemptCheckBox.Checked
        Dim boolDeleted As Boolean = DeletedCheckBox.Checked
        Dim IsGiftCard As Boolean = chkIsGiftCard.Checked

        tmpProductCost = ProductCost.Text
        Dim IsRecurring As Boolean = chkIsRecurring.Checked
        Dim RecurringCycleLength As String = txtCycleLength.Text
        Dim RecurringCyclePeriod As String = txtCyclePeriod.Text
        Dim RecurringTotalCycles As String = txtTotalCycles.Text
        Dim GTIN As String = txtGTIN.Text

        Dim boolIsGrouped As Boolean

        ' Tier-price lookup happens only for an existing product. A new product always stores
        ' False in HasTierPrices.
        If tmpProductID <> "" Then
            boolIsGrouped = svcProduct.DetermineIfProductHasTierPrice(tmpProductID)
        Else
            boolIsGrouped = False

        End If


        Dim CustomerEntersPrice As Boolean = chkCustomerEntersPrice.Checked
        Dim MinimumCustomerEnteredPrice As String = txtMinimumCustomerEnteredPrice.Text
        Dim MaximumCustomerEnteredPrice As String = txtMaximumCustomerEnteredPrice.Text
        Dim GiftCardType As String = CStr(cmbGiftCardType.SelectedIndex)

        Dim Backorders As String = CStr(cmbBackorders.SelectedIndex)
        Dim CallForPrice As Boolean = chkCallForPrice.Checked
        Dim DisplayStockQuantity As Boolean = chkDisplayStockQuantity.Checked
        Dim IsDownload As Boolean = chkIsDownload.Checked
        Dim UnlimitedDownloads As Boolean = chkUnlimitedDownloads.Checked
        Dim HasSampleDownload As Boolean = chkHasSampleDownload.Checked

        Dim DownloadID As String = lblhdnDownloadID.Text
        Dim SampleDownloadID As String = lblhdnSampleDownloadID.Text
        Dim MaxNumberOfDownloads As String = txtMaxDownloads.Text
        Dim DownloadExpirationDays As String = txtDownloadExpirationDays.Text
        Dim HasUserAgreement As Boolean = chkHasUserAgreement.Checked
        Dim UserAgreement As String = txtUserAgreement.Text
        Dim DownloadURL As String = txtDownloadURL.Text
        Dim sampleDownloadLink As String = txtSampleDownloadURL.Text
        Dim DownloadActivationTypeID As String = CStr(cmbDownloadActivationType.SelectedIndex)
        Dim UseSampleDownloadURL As Boolean = chkUseSampleDownloadURL.Checked
        Dim UseDownloadURL As Boolean = chkUseDownloadURL.Checked
        Dim DisplayStockAvailability As Boolean = chkDisplayStockLevels.Checked

        ' CInt of a combo with no selection yields 0, so an unselected warehouse, vendor or
        ' delivery date is stored as ID 0.
        Dim WarehouseID As Integer = CInt(cmbWarehouse.SelectedValue)
        Dim VendorID As Integer = CInt(cmbVendor.SelectedValue)
        Dim DeliveryDateID As Integer = CInt(cmbDeliveryDate.SelectedValue)

        ' A pre-order value whose text contains a slash is cut to its short date, which drops the
        ' time of day. Any other value, or a conversion error, falls back to the current UTC time.
        Dim PreOrderDate As Date = Date.UtcNow
        Try
            If InStr(dtPreOrder.Value, "/") > 0 Then
                PreOrderDate = FormatDateTime(dtPreOrder.Value, DateFormat.ShortDate)
            Else
                PreOrderDate = Date.UtcNow
            End If
        Catch ex As Exception
            PreOrderDate = Date.UtcNow
        End Try

        Dim tmpDate As Date
        Dim tmpDate2 As Date

        ' tmpDate2 is assigned to UpdatedOnUtc after the string stamp, so the entity ends up with
        ' this value.
        tmpDate = Date.UtcNow
        tmpDate2 = Date.UtcNow

        ' Blank or non-numeric entries get fixed defaults before saving. Example: an empty stock
        ' box saves 10000. Empty order minimum and maximum boxes both save 1, so a customer can
        ' buy exactly one. Dimensions, prices, cost and shipping charge save 0.
        If Not IsNumeric(tmpStockQuantity) Then
            tmpStockQuantity = 10000
        End If

        If Not IsNumeric(MinStockQuantity) Then
            MinStockQuantity = 1
        End If

        If Not IsNumeric(OrderMinimumQuantity) Then
            OrderMinimumQuantity = 1
        End If

        If Not IsNumeric(OrderMaximumQuantity) Then
            OrderMaximumQuantity = 1
        End If

        If Not IsNumeric(AdditionalShippingCharge) Then
            AdditionalShippingCharge = 0
        End If

        If Not IsNumeric(NotifyAdminForQuantityBelow) Then
            NotifyAdminForQuantityBelow = 0
        End If
        If Not IsNumeric(NotifyAdminForQuantityBelow) Then
            NotifyAdminForQuantityBelow = 0
        End If

        If Not IsNumeric(tmpWeight) Then
            tmpWeight = 0
        End If

        If Not IsNumeric(tmpWidth) Then
            tmpWidth = 0
        End If


        If Not IsNumeric(tmpLength) Then
            tmpLength = 0
        End If

        If Not IsNumeric(tmpHeight) Then
            tmpHeight = 0
        End If

        ' Display order defaults to 1 and picture ID to 0.
        If Not IsNumeric(tmpDisplayOrder) Then
            tmpDisplayOrder = 1
        End If

        If Not IsNumeric(tmpPicture) Then
            tmpPicture = 0
        End If

        If Not IsNumeric(tmpPrice) Then
            tmpPrice = 0
        End If

        If Not IsNumeric(tmpOldPrice) Then
            tmpOldPrice = 0
        End If

        If Not IsNumeric(tmpProductCost) Then
            tmpProductCost = 0
        End If

        ' Download expiry defaults to 9999 days. Recurring length and period default to 0, and
        ' total cycles to 1.
        If Not IsNumeric(DownloadExpirationDays) Then
            DownloadExpirationDays = 9999
        End If

        If Not IsNumeric(RecurringCycleLength) Then
            RecurringCycleLength = 0
        End If
        If Not IsNumeric(RecurringCyclePeriod) Then
            RecurringCyclePeriod = 0
        End If
        If Not IsNumeric(RecurringTotalCycles) Then
            RecurringTotalCycles = 1
        End If
        tmpOnlyAddExistingAttrCombos = chkOnlyAddExistingAttrCombos.Checked

        ' A missing start date becomes midnight yesterday, so the product is available at once. A
        ' missing end date becomes midnight 30 years ahead. Both are stored back as
        ' culture-formatted text.
        If Not IsDate(AvailableStartDate) Then
            AvailableStartDate = CDate(FormatDateTime(DateAdd(DateInterval.Day, -1, Now), DateFormat.ShortDate))
        End If

        If Not IsDate(AvailableEndDate) Then
            AvailableEndDate = CDate(FormatDateTime(DateAdd(DateInterval.Year, 30, Now), DateFormat.ShortDate))
        End If


        If Not IsNumeric(MaxNumberOfDownloads) Then
            MaxNumberOfDownloads = 0
        End If

        If Not IsNumeric(MinimumCustomerEnteredPrice) Then
            MinimumCustomerEnteredPrice = 0
        End If

        If Not IsNumeric(MaximumCustomerEnteredPrice) Then
            MaximumCustomerEnteredPrice = 0
        End If


        tmpProductID = (hdnProductID.Text)
        ' A blank or non-numeric parent product box saves 0.
        Dim ParentGroupedProductID As Integer = If(IsNumeric(txtParentProductid.Text), CInt(txtParentProductid.Text), 0)
        Dim VisibleIndividually As Boolean = chkShowIndividually.Checked

        ' Only the first two product-type entries are mapped, to 5 and 10. Any other selection
        ' saves 0.
        Dim intProductType As Integer = 0
        If cmbProductType.SelectedIndex = 0 Then
            intProductType = 5
        ElseIf cmbProductType.SelectedIndex = 1 Then
            intProductType = 10
        End If

        ' Blank or non-numeric base-price amounts save 0. The unit IDs come from the drop-downs'
        ' bound values.
        tmpBasepriceEnabled = chkIsBasePriceEnabled.Checked
        tmpBasepriceAmount = If(IsNumeric(txtBasePrice.Text), CDec(txtBasePrice.Text), 0D)
        tmpBasepriceBaseAmount = If(IsNumeric(txtBasePriceBaseAmount.Text), CDec(txtBasePriceBaseAmount.Text), 0D)
        tmpBasepriceUnitId = CInt(ddBasePriceUnit.SelectedValue)
        tmpBasepriceBaseUnitId = CInt(ddBasePriceBaseUnit.SelectedValue)
        ' The template ID is kept as text and converted with CInt when assigned to the entity.
        Dim intProductTemplateID As String = cmbTemplate.SelectedValue

        If action = "InsertUpdate" Then


            ' The first language entry edits the base product row. Any other entry writes
            ' translated text for the product already saved under the hidden ID.
            If ddLanguage.SelectedIndex = 0 Then
                ' A fresh entity is filled for both insert and update. Update passes it with the
                ' ID, so every column is taken from the form.
                Dim eProduct = New QuaneRex.DAL.Product

                eProduct.Name = ProductNameTextBox
                eProduct.ShortDescription = tmpShortDescriptionTextBox
                eProduct.FullDescription = tmpFullDescriptionTextBox
                eProduct.AdminComment = tmpAdminCommentTextBox
                eProduct.ProductTemplateId = CInt(intProductTemplateID)
                eProduct.ShowOnHomePage = boolShowOnHomePage

                eProduct.MetaKeywords = CustomMetaKeywordsTextBox
                eProduct.MetaDescription = CustomMetaDescriptionTextBox
                eProduct.MetaTitle = CustomMetaTitleTextBox

                eProduct.SubjectToAcl = boolSubjectToAcl
                eProduct.AllowCustomerReviews = boolAllowCustomerReviews
                eProduct.ApprovedRatingSum = 0

                eProduct.BasepriceAmount = tmpBasepriceAmount
                eProduct.BasepriceBaseAmount = tmpBasepriceBaseAmount
                eProduct.BasepriceBaseUnitId = tmpBasepriceBaseUnitId
                eProduct.BasepriceEnabled = tmpBasepriceEnabled
                eProduct.BasepriceUnitId = tmpBasepriceUnitId

                eProduct.Published = boolPublished
                eProduct.Deleted = boolDeleted

                ' Text stamps convert implicitly to Date using the current culture. Numeric text
                ' fields assigned below convert the same way, which is why the defaults above make
                ' them numeric first.
                eProduct.CreatedOnUtc = CreatedOnDateTextBox
                eProduct.UpdatedOnUtc = UpdatedOnDateTextBox


                eProduct.AdditionalShippingCharge = AdditionalShippingCharge
                eProduct.AdminComment = AdminComment
                eProduct.AvailableEndDateTimeUtc = AvailableEndDate
                eProduct.AvailableStartDateTimeUtc = AvailableStartDate
                eProduct.BackorderModeId = Backorders
                eProduct.CallForPrice = CallForPrice
                eProduct.CustomerEntersPrice = CustomerEntersPrice

                eProduct.RecurringCycleLength = RecurringCycleLength
                eProduct.RecurringCyclePeriodId = RecurringCyclePeriod


                eProduct.Deleted = boolDeleted
                eProduct.DisableBuyButton = boolDisableBuyButton
                eProduct.DisplayOrder = tmpDisplayOrder
                eProduct.DisplayStockAvailability = DisplayStockAvailability
                eProduct.DisplayStockQuantity = DisplayStockQuantity
                eProduct.DownloadActivationTypeId = DownloadActivationTypeID
                eProduct.DownloadExpirationDays = DownloadExpirationDays
                eProduct.DownloadId = DownloadID
                eProduct.GiftCardTypeId = GiftCardType
                eProduct.HasSampleDownload = HasSampleDownload
                eProduct.HasUserAgreement = HasUserAgreement
                eProduct.MarkAsNew = chkMarkAsNew.Checked
                eProduct.MarkAsNewStartDateTimeUtc = dtMarkAsNewStart.Value
                eProduct.MarkAsNewEndDateTimeUtc = dtMarkAsNewEnd.Value

                Dim tmpNullDec As Nullable(Of Decimal) = Nothing
                Dim tmpNullDate As Nullable(Of Date) = Nothing

                ' IsNumeric is False for Nothing, so an unconvertible special price is stored as
                ' null.
                If IsNumeric(tmpSpecialPrice) Then
                    eProduct.SpecialPrice = tmpSpecialPrice
                Else
                    eProduct.SpecialPrice = tmpNullDec
                End If
                ' The Date is always valid, so the 1900 cut-off alone decides whether the start is
                ' kept. An earlier value, such as an unset picker minimum, stores null. The end
                ' date follows the same rule.
                If IsDate(tmpSpecialPriceBegin) And tmpSpecialPriceBegin > Convert.ToDateTime("01/01/1900") Then
                    eProduct.SpecialPriceStartDateTimeUtc = tmpSpecialPriceBegin
                Else
                    eProduct.SpecialPriceStartDateTimeUtc = tmpNullDate
                End If

                If IsDate(tmpSpecialPriceEnd) And tmpSpecialPriceEnd > Convert.ToDateTime("01/01/1900") Then
                    eProduct.SpecialPriceEndDateTimeUtc = tmpSpecialPriceEnd
                Else
                    eProduct.SpecialPriceEndDateTimeUtc = tmpNullDate
                End If

                eProduct.OverriddenGiftCardAmount = tmpOverrideGiftCardAmount

                eProduct.HasTierPrices = boolIsGrouped

                eProduct.Height = tmpHeight
                eProduct.IsDownload = IsDownload
                eProduct.IsFreeShipping = IsFreeShipping
                eProduct.IsGiftCard = IsGiftCard
                eProduct.IsRecurring = IsRecurring
                eProduct.IsShipEnabled = IsShipEnabled
                eProduct.IsTaxExempt = IsTaxExempt
                eProduct.Length = tmpLength
                eProduct.LowStockActivityId = LowStockActivityID
                eProduct.ManageInventoryMethodId = tmpManageInventory
                eProduct.ManufacturerPartNumber = tmpManufacturerPartNo
                eProduct.MaximumCustomerEnteredPrice = MaximumCustomerEnteredPrice

                eProduct.MaxNumberOfDownloads = CInt(MaxNumberOfDownloads)
                eProduct.MinimumCustomerEnteredPrice = CDec(MinimumCustomerEnteredPrice)
                eProduct.MinStockQuantity = CInt(MinStockQuantity)
                eProduct.WarehouseId = WarehouseID
                eProduct.DeliveryDateId = DeliveryDateID
                eProduct.PreOrderAvailabilityStartDateTimeUtc = PreOrderDate
                eProduct.VendorId = VendorID
                eProduct.NotifyAdminForQuantityBelow = CInt(NotifyAdminForQuantityBelow)
                eProduct.OldPrice = tmpOldPrice
                eProduct.OrderMaximumQuantity = CInt(OrderMaximumQuantity)
                eProduct.OrderMinimumQuantity = CInt(OrderMinimumQuantity)
                eProduct.Price = tmpPrice
                eProduct.ProductCost = tmpProductCost
                eProduct.AllowedQuantities = AllowedQuantities

                eProduct.Published = boolPublished

                eProduct.SampleDownloadId = SampleDownloadID
                eProduct.Sku = strSKU

                eProduct.StockQuantity = tmpStockQuantity

                eProduct.TaxCategoryId = TaxCategoryID
                eProduct.RecurringTotalCycles = RecurringTotalCycles
                eProduct.UnlimitedDownloads = UnlimitedDownloads
                eProduct.UpdatedOnUtc = tmpDate2
                eProduct.UserAgreementText = UserAgreement
                eProduct.Weight = tmpWeight
                eProduct.Width = tmpWidth
                eProduct.Gtin = GTIN
                eProduct.AvailableForPreOrder = boolAvailableForPreOrder

                eProduct.LimitedToStores = chkLimitedToStores.Checked


                eProduct.ProductTypeId = intProductType
                eProduct.ParentGroupedProductId = ParentGroupedProductID
                eProduct.VisibleIndividually = VisibleIndividually

                eProduct.AllowAddingOnlyExistingAttributeCombinations = tmpOnlyAddExistingAttrCombos
                eProduct.IsTelecommunicationsOrBroadcastingOrElectronicServices = IsDownloadDelivered
                eProduct.ShipSeparately = chkShipSeparately.Checked

                eProduct.IsRental = chkIsRental.Checked
                eProduct.RentalPriceLength = RentalPriceLength
                eProduct.RentalPricePeriodId = RentalPricePeriodID

                eProduct.UseMultipleWarehouses = chkUseMultipleWarehouses.Checked



                ' An empty hidden ID means insert. Anything else updates the row with that ID.
                If (tmpProductID = "") Then
                    Dim intTmpProductID = 0

                    '********* DETERMINE LICENSE **********************************
                    boolLicense = DetermineIfSaveToExceedLicense()
                    ' A True licence result shows the localised warning, clears the form, and
                    ' leaves before any insert, so no product or slug is written.
                    If boolLicense Then
                        Dim selection As String = CStr(MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts1", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts2", ""), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1))
                        ClearProductFields()
                        Exit Sub
                    End If
                    '*************************************************************

                    tmpProductID = svcProd.InsertProductQuery(eProduct)
                    ' The new ID returned by the insert goes into the hidden field. Saving the
                    ' same form again therefore takes the update path instead of inserting a
                    ' duplicate.
                    intTmpProductID = tmpProductID
                    hdnProductID.Text = intTmpProductID
                    lblConfirmProduct.Text = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System", "System", "ProdAdd", "")

                    '***** INSERT SEO **********************************
                    Dim GetSeoName As String
                    Dim UrlRec = New QuaneRex.BAL.UrlRecord
                    ' The slug is built from the product name, with False as the last argument,
                    ' where the update path passes True. The hidden SEO ID label must hold integer
                    ' text. The returned slug is shown in the SEO box.
                    GetSeoName = UrlRec.InsertOrUpdateUrlRecord(CInt(tmpProductID), Convert.ToInt32(lbl_hdnSeoId.Text), "Product", ProductNameTextBox, "", False)

                    txtSEOName.Text = GetSeoName

                    ' The add-image control is hidden once the product exists.
                    productPanel.Controls("txtAddproductImage").Visible = False

                Else
                    svcProd.UpdateProductQueryByID(eProduct, CInt(tmpProductID))
                    lblConfirmProduct.Text = "Product Updated Successfully"


                    '***** UPDATE SEO **********************************
                    Dim UpdatedSEOName As String = ""

                    ' An empty SEO box rebuilds the slug from the product name. Otherwise the
                    ' typed SEO text is passed in both text arguments, and the returned slug
                    ' replaces the box contents.
                    If txtSEOName.Text = "" Then
                        UpdatedSEOName = svcUrlRec.InsertOrUpdateUrlRecord(CInt(tmpProductID), Convert.ToInt32(lbl_hdnSeoId.Text), "Product", ProductNameTextBox, "", True)
                    Else
                        UpdatedSEOName = svcUrlRec.InsertOrUpdateUrlRecord(CInt(tmpProductID), Convert.ToInt32(lbl_hdnSeoId.Text), "Product", txtSEOName.Text, txtSEOName.Text, True)
                    End If
                    txtSEOName.Text = UpdatedSEOName
                End If
            ElseIf IsNumeric(hdnProductID.Text) Then

                ' The translation rows are looked up for the selected language and the hidden
                ' product ID, which must already hold a saved product's number. If none exist, all
                ' seven properties are inserted; otherwise all seven are updated.
                Dim tmpLocalizedList As List(Of QuaneRex.DAL.LocalizedProperty) = svcLanguage.GetLocalizedPropertiesForProductIDandLanguageID(ddLanguage.SelectedValue, hdnProductID.Text, "Product")
                If tmpLocalizedList.Count = 0 Then
                    svcLanguage.InsertLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "Name", NameTextBox1.Text)
                    svcLanguage.InsertLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "ShortDescription", ShortDescriptionTextBox.Text)
                    ' Translated full description is taken straight from the editor, without the
                    ' gblFullDescription fallback used for the base product.
                    svcLanguage.InsertLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "FullDescription", fck1.HtmlContent)
                    ' Meta title, keywords and description come from the meta boxes, the SE name
                    ' from the value LanguageChangeHandler loaded.
                    svcLanguage.InsertLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "MetaTitle", MetaTitleTextBox.Text)
                    svcLanguage.InsertLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "MetaKeywords", MetaKeywordsTextBox.Text)
                    svcLanguage.InsertLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "MetaDescription", MetaDescriptionTextBox.Text)
                    svcLanguage.InsertLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "SeName", tmpSENameTextBox)
                    lblConfirmProduct.Text = "Language Added Successfully"

                Else

                    svcLanguage.UpdateLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "Name", NameTextBox1.Text)
                    svcLanguage.UpdateLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "ShortDescription", ShortDescriptionTextBox.Text)
                    svcLanguage.UpdateLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "FullDescription", fck1.HtmlContent)
                    svcLanguage.UpdateLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "MetaTitle", MetaTitleTextBox.Text)
                    svcLanguage.UpdateLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "MetaKeywords", MetaKeywordsTextBox.Text)
                    svcLanguage.UpdateLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "MetaDescription", MetaDescriptionTextBox.Text)
                    svcLanguage.UpdateLocaleProperty(CInt(ddLanguage.SelectedValue), CInt(hdnProductID.Text), "Product", "SeName", tmpSENameTextBox)
                    lblConfirmProduct.Text = "Language Updated Successfully"

                End If

            End If
        ElseIf action = "Delete" Then
            ' Deletion runs only when the hidden ID is numeric, so an unsaved form deletes
            ' nothing.
            If IsNumeric(tmpProductID) Then
                svcProd.DeleteProductByProductID(CInt(tmpProductID))

                Try
                    ' The grid's current row is hidden rather than reloaded, so the list drops the
                    ' product without a refresh.
                    gvProducts.CurrentRow.IsVisible = False
                Catch ex As Exception
                    'Do Nothing if delete from product edit page
                End Try
                lblConfirmProduct.Text = "Product Deleted Successfully"
                ' After the product row goes, its URL slug for entity "Product" with language ID 0
                ' is deleted too.
                svcProduct.DeleteSlugByLang_EntId_EntName(tmpProductID, 0, "Product")
            End If

        End If

    End Sub



End Class
