' Saves the product being edited on this maintenance form and loads one product variant into the
' variant tab. ProductInsertUpdate reads the product panel and does one of three things: it writes
' the base Product row when the first language is selected, it writes localized properties for any
' other language, or it deletes the product. After inserting a new product, it stores the new id
' in hdnProductID, resets hdnProductVariantID to 0 and calls BindProductVariants.
' BindProductVariants fetches variants for that id and passes them to BindProductVariantFields,
' which fills the look-up combo boxes, copies variant fields into controls and shows the variant
' picture. The hidden hdnProductID and hdnProductVariantID controls carry ids between these calls,
' and Option Strict Off allows the many implicit conversions between text, numbers and dates
' below.
Option Strict Off
Imports quaneRex.ClsLanguages
Imports quaneRex.ClsUserManagement
Imports System.IO
Imports System.Drawing.Image
Imports System.Security.Cryptography
Imports Telerik.WinControls.UI
Imports QuaneRex.DAL

Partial Public Class noP_MaintProductsNew
    Inherits frmCommon

#Region "Methods"

    ''' <summary>
    ''' Expects action to be "InsertUpdate" or "Delete". Any other value skips both branches, but
    ''' the URL record call near the top still runs first, whatever the action.
    ''' </summary>
    Public Sub ProductInsertUpdate(ByVal action As String)

        Dim svc As New svcProduct
        Dim pnlProdMain As RadPanel = pnlProducts
        Dim showMessageForLicense As Boolean = False
        showMessageForLicense = False

        'Assign to variables and New values into SEONAME
        Dim iSEProdID As String = Me.hdnProductID.Text
        Dim iSEProdSEName As String = Me.NameTextBox1.Text
        ' Runs for every action, before the action is checked. It passes the current hdnProductID
        ' text, which is still empty for a product not yet inserted, the drop-down's position
        ' rather than its selected value, the entity name "Product", and the name text.
        Dim iProdSEName As String = svcUrlRec.InsertOrUpdateUrlRecord(iSEProdID, Me.ddLanguage.SelectedIndex, "Product", iSEProdSEName)
        ' The template combo box is found by name in the products panel. If no control has that
        ' name, the lookup yields Nothing and reading SelectedValue throws. The Object value
        ' becomes a String implicitly.
        Dim iProductTemplateId As String = DirectCast(pnlProdMain.Controls("cmbTemplate"), ComboBox).SelectedValue
        'end of SEONAME


        Dim iProductId As String = Me.hdnProductID.Text
        Dim iProductName As String = Me.NameTextBox1.Text
        Dim iShortDesc As String = Me.ShortDescriptionTextBox.Text
        Dim iProdDesc As String = Me.fck1.HtmlContent
        Dim iMetaTitle As String = Me.MetaTitleTextBox.Text
        Dim iMetaDesc As String = MetaDescriptionTextBox.Text
        Dim iMetaKeyword As String = MetaKeywordsTextBox.Text
        Dim iSEName As String = SENameTextBox.Text
        Dim iCreatedOn As String = CreatedOnDateTimePicker.Text
        ' Read here but replaced by the current UTC time before use, so the picker's value is
        ' never saved.
        Dim iUpdatedOn As String = UpdatedOnDateTimePicker.Text
        Dim iAdminComment As String = AdminCommentTextBox1.Text
        Dim iPublished As Boolean = PublishedCheckBox1.Checked
        Dim iACLSuject As Boolean = chkACL.Checked
        Dim iAllowReview As Boolean = AllowCustomerReviewsCheckBox.Checked
        Dim iShowOnHome As Boolean = ShowOnHomePageCheckBox.Checked
        Dim iDeleted As Boolean = DeletedCheckBox1.Checked


        ' An unparseable created date is replaced by the current UTC time. With Option Strict Off,
        ' it is turned into text using the current culture.
        If Not IsDate(iCreatedOn) Then
            iCreatedOn = Date.UtcNow
        End If

        ' The updated time is always now in UTC, stored as culture-formatted text and converted
        ' back when assigned to the product.
        iUpdatedOn = Date.UtcNow

        'Call function to Insert or Update Product(s)
        If action = "InsertUpdate" Then

            ' Position 0 of the language drop-down is treated as the base language, whose values
            ' go into the Product row itself. Every other position stores translations as
            ' localized properties keyed by the drop-down's selected value.
            If ddLanguage.SelectedIndex = 0 Then
                'Create New Objects
                Dim pv As New Product

                'Assign Values to Object(s)
                pv.Name = iProductName
                pv.ShortDescription = iShortDesc
                pv.FullDescription = iProdDesc
                pv.AdminComment = iAdminComment
                pv.ProductTemplateId = iProductTemplateId
                pv.ShowOnHomePage = iShowOnHome
                pv.MetaKeywords = iMetaKeyword
                pv.MetaDescription = iMetaDesc
                pv.MetaTitle = iMetaTitle
                pv.SubjectToAcl = iACLSuject
                pv.AllowCustomerReviews = iAllowReview
                ' The rating sum is set to 0 on the object for both the insert and the update
                ' paths.
                pv.ApprovedRatingSum = 0
                pv.Published = iPublished
                pv.Deleted = iDeleted
                ' A string is assigned to a date property, and Option Strict Off converts it using
                ' the current culture.
                pv.CreatedOnUtc = iCreatedOn
                pv.UpdatedOnUtc = iUpdatedOn

                'Insert if ProductID is empty or Update if ProductID is set
                If iProductId = "" Then
                    'Check if they want to proceed due to exceed license
                    Dim x As Integer = 0
                    ' The licence check runs only for new products. When it returns True, nothing
                    ' is saved: a warning is shown, the fields are cleared and the method returns.
                    showMessageForLicense = DetermineIfSaveToExceedLicense()
                    If showMessageForLicense = True Then
                        ' Both the text and the title come from the language table under keys
                        ' MaintProducts1 and MaintProducts2. Only an OK button is offered, so the
                        ' user cannot choose to continue.
                        Dim returnValue As String = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts1", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts2", ""), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
                        'Clear all fields
                        ClearProductFields()
                        Return
                    Else
                        ' The returned id passes through CInt, so a non-numeric result throws
                        ' before any control is updated.
                        iProductId = svc.InsertProductQuery(pv)
                        x = CInt(iProductId)
                        ' Storing the new id lets later saves take the update path, and later
                        ' translations and deletes use this id.
                        Me.hdnProductID.Text = x
                        Me.lblConfirmProduct.Text = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System", "System", "ProdAdd", "")
                        Me.pnlProductVariant.Visible = True
                        ' With the variant id at 0, the following bind fetches by id 0. If that
                        ' returns no rows, the variant fields get their default values for a new
                        ' variant.
                        Me.hdnProductVariantID.Text = 0
                        Me.BindProductVariants()
                        ' The image upload control is looked up by name in the panel and shown
                        ' only once the product has an id.
                        pnlProdMain.Controls("txtAddproductImage").Visible = True
                    End If
                Else
                    ' CInt throws if the hidden id text is not numeric.
                    svc.UpdateProductQueryByID(pv, CInt(iProductId))
                    Me.lblConfirmProduct.Text = "Product Updated Successfully"
                End If
            Else

                'Check to see if a multi-lingual version exists first then insert else update
                Dim langList As List(Of LocalizedProperty) = svcLanguage.GetLocalizedPropertiesForProductIDandLanguageID(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product")
                ' Only the presence of any localized row for this language and product is checked.
                ' For example, if just "Name" already exists, the count is 1, so all seven keys
                ' take the update path even if the others were never inserted.
                If langList.Count = 0 Then
                    ' CInt on hdnProductID throws when it is empty, so a product must be saved in
                    ' the base language before a translation can be added. All seven keys are
                    ' written in the same order in both branches.
                    svcLanguage.InsertLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "Name", Me.NameTextBox1.Text)
                    svcLanguage.InsertLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "ShortDescription", Me.ShortDescriptionTextBox.Text)
                    svcLanguage.InsertLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "FullDescription", Me.fck1.HtmlContent)
                    svcLanguage.InsertLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "MetaTitle", Me.MetaTitleTextBox.Text)
                    svcLanguage.InsertLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "MetaKeywords", Me.MetaKeywordsTextBox.Text)
                    svcLanguage.InsertLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "MetaDescription", Me.MetaDescriptionTextBox.Text)
                    svcLanguage.InsertLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "SeName", Me.SENameTextBox.Text)
                    Me.lblConfirmProduct.Text = "Language Added Successfully"
                Else
                    svcLanguage.UpdateLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "Name", Me.NameTextBox1.Text)
                    svcLanguage.UpdateLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "ShortDescription", Me.ShortDescriptionTextBox.Text)
                    svcLanguage.UpdateLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "FullDescription", Me.fck1.HtmlContent)
                    svcLanguage.UpdateLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "MetaTitle", Me.MetaTitleTextBox.Text)
                    svcLanguage.UpdateLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "MetaKeywords", Me.MetaKeywordsTextBox.Text)
                    svcLanguage.UpdateLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "MetaDescription", Me.MetaDescriptionTextBox.Text)
                    svcLanguage.UpdateLocaleProperty(CInt(Me.ddLanguage.SelectedValue), CInt(Me.hdnProductID.Text), "Product", "SeName", Me.SENameTextBox.Text)
                    Me.lblConfirmProduct.Text = "Language Updated Successfully"
                End If
            End If

        ElseIf action = "Delete" Then
            ' Deleting needs a saved product id, since CInt("") throws. The grid row is then
            ' hidden rather than the grid being reloaded, which requires gvProducts to have a
            ' current row.
            svc.DeleteProductByProductID(CInt(iProductId))
            gvProducts.CurrentRow.IsVisible = False
            Me.lblConfirmProduct.Text = "Product Deleted Successfully"

    End If
    End Sub

    ''' <summary>
    ''' Variants are fetched using the id in hdnProductVariantID, so that text must hold an integer
    ''' before this is called; ProductInsertUpdate sets it to 0 first.
    ''' </summary>
    Public Sub BindProductVariants()

        Dim productVariants As List(Of ProductVariant) = svcProduct.GetAllVariantsByProductVariantID(CInt(Me.hdnProductVariantID.Text))
        BindProductVariantFields(productVariants)

    End Sub

    ''' <summary>
    ''' Rebuilds the look-up lists on every call, then copies each variant in the list into the same
    ''' controls, so when several variants are passed the last one's values remain. An empty list
    ''' resets the controls to new-variant defaults.
    ''' </summary>
    Public Sub BindProductVariantFields(ByVal ListPV As List(Of ProductVariant))

        lblConfirmPV.Text = ""

        'Populate ComboBoxes
        Dim cmbTC As ComboBox = cmbTaxCategoryID
        Dim TaxCatList As List(Of TaxCategory) = svcLookup.GetTaxCategory
        cmbTC.DataSource = TaxCatList
        cmbTC.ValueMember = "ID"
        ' The tax category list binds its "ID" property as the value, so SelectedValue below
        ' matches TaxCategoryId.
        cmbTC.DisplayMember = "Name"

        ' The low-stock list is not filled here; only its selection is set from the variant.
        Dim cmbLA As ComboBox = cmbLowStockActivityID

        Dim cmbIM As ComboBox = cmbManageInventory
        ' Items are cleared before adding so repeated binds do not duplicate entries. Each item's
        ' position is the stored id, so ManageInventoryMethodId 2 selects "Track inventory for
        ' this variant by attributes".
        cmbIM.Items.Clear()
        cmbIM.Items.Add("Don't track inventory for this product")
        cmbIM.Items.Add("Track inventory for this product")
        cmbIM.Items.Add("Track inventory for this variant by attributes")

        Dim cmbDAT As ComboBox = cmbDownloadActivationType
        cmbDAT.Items.Clear()
        cmbDAT.Items.Add("When order is paid")
        cmbDAT.Items.Add("Manually")

        Dim cmbBO As ComboBox = cmbBackorders
        cmbBO.Items.Clear()
        cmbBO.Items.Add("No Backorders")
        cmbBO.Items.Add("Allow quantity below 0")
        cmbBO.Items.Add("Allow quantity below 0 and notify customer")

        Dim cmbGC As ComboBox = cmbGiftCardType
        cmbGC.Items.Clear()
        cmbGC.Items.Add("Virtual")
        cmbGC.Items.Add("Physical")

        ' The download tab follows the checkbox as it is before this variant's IsDownload value is
        ' copied in further down.
        If chkIsDownload.Checked = True Then
            toggleDownloadTab("show")
        Else
            toggleDownloadTab("hide")
        End If

        If ListPV.Count > 0 Then

            For Each pv As ProductVariant In ListPV
                ' Any exception while selecting the stored tax category falls back to value 0.
                Try
                    cmbTC.SelectedValue = pv.TaxCategoryId
                Catch ex As Exception
                    cmbTC.SelectedValue = 0
                End Try

                Try
                    cmbLA.SelectedValue = pv.LowStockActivityId
                Catch ex As Exception
                    cmbLA.SelectedValue = 0
                End Try

                ' Setting SelectedIndex past the item count throws, and the catch falls back to
                ' the first item. For example, a ManageInventoryMethodId of 5 with three items
                ' selects "Don't track inventory for this product".
                Try
                    cmbIM.SelectedIndex = pv.ManageInventoryMethodId
                Catch ex As Exception
                    cmbIM.SelectedIndex = 0
                End Try

                Try
                    cmbDAT.SelectedIndex = pv.DownloadActivationTypeId
                Catch ex As Exception
                    cmbDAT.SelectedIndex = 0
                End Try

                Try
                    ' The same fallback applies here: a BackorderModeId outside 0 to 2 selects "No
                    ' Backorders".
                    cmbBO.SelectedIndex = pv.BackorderModeId
                Catch ex As Exception
                    cmbBO.SelectedIndex = 0
                End Try

                Try
                    cmbGC.SelectedIndex = pv.GiftCardTypeId
                Catch ex As Exception
                    cmbGC.SelectedIndex = 0
                End Try

                Me.NameTextBox.Text = pv.Name
                Me.IsFreeShippingCheckBox.Checked = pv.IsFreeShipping
                Me.DisableBuyButtonCheckBox.Checked = pv.DisableBuyButton
                Me.chkCallForPrice.Checked = pv.CallForPrice
                Me.ProductCost.Text = pv.ProductCost
                Me.WidthTextBox.Text = pv.Width
                Me.WeightTextBox.Text = pv.Weight
                Me.LengthTextBox.Text = pv.Length
                Me.DisplayOrderTextBox.Text = pv.DisplayOrder
                Me.AdminCommentTextBox.Text = pv.AdminComment
                Me.HeightTextBox.Text = pv.Height
                Me.PublishedCheckBox.Checked = pv.Published
                Me.OldPriceTextBox.Text = pv.OldPrice
                Me.PriceTextBox.Text = pv.Price
                Me.ManufacturerPartNumberTextBox.Text = pv.ManufacturerPartNumber
                Me.SKUTextBox.Text = pv.Sku
                Me.DescriptionTextBox.Text = pv.Description
                Me.PictureIDTextBox.Text = pv.PictureId
                Me.ProductIDTextBox.Text = pv.ProductId
                Me.ProductVariantIdTextBox.Text = pv.Id
                Me.TaxCategoryIDTextBox.Text = pv.TaxCategoryId
                Me.hdnBackorders.Text = pv.BackorderModeId
                Me.chkDisplayStockQuantity.Checked = pv.DisplayStockQuantity
                Me.hdnManageInventoryTextBox.Text = pv.ManageInventoryMethodId
                Me.chkDisplayStockLevels.Checked = pv.DisplayStockAvailability
                Me.StockQuantityTextBox.Text = pv.StockQuantity
                Me.MinStockQuantityTextBox.Text = pv.MinStockQuantity
                Me.NotifyAdminForQuantityBelowTextBox.Text = pv.NotifyAdminForQuantityBelow
                Me.OrderMinimumQuantityTextBox.Text = pv.OrderMinimumQuantity
                Me.OrderMaximumQuantityTextBox.Text = pv.OrderMaximumQuantity
                ' The low-stock selection is set again here, this time without the surrounding Try
                ' used above.
                Me.cmbLowStockActivityID.SelectedValue = pv.LowStockActivityId
                Me.LowStockActivityIDTextBox.Text = pv.LowStockActivityId
                Me.DownloadActivationTypeTextBox.Text = pv.DownloadActivationTypeId
                Me.chkIsDownload.Checked = pv.IsDownload
                Me.lblhdnDownloadID.Text = pv.DownloadId
                Me.lblhdnSampleDownloadID.Text = pv.SampleDownloadId
                Me.txtMaxDownloads.Text = pv.MaxNumberOfDownloads
                Me.chkHasSampleDownload.Checked = pv.HasSampleDownload
                Me.chkUnlimitedDownloads.Checked = pv.UnlimitedDownloads
                Me.txtAllowedQuantities.Text = pv.AllowedQuantities

                'DownloadExpirationDays
                If pv.DownloadExpirationDays.HasValue Then
                    Me.txtDownloadExpirationDays.Text = CInt(pv.DownloadExpirationDays)
                Else
                    Me.txtDownloadExpirationDays.Text = 0
                End If


                Me.chkHasUserAgreement.Checked = pv.HasUserAgreement
                Me.txtUserAgreement.Text = pv.UserAgreementText
                Me.hdnGiftCardType.Text = pv.GiftCardTypeId
                Me.chkIsGiftCard.Checked = pv.IsGiftCard
                Me.txtMaximumCustomerEnteredPrice.Text = pv.MaximumCustomerEnteredPrice
                Me.txtMinimumCustomerEnteredPrice.Text = pv.MinimumCustomerEnteredPrice
                Me.chkCustomerEntersPrice.Checked = pv.CustomerEntersPrice
                Me.txtTotalCycles.Text = pv.RecurringTotalCycles
                Me.chkIsRecurring.Checked = pv.IsRecurring
                Me.txtCycleLength.Text = pv.RecurringCycleLength
                Me.txtCyclePeriod.Text = pv.RecurringCyclePeriodId
                ' Null availability dates show as blank. Non-null dates are formatted as text
                ' using the current culture.
                If pv.AvailableEndDateTimeUtc.HasValue Then
                    Me.txtAvailableEndDate.Text = CDate(pv.AvailableEndDateTimeUtc)
                Else
                    Me.txtAvailableEndDate.Text = ""
                End If
                If pv.AvailableStartDateTimeUtc.HasValue Then
                    Me.txtAvailableStartDate.Text = CDate(pv.AvailableStartDateTimeUtc)
                Else
                    Me.txtAvailableStartDate.Text = ""
                End If
                Me.chkPreOrder.Checked = pv.AvailableForPreOrder
                Me.DeletedCheckBox.Checked = pv.Deleted
                ' The tax category is selected again using an explicit CInt, outside any Try.
                Me.cmbTaxCategoryID.SelectedValue = CInt(pv.TaxCategoryId)
                Me.IsShipEnabledCheckBox.Checked = pv.IsShipEnabled

                Me.AdditionalShippingChargeTextBox.Text = pv.AdditionalShippingCharge
                Me.IsTaxExemptCheckBox.Checked = pv.IsTaxExempt
                ' The HTML editor is loaded with the same Description that fills
                ' DescriptionTextBox.
                Me.fck2.HtmlContent = pv.Description
                Me.txtGTIN.Text = pv.Gtin

                Dim PictureIDString As String = Me.PictureIDTextBox.Text
                Dim pictureBox As PictureBox = tmpSkuPictureBox
                Dim lblRCToDelete As Label = lblRCToDeleteSKU

                ' The thumbnail has a fixed size of 108 by 81, and Zoom scales the image to fit
                ' while keeping its aspect ratio.
                pictureBox.Size = New System.Drawing.Size(108, 81)
                pictureBox.SizeMode = PictureBoxSizeMode.Zoom

                ' A picture id of "0" or blank means the variant has no picture, so the box and
                ' its delete label stay hidden.
                If (PictureIDString.Trim <> "0") And (PictureIDString.Trim <> "") Then
                    Dim picData = svcProduct.GetAllPictureDataByID(PictureIDString)
                    ' Both controls are hidden first and shown again only once an image has been
                    ' assigned. If the look-up returns no pictures, they stay hidden.
                    pictureBox.Visible = False
                    lblRCToDelete.Visible = False
                    ' Each returned picture replaces the previous one, so the last one is shown.
                    For Each pic As Picture In picData
                        ' When media is not stored in the database, the image is read from a file
                        ' in myImageDir whose name SetImageNameForVariant derives from the picture
                        ' id. Any failure to load that file is swallowed.
                        If gblMediaStoreInDb <> True Then
                            Dim filename As String = pic.Id
                            filename = SetImageNameForVariant(filename)
                            Dim pics As Bitmap = Nothing
                            Try
                                pics = New Bitmap(String.Concat(myImageDir, filename))
                            Catch ex As Exception

                            End Try
                            Try
                                pictureBox.Image = pics
                                ' Only the local reference is cleared; the PictureBox keeps the
                                ' bitmap it was given.
                                pics = Nothing
                                pictureBox.Visible = True
                                lblRCToDelete.Visible = True
                            Catch
                                Dim ms As New MemoryStream(pic.PictureBinary)
                                Dim bm As New Bitmap(ms) 'Create System.Drawing.Bitmap to hold image
                                pictureBox.Image = bm 'Take image from db to pictureBox
                                pictureBox.Visible = True
                                lblRCToDelete.Visible = True
                            End Try
                        Else
                            ' The picture's stored bytes are wrapped in a MemoryStream that is
                            ' left open, as a Bitmap built from a stream needs for as long as it
                            ' is used.
                            Dim ms As New MemoryStream(pic.PictureBinary)
                            Dim bm As New Bitmap(ms) 'Create System.Drawing.Bitmap to hold image
                            pictureBox.Image = bm 'Take image from db to pictureBox
                            pictureBox.Visible = True
                            lblRCToDelete.Visible = True
                        End If
                    Next
                Else
                    pictureBox.Visible = False
                    lblRCToDelete.Visible = False
                End If

            Next

        Else
            ' With no variant, the controls get new-variant defaults: display order 1, published,
            ' stock 10000, minimum stock 0, order quantities from 1 to 10000, shipping enabled,
            ' and picture id "0".
            cmbTC.SelectedValue = 0
            cmbLA.SelectedValue = 0
            cmbIM.SelectedIndex = 0
            cmbDAT.SelectedIndex = 0
            cmbBO.SelectedIndex = 0
            cmbGC.SelectedIndex = 0

            Me.NameTextBox.Text = ""
            Me.IsFreeShippingCheckBox.Checked = False
            Me.DisableBuyButtonCheckBox.Checked = False
            Me.chkCallForPrice.Checked = False
            Me.ProductCost.Text = ""
            Me.WidthTextBox.Text = ""
            Me.WeightTextBox.Text = ""
            Me.LengthTextBox.Text = ""
            Me.DisplayOrderTextBox.Text = "1"
            Me.AdminCommentTextBox.Text = ""
            Me.HeightTextBox.Text = ""
            Me.PublishedCheckBox.Checked = True
            Me.OldPriceTextBox.Text = ""
            Me.PriceTextBox.Text = ""
            Me.ManufacturerPartNumberTextBox.Text = ""
            Me.SKUTextBox.Text = ""
            Me.DescriptionTextBox.Text = ""
            Me.PictureIDTextBox.Text = "0"
            ' A new variant takes the parent id from hdnProductID, which ProductInsertUpdate sets
            ' right after inserting the product.
            Me.ProductIDTextBox.Text = Me.hdnProductID.Text
            Me.ProductVariantIdTextBox.Text = "0"
            Me.WarehouseIDTextBox.Text = ""
            Me.TaxCategoryIDTextBox.Text = ""
            Me.hdnBackorders.Text = ""
            Me.chkDisplayStockQuantity.Checked = False
            Me.hdnManageInventoryTextBox.Text = ""
            Me.chkDisplayStockLevels.Checked = False
            Me.StockQuantityTextBox.Text = 10000
            Me.MinStockQuantityTextBox.Text = 0
            Me.NotifyAdminForQuantityBelowTextBox.Text = ""
            Me.OrderMinimumQuantityTextBox.Text = 1
            Me.OrderMaximumQuantityTextBox.Text = 10000
            Me.cmbLowStockActivityID.SelectedValue = cmbLowStockActivityID
            Me.LowStockActivityIDTextBox.Text = ""
            Me.DownloadActivationTypeTextBox.Text = ""
            Me.chkIsDownload.Checked = False
            Me.lblhdnDownloadID.Text = "0"
            Me.lblhdnSampleDownloadID.Text = "0"
            Me.txtMaxDownloads.Text = "0"
            Me.chkHasSampleDownload.Checked = False
            Me.chkUnlimitedDownloads.Checked = False
            Me.txtDownloadExpirationDays.Text = 0
            Me.chkHasUserAgreement.Checked = False
            Me.txtUserAgreement.Text = ""
            Me.hdnGiftCardType.Text = ""
            Me.chkIsGiftCard.Checked = False
            Me.txtMaximumCustomerEnteredPrice.Text = ""
            Me.txtMinimumCustomerEnteredPrice.Text = ""
            Me.chkCustomerEntersPrice.Checked = False
            Me.txtTotalCycles.Text = ""
            Me.chkIsRecurring.Checked = False
            Me.txtCycleLength.Text = ""
            Me.txtCyclePeriod.Text = ""
            Me.txtAvailableEndDate.Text = ""
            Me.txtAvailableStartDate.Text = ""
            Me.DeletedCheckBox.Checked = False
            Me.cmbTaxCategoryID.SelectedValue = ""
            Me.IsShipEnabledCheckBox.Checked = True
            Me.AdditionalShippingChargeTextBox.Text = ""
            Me.IsTaxExemptCheckBox.Checked = False
            Me.fck2.HtmlContent = ""
            Dim description As String = ""

            Dim tabDetail As RadPageViewPage = New RadPageViewPage
            ' The page built on the line before is replaced by the "tabDetail" page looked up by
            ' name in tabVariant.
            tabDetail = tabVariant.Pages("tabDetail")

            ' These controls are found by name on the detail page. txtAddImage and
            ' lblRCToDeleteSKU are also set through the form's own fields just below, after this
            ' step.
            tabDetail.Controls("txtAddImage").Visible = True
            tabDetail.Controls("PictureIDLabel").Visible = True
            tabDetail.Controls("lblRCToDeleteSKU").Visible = True

            Me.txtAddImage.Visible = False
            Me.lblRCToDeleteSKU.Visible = False 'Make this False when Product Details is null

        End If


    End Sub

#End Region

End Class
