' Updates existing store products and their variants from one imported spreadsheet row, reading
' that row's values from form-level tmp fields that must be filled before either update runs. Both
' update routines take the product id ByRef and leave in it the product id to use for later
' attribute data. When the test-run box is checked, nothing is written and intTotUpdates is still
' incremented. Failures are reported the same way three times: appended to strBld, written through
' objStreamWriter, and added to the list view. The rest of the file pads image names, fills the
' import path from file dialogs, and updates the attribute list view on the UI thread.
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports System.Text
Imports System.Threading
Imports System.ComponentModel

Imports QuaneRex.DAL

Partial Public Class frmImportXLSNew
    Inherits frmCommon

    ''' <summary>
    ''' Saves the current row's product fields over the product with ID retProductID, then sets
    ''' retProductID to the Id of the product whose name equals tmpName, unless that product is
    ''' itself named so. All tmp fields must already hold the current row's values. In a test run
    ''' nothing is saved, but the name lookup below still runs.
    ''' </summary>
    Sub UpdateProduct(ByRef retProductID)

        ' Serves both the by-id read and update and the by-name lookup at the end.
        Dim objProduct1 As New DAL.svcProduct
        Dim svcProduct1 As New DAL.svcProduct

        If chkRunTest.Checked = False Then
            'seName
            Dim SeName As String = svcUrlRec.InsertOrUpdateUrlRecord(retProductID, Nothing, "Product", tmpName)

            Dim arrProducts As New DAL.Product
            arrProducts.Name = tmpName
            arrProducts.Sku = tmpSKU
            arrProducts.ShortDescription = tmpShortDescription
            arrProducts.FullDescription = tmpFullDescription
            arrProducts.AdminComment = ""
            arrProducts.ProductTemplateId = CInt(tmpProductTemplateId)
            arrProducts.ShowOnHomePage = tmpShowOnHomePage
            arrProducts.MetaKeywords = tmpMetaKeywords
            arrProducts.MetaDescription = tmpMetaDescription
            arrProducts.MetaTitle = tmpMetaTitle
            arrProducts.AllowCustomerReviews = tmpAllowCustomerReviews
            arrProducts.ApprovedRatingSum = 0
            arrProducts.Published = tmpPublished
            ' The assignment further down with tmpProductDeleted replaces this False, so the
            ' sheet's deleted flag is what gets saved.
            arrProducts.Deleted = False
            arrProducts.CreatedOnUtc = tmpCreatedOn
            arrProducts.UpdatedOnUtc = tmpUpdatedOn
            arrProducts.Deleted = tmpProductDeleted
            ' Runs before the stored flags are copied in below, so anything it puts into
            ' HasTierPrices or HasDiscountsApplied is overwritten.
            SetProductVariantValues(arrProducts)
            Try
                ' As for its variant, the product's tier-price and discount flags stay as stored.
                Dim stored As DAL.Product = objProduct1.GetProductDataByProductID(retProductID).Single
                ' Single throws if the id matches no row or several rows, and then the update
                ' below is skipped and the catch reports it.
                arrProducts.HasTierPrices = stored.HasTierPrices
                arrProducts.HasDiscountsApplied = stored.HasDiscountsApplied
                objProduct1.UpdateProductQueryByID(arrProducts, retProductID)

            Catch ex As Exception

                ' LCase makes the match case-insensitive against the message text LINQ's Single
                ' gives when more than one row matches. Every other failure, including an id with
                ' no row, takes the Else branch.
                If LCase(ex.Message) = "sequence contains more than one element" Then
                    ' This branch ends with the lv83 text and the name instead of the exception
                    ' message. The same text goes to strBld, the log writer and the list view.
                    strBld.Append(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv82", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv83", "") & tmpName)
                    objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv82", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv83", "") & tmpName)
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv82", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv83", "") & tmpName)
                Else
                    ' The report uses the same lv82, lv60, lv35 and lv21 texts as above but ends
                    ' with the raw exception message.
                    strBld.Append(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv82", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
                    objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv82", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv82", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
                End If
            End Try
            'Update complete on the product for the variant information.
        Else
            'Update one record in the product table to complete the test, after the 1st update set a counter to increment
            'variable intTottalUpdates
            intTotUpdates += 1
        End If

        'Get productid for attribute data insertion
        Dim arrProd1 As List(Of DAL.Product) = objProduct1.GetDataOrderByProductNameEquals(False, tmpName)

        ' If several products share the name, the last Id wins, unless the product passed in is one
        ' of them. If none match, retProductID keeps the value passed in.
        If Not arrProd1.Select(Function(p) p.Id).Contains(CInt(retProductID)) Then
            ' For example, if the ids returned are 7 and 12 and the id passed in is 5, the result
            ' is 12. If 7 was passed in, it stays 7.
            For Each row In arrProd1
                retProductID = row.Id
            Next
        End If
    End Sub

    ''' <summary>
    ''' For each variant whose SKU equals the trimmed tmpSku, builds a new variant from the tmp
    ''' fields and writes it over that variant's id. tmpSku is untyped, so Trim is resolved at run
    ''' time. With no match, nothing is written or counted and retProductID is unchanged.
    ''' </summary>
    Sub UpdateProductVariant(ByVal tmpSku, ByRef retProductID)

        Dim rowx As DAL.ProductVariant

        ' Several variants can share a SKU, and each of them receives the same sheet values.
        Dim arrProd1 As List(Of DAL.ProductVariant) = svcProduct.GetAllVariantsBySKU(tmpSku.trim)

        For Each row In arrProd1

            Dim varid As Integer
            varid = CType(row.Id, Integer)

            rowx = New DAL.ProductVariant

            rowx.AdditionalShippingCharge = CType(tmpAdditionalShippingCharge, Decimal)
            rowx.AdminComment = ""
            ' This default and the start date on the next line are replaced by the sheet's start
            ' and end dates further down.
            rowx.AvailableEndDateTimeUtc = DateAdd(DateInterval.Year, 100, Now)
            rowx.AvailableStartDateTimeUtc = CDate("1/1/1900")
            rowx.CallForPrice = tmpCallForPrice
            rowx.CustomerEntersPrice = tmpCustomerEntersPrice
            rowx.RecurringCycleLength = CType(tmpCycleLength, Integer)
            rowx.RecurringCyclePeriodId = CType(tmpCyclePeriod, Integer)
            ' Deleted, DisplayOrder, Published and DownloadExpirationDays are set again lower down
            ' from the sheet. Those later values are the ones written.
            rowx.Deleted = False
            rowx.Description = tmpVariantDescription
            rowx.DisableBuyButton = CType(tmpDisableBuyButton, Boolean)
            rowx.DisableWishlistButton = tmpDisableWishlistButton
            rowx.DisplayOrder = 1
            rowx.DisplayStockAvailability = tmpDisplayStockAvailability
            rowx.DisplayStockQuantity = tmpDisplayStockQuantity
            rowx.DownloadActivationTypeId = CType(tmpDownloadActivationType, Integer)
            rowx.DownloadExpirationDays = 10000
            rowx.DownloadId = CType(tmpDownloadID, Integer)
            rowx.GiftCardTypeId = tmpGiftCardType
            rowx.HasSampleDownload = tmpHasSampleDownload
            rowx.HasUserAgreement = tmpHasUserAgreement
            rowx.Height = CType(tmpHeight, Decimal)
            rowx.IsDownload = tmpIsDownload
            rowx.IsFreeShipping = tmpIsFreeShipping
            rowx.IsGiftCard = tmpIsGiftcard
            rowx.IsRecurring = tmpIsRecurring
            rowx.IsShipEnabled = tmpIsShipEnabled
            rowx.IsTaxExempt = tmpIsTaxExempt
            rowx.Length = CType(tmpLength, Decimal)
            rowx.LowStockActivityId = tmpLowStockActivityID
            rowx.ManageInventoryMethodId = CType(tmpManageInventory, Integer)
            rowx.ManufacturerPartNumber = tmpManufacturerPartNumber
            rowx.MaximumCustomerEnteredPrice = CType(tmpMaximumCustomerEnteredPrice, Decimal)
            rowx.MaxNumberOfDownloads = CType(tmpMaxNumberOfDownloads, Integer)
            rowx.MinimumCustomerEnteredPrice = CType(tmpMinimumCustomerEnteredPrice, Decimal)
            rowx.MinStockQuantity = CType(tmpMinStockQuantity, Integer)
            rowx.Name = tmpVariantName
            rowx.NotifyAdminForQuantityBelow = CType(tmpNotifyAdminForQuantityBelow, Integer)
            rowx.OldPrice = CType(tmpOldPrice, Decimal)
            rowx.OrderMaximumQuantity = CType(tmpOrderMaximumQuantity, Integer)
            rowx.OrderMinimumQuantity = CType(tmpOrderMinimumQuantity, Integer)
            ' The picture comes from the form-wide gblVariantImageID rather than from a tmp field.
            rowx.PictureId = CType(gblVariantImageID, Integer)
            ' These two flags come from the discount and tier-price data already stored for this
            ' variant id, not from the sheet, so an update does not clear them.
            rowx.HasDiscountsApplied = svcProduct.DetermineIfProductVariantHasDiscountsApplied(varid)
            rowx.HasTierPrices = svcProduct.DetermineIfProductVariantHasTierPrice(varid)
            rowx.AllowedQuantities = CType(tmpAllowedQuantities, String)
            rowx.Price = CType(tmpPrice, Decimal)
            rowx.ProductCost = CType(tmpProductCost, Decimal)
            ' Taking the product id from the stored variant keeps the variant attached to its
            ' current product.
            rowx.ProductId = CType(row.ProductId, Integer)
            ' Id is set only when the sheet holds a numeric variant id. The update call below
            ' targets varid either way.
            If IsNumeric(tmpProductVariantID) Then
                rowx.Id = CType(tmpProductVariantID, Integer)
            End If
            rowx.Published = CType(tmpVariantPublished, Boolean)
            rowx.SampleDownloadId = CType(tmpSampleDownloadID, Integer)
            rowx.Sku = tmpSku
            rowx.StockQuantity = tmpStockQuantity
            rowx.TaxCategoryId = tmpTaxCategoryID
            rowx.RecurringTotalCycles = tmpTotalCycles
            rowx.UnlimitedDownloads = tmpUnlimitedDownloads
            rowx.UpdatedOnUtc = tmpUpdatedOn
            rowx.UserAgreementText = tmpUserAgreementText
            rowx.Gtin = tmpGTIN
            rowx.AvailableForPreOrder = tmpAvailableForPreOrder

            rowx.Weight = CType(tmpWeight, Decimal)
            rowx.Width = CType(tmpWidth, Decimal)
            rowx.DownloadExpirationDays = CType(tmpDownloadExpirationDays, Integer)
            rowx.AvailableStartDateTimeUtc = CType(tmpAvailableStartDateTimeUtc, Date)
            rowx.AvailableEndDateTimeUtc = CType(tmpAvailableEndDateTimeUtc, Date)
            rowx.Published = tmpVariantPublished
            rowx.Deleted = tmpVariantDeleted
            rowx.DisplayOrder = tmpDisplayOrder

            If chkRunTest.Checked = False Then
                Try
                    ' The write is keyed on varid, the stored variant's id, so a different id read
                    ' from the sheet does not redirect it.
                    svcProduct.UpdateVariantQuery(rowx, varid)

                    intTotUpdates += 1
                    Dim strResponse As String = tmpSku & " was Updated"
                    ' Success lines are hidden when only errors are shown. Error lines in the
                    ' catch are always written.
                    If chkOnlyShowErrors.Checked = False Then
                        objStreamWriter.WriteLine(strResponse)
                        AddToListview(strResponse)
                    End If
                    ' The label may be updated from a worker thread, so SetText is invoked on the
                    ' form's thread in that case.
                    If Me.Label1.InvokeRequired Then
                        Dim d As New SetTextCallback(AddressOf SetText)
                        Me.Invoke(d, strResponse)
                    Else
                        Me.Label1.Text = strResponse
                    End If
                Catch ex As Exception
                    ' Uses the lv33 text as the opening message and ends with the exception text.
                    ' The loop then goes on to the next matching variant.
                    strBld.Append(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv33", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") & tmpSku & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
                    objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv33", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") & tmpSku & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv33", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") & tmpSku & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
                End Try

            Else
                ' A test run counts one update for each variant that matches the SKU.
                intTotUpdates += 1
            End If
            ' After the loop, retProductID holds the product id of the last variant that matched.
            retProductID = row.ProductId
        Next

    End Sub

    ''' <summary>
    ''' Left-pads the name with zeros to seven characters and appends "_0.jpeg". For example, "42"
    ''' becomes "0000042_0.jpeg" and "1234567" becomes "1234567_0.jpeg". Inputs of eight or more
    ''' characters are kept unpadded. The function has no declared return type, so it returns
    ''' Object.
    ''' </summary>
    Public Function SetImageName(ByVal f As String)

        If Len(f) = 1 Then
            SetImageName = "000000" & f & "_0.jpeg"
        ElseIf Len(f) = 2 Then
            SetImageName = "00000" & f & "_0.jpeg"
        ElseIf Len(f) = 3 Then
            SetImageName = "0000" & f & "_0.jpeg"
        ElseIf Len(f) = 4 Then
            SetImageName = "000" & f & "_0.jpeg"
        ElseIf Len(f) = 5 Then
            SetImageName = "00" & f & "_0.jpeg"
        ElseIf Len(f) = 6 Then
            SetImageName = "0" & f & "_0.jpeg"
        Else
            SetImageName = f & "_0.jpeg"
        End If


    End Function

    ''' <summary>
    ''' Puts the chosen file's full path into txtImport and enables the import button. Cancelling
    ''' leaves both unchanged.
    ''' </summary>
    Private Sub btnProductBrowse_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim folderOpenDialog1 As New System.Windows.Forms.OpenFileDialog

        folderOpenDialog1.InitialDirectory = "C:\"
        folderOpenDialog1.AddExtension = True
        ' CheckFileExists and CheckPathExists keep the dialog from returning a path to a file that
        ' is not there.
        folderOpenDialog1.CheckFileExists = True
        folderOpenDialog1.CheckPathExists = True

        If folderOpenDialog1.ShowDialog() = DialogResult.OK Then

            Me.txtImport.Text = folderOpenDialog1.FileName.ToString
            Me.btnProductImport.Enabled = True
        End If
    End Sub

    Private Sub btnPreviewBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Fills the same txtImport box as the import browse button, but enables Preview instead of
    ''' Import.
    ''' </summary>
    Private Sub btnPreviewBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewBrowser.Click
        Dim folderOpenDialog1 As New System.Windows.Forms.OpenFileDialog

        folderOpenDialog1.InitialDirectory = "C:\"
        folderOpenDialog1.AddExtension = True
        folderOpenDialog1.CheckFileExists = True
        folderOpenDialog1.CheckPathExists = True

        If folderOpenDialog1.ShowDialog() = DialogResult.OK Then

            Me.txtImport.Text = folderOpenDialog1.FileName.ToString
            Me.btnPreview.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' t is not read when clearing. It is passed through Invoke so the method can be called through
    ''' SetTextCallback.
    ''' </summary>
    Public Sub ClearListViewAttr1(ByVal t As String)
        'This is done from a different thread than which the listview was created,
        'we cannot make direct call to ListView1 object.
        'but instead we should execute it inside the thread where listview was created,
        'which is main form thread

        If Me.ListView1.InvokeRequired Then
            ' On a worker thread, the method calls itself through Invoke, and on the UI thread it
            ' runs the Else branch.
            Dim d As New SetTextCallback(AddressOf ClearListViewAttr1)
            Me.Invoke(d, t)
        Else
            Me.ListViewAttr1.Items.Clear()
        End If
    End Sub

    Sub AddToListviewAttr1(ByVal t As String)
        'Add items to listview
        Dim tmpList As New ListViewItem
        ' The item is built before the thread check, so on a worker thread it is discarded and the
        ' re-invoked call builds its own.
        tmpList.Text = t
        If Me.ListView1.InvokeRequired Then
            ' Invoke blocks until the item has been added on the UI thread, so calls made in order
            ' add items in that order.
            Dim d As New SetTextCallback(AddressOf AddToListviewAttr1)
            Me.Invoke(d, t)
        Else
            Me.ListViewAttr1.Items.Add(tmpList)
        End If
        'This is done from a different thread than which the listview was created,
        'we cannot make direct call to ListView1 object.
        'but instead we should execute it inside the thread where listview was created,
        'which is main form thread
    End Sub
End Class
