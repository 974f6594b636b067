' Code behind a spreadsheet import form that, for each imported row, stores the variant image,
' inserts the product and inserts its variant, taking the row's values from the form's
' tmp-prefixed fields. ProcessVariantImage puts the new picture id in gblVariantImageID, and
' InsertProductVariant copies it into PictureId, so the image has to be handled before the variant
' for the variant to be linked to it. InsertProduct puts the new id in tmpProductID and in its
' ByRef argument, and InsertProductVariant takes a product id to link the variant to. When
' chkRunTest is checked, nothing is written to the database or the image folder. Every outcome and
' error goes both to objStreamWriter and to the list view, and most message texts come from
' ClsLanguages for the current language code.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports VM.xPort.ExcelClient
Imports VM.xPort.Ds2xl
Imports System
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.IO
Imports System.ComponentModel


Partial Public Class frmImportXLSNew
    Inherits frmCommon

#Region "private variables"
#End Region
    ''' <summary>
    ''' Finds the image file for the current row, either under tmpImagePath or downloaded from an
    ''' http URL, reads it into memory and stores it as a picture. The picture goes either as a
    ''' database row holding the bytes or as an empty row plus a file named from the new id.
    ''' Failures are logged and never propagate to the caller.
    ''' </summary>
    Public Sub ProcessVariantImage(ByVal imagename As String)

        Dim tmpReturn As String = ""
        Dim fs As System.IO.FileStream = Nothing
        Dim br As System.IO.BinaryReader
        Dim Pict() As Byte = Nothing
        Dim i As Integer = 0
        Dim tmpImg As String = ""
        Dim imageid As Integer
        ' Cleared first, so every path that stores no picture leaves 0, which InsertProductVariant
        ' then writes as the variant's PictureId.
        gblVariantImageID = 0

        ' Test mode only checks that the local file exists and can be opened. The bytes are read
        ' but never stored.
        If chkRunTest.Checked Then
            If imagename <> "" Then
                ' The URL test here looks at the first entry of tmpImageNameArray, not at
                ' imagename. When that entry contains "http:", tmpImg stays empty and the length
                ' check below skips the file check.
                If InStr(tmpImageNameArray(i).ToString, "http:") > 0 Then ' test for url
                Else
                    tmpImg = tmpImagePath & "\" & imagename
                End If
                If Len(tmpImg.Trim) > 0 Then
                    If tmpImg.ToString <> "" Then
                        If System.IO.File.Exists(tmpImg.Trim) Then
                            Try
                                fs = New FileStream(tmpImg, FileMode.Open, FileAccess.Read)
                                ' ReDim takes the upper bound, so a 500-byte file gives elements 0
                                ' to 499. A zero-length file gives ReDim Pict(-1), which is an
                                ' empty array.
                                ReDim Pict(fs.Length - 1)
                                fs.Read(Pict, 0, fs.Length)
                                fs.Close()
                            Catch ex As Exception
                                ' The same text goes to the log file and to the on-screen list,
                                ' and tmpSKU identifies the row.
                                objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv20", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv30", "") & tmpImg & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
                                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv20", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv30", "") & tmpImg & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
                            End Try
                        Else
                            'image does not exist
                            objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv20", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv30", "") & tmpImg & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv22", ""))
                            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv20", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv30", "") & tmpImg & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv22", ""))
                        End If
                    End If
                End If
            End If
        Else
            tmpImg = imagename
            ' Only "http:" is matched, so an address starting with "https:" is treated as a local
            ' name and joined to tmpImagePath.
            If InStr(tmpImg.ToString, "http:") > 0 Then ' test for url
                tmpImg = getImageByUrl(tmpImg.Trim, Mid(tmpImg.Trim, InStrRev(tmpImg.Trim, "/") + 1))
            Else
                tmpImg = tmpImagePath & "\" & imagename
            End If

            ' If the download or path gives an empty or missing file, the else branch logs it and
            ' no picture is stored.
            If Len(tmpImg.Trim) > 0 And System.IO.File.Exists(tmpImg.Trim) Then
                Try
                    'read the fileStream into the byte array
                    fs = New FileStream(tmpImg, FileMode.Open, FileAccess.Read)
                    ReDim Pict(fs.Length - 1)
                    fs.Read(Pict, 0, fs.Length)


                    fs.Close()
                Catch ex As Exception
                    objStreamWriter.WriteLine("Could not open variant image for SKU " & tmpSKU & " Name = " & tmpImg & " error is " & ex.Message)
                    AddToListview("Could not open variant image for SKU " & tmpSKU & " Name = " & tmpImg & " error is " & ex.Message)
                    ' Leaving here keeps gblVariantImageID at 0, so the variant is inserted
                    ' without a picture.
                    Exit Sub
                End Try
                imageid = 0
                Try
                    ' gblMediaStoreInDb chooses where the bytes live: in the picture row itself,
                    ' or in a file under myImageDir whose name comes from the row id.
                    If Not gblMediaStoreInDb Then
                        ' save the image as a blank image. Have to save it to get the picture ID.
                        Dim newPicture As Byte() = New Byte(-1) {}

                        Try
                            Dim newPicture2 As New QuaneRex.DAL.Picture()
                            newPicture2.PictureBinary = newPicture
                            newPicture2.MimeType = "image/jpeg"
                            newPicture2.IsNew = False
                            ' The id returned by the insert is needed before the file can be
                            ' named, which is why the row is inserted first.
                            imageid = svcProduct.InsertPicture(newPicture2)
                            gblVariantImageID = imageid

                            Dim strmsg As String = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv125", "") & myImageDir & "\" & SetImageName(imageid) & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv81", "") & tmpSKU
                            ' This method can run off the UI thread, so the label is updated
                            ' through Invoke and the SetText callback instead of being set
                            ' directly.
                            If Label1.InvokeRequired Then
                                Dim d As New SetTextCallback(AddressOf SetText)
                                Me.Invoke(d, New Object() {strmsg})
                            Else
                                Label1.Text = strmsg
                            End If

                            ' FileMode.Create replaces any existing file with the same name. The
                            ' file name comes from SetImageName for the new id, with no extension
                            ' added here.
                            Dim fisvm As New System.IO.FileStream(myImageDir & SetImageName(imageid), System.IO.FileMode.Create, System.IO.FileAccess.Write)
                            fisvm.Write(Pict, 0, Pict.Length)
                            fisvm.Flush()
                            fisvm.Close()


                            strmsg = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv117", "") & myImageDir & "\" & SetImageName(imageid) & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv81", "") & tmpSKU
                            objStreamWriter.WriteLine(strmsg)
                            AddToListview(strmsg)
                        Catch ex As Exception
                            ' Nothing deletes the picture row here. If the file write fails, a row
                            ' inserted above remains while the variant gets no picture. The
                            ' rethrow hands the error to the outer Catch for logging.
                            gblVariantImageID = 0
                            Throw
                        End Try
                    Else
                        Dim strmsg As String = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv118", "") & tmpSKU
                        If Label1.InvokeRequired Then
                            Dim d As New SetTextCallback(AddressOf SetText)
                            Me.Invoke(d, New Object() {strmsg})
                        Else
                            Label1.Text = strmsg
                        End If
                        ' The database mode stores the full image bytes in the row, with the MIME
                        ' type set to JPEG whatever the file's real format.
                        Dim newPicture3 As New QuaneRex.DAL.Picture()
                        newPicture3.PictureBinary = Pict
                        newPicture3.MimeType = "image/jpeg"
                        newPicture3.IsNew = False
                        imageid = svcProduct.InsertPicture(newPicture3)
                        gblVariantImageID = imageid
                        strmsg = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv126", "") & tmpImg & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv124", "") & tmpSKU
                        objStreamWriter.WriteLine(strmsg)
                        AddToListview(strmsg)
                    End If
                Catch ex As Exception
                    ' Any failure while inserting the picture row, or while writing its file, is
                    ' reported with the SKU and the product name. gblVariantImageID is then 0.
                    objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv27", "") & tmpSKU & " Name = " & tmpName & " error is " & ex.Message)
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv27", "") & tmpSKU & " Name = " & tmpName & " error is " & ex.Message)
                End Try
            Else
                ' Reached when the resolved path is empty or the file does not exist.
                objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv28", "") & tmpImg.Trim & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv81", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv22", ""))
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv28", "") & tmpImg.Trim & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv81", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv22", ""))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Gives the product the current row's variant values where the product has the same column,
    ''' as the product screens read the prices, stock and the like from the product.
    ''' </summary>
    Sub SetProductVariantValues(ByVal p As QuaneRex.DAL.Product)
        ' Copies from the tmp fields of the current row, so these must already hold that row's
        ' parsed values. InsertProduct calls this after setting the product's own descriptive
        ' fields.
        p.AdditionalShippingCharge = tmpAdditionalShippingCharge
        p.CallForPrice = tmpCallForPrice
        p.CustomerEntersPrice = tmpCustomerEntersPrice
        p.DisableBuyButton = tmpDisableBuyButton
        p.DisableWishlistButton = tmpDisableWishlistButton
        p.DisplayOrder = tmpDisplayOrder
        p.DisplayStockAvailability = tmpDisplayStockAvailability
        p.DisplayStockQuantity = tmpDisplayStockQuantity
        p.DownloadActivationTypeId = tmpDownloadActivationType
        p.DownloadExpirationDays = tmpDownloadExpirationDays
        p.DownloadId = tmpDownloadID
        p.GiftCardTypeId = tmpGiftCardType
        p.Gtin = tmpGTIN
        p.HasSampleDownload = tmpHasSampleDownload
        p.HasUserAgreement = tmpHasUserAgreement
        p.IsDownload = tmpIsDownload
        p.IsFreeShipping = tmpIsFreeShipping
        p.IsGiftCard = tmpIsGiftcard
        p.IsRecurring = tmpIsRecurring
        p.IsShipEnabled = tmpIsShipEnabled
        p.IsTaxExempt = tmpIsTaxExempt
        p.LowStockActivityId = tmpLowStockActivityID
        p.ManageInventoryMethodId = tmpManageInventory
        p.ManufacturerPartNumber = tmpManufacturerPartNumber
        p.MaximumCustomerEnteredPrice = tmpMaximumCustomerEnteredPrice
        p.MaxNumberOfDownloads = tmpMaxNumberOfDownloads
        p.MinimumCustomerEnteredPrice = tmpMinimumCustomerEnteredPrice
        p.MinStockQuantity = tmpMinStockQuantity
        p.NotifyAdminForQuantityBelow = tmpNotifyAdminForQuantityBelow
        p.OldPrice = tmpOldPrice
        p.OrderMaximumQuantity = tmpOrderMaximumQuantity
        p.OrderMinimumQuantity = tmpOrderMinimumQuantity
        p.AllowedQuantities = tmpAllowedQuantities
        p.Price = tmpPrice
        p.ProductCost = tmpProductCost
        p.RecurringCycleLength = tmpCycleLength
        p.RecurringCyclePeriodId = tmpCyclePeriod
        p.RecurringTotalCycles = tmpTotalCycles
        p.SampleDownloadId = tmpSampleDownloadID
        p.StockQuantity = tmpStockQuantity
        p.TaxCategoryId = tmpTaxCategoryID
        p.UnlimitedDownloads = tmpUnlimitedDownloads
        p.UserAgreementText = tmpUserAgreementText
        p.AvailableForPreOrder = tmpAvailableForPreOrder
        p.AvailableStartDateTimeUtc = tmpAvailableStartDateTimeUtc
        p.AvailableEndDateTimeUtc = tmpAvailableEndDateTimeUtc
        p.Weight = tmpWeight
        p.Length = tmpLength
        p.Width = tmpWidth
        p.Height = tmpHeight
    End Sub

    ''' <summary>
    ''' In test mode no product is built or inserted, and retProductID is left untouched.
    ''' </summary>
    Sub InsertProduct(ByRef retProductID As Object)
        ' A new service instance is made for each call and is used only for the product insert.
        Dim reader As QuaneRex.DAL.svcProduct = New QuaneRex.DAL.svcProduct
        Dim myUrlRecord As QuaneRex.BAL.UrlRecord = New QuaneRex.BAL.UrlRecord
        Dim url As String
        ' The test-mode skip means tmpProductID also keeps its previous value.
        If Not chkRunTest.Checked Then
            Dim newProduct As New QuaneRex.DAL.Product
            newProduct.Name = tmpName
            newProduct.Sku = tmpSKU
            newProduct.ShortDescription = tmpShortDescription
            newProduct.FullDescription = tmpFullDescription
            newProduct.AdminComment = ""
            newProduct.ProductTemplateId = tmpProductTemplateId
            newProduct.ShowOnHomePage = tmpShowOnHomePage
            newProduct.MetaKeywords = tmpMetaKeywords
            newProduct.MetaDescription = tmpMetaDescription
            newProduct.MetaTitle = tmpMetaTitle
            newProduct.AllowCustomerReviews = tmpAllowCustomerReviews
            newProduct.ApprovedRatingSum = 0
            newProduct.Published = tmpPublished
            ' Deleted is assigned again below from tmpProductDeleted, and that later value is the
            ' one the product keeps.
            newProduct.Deleted = False
            newProduct.CreatedOnUtc = tmpCreatedOn
            newProduct.UpdatedOnUtc = tmpUpdatedOn
            newProduct.Deleted = tmpProductDeleted
            ' Prices, stock, shipping, download and size values are copied onto the product as
            ' well as onto the variant.
            SetProductVariantValues(newProduct)

            Try
                ' The new id goes both to the form field tmpProductID and to the caller's
                ' variable. If the insert throws, both keep their old values.
                tmpProductID = reader.InsertProductQuery(newProduct)
                retProductID = tmpProductID
                ' The URL record is keyed by the new product id and built from the product name.
                ' It sits in the same Try, so a failure here is logged as an insert error even
                ' though the product and retProductID are already set.
                url = myUrlRecord.InsertOrUpdateUrlRecord(tmpProductID, 0, "Product", tmpName)
            Catch ex As Exception
                objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv29", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv29", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Builds a variant from the current row and links it to the given product id and to
    ''' gblVariantImageID. On success it writes the new variant id back through tmpProductVariantId.
    ''' The tmpProductID parameter hides the form field of the same name, so this method uses only
    ''' the value passed in.
    ''' </summary>
    Sub InsertProductVariant(ByRef tmpProductID As Object, ByRef tmpProductVariantId As Object)
        If Not chkRunTest.Checked Then
            Dim newPV As New QuaneRex.DAL.ProductVariant
            ' The variant always gets 0 here, while InsertProduct gives the product
            ' tmpAdditionalShippingCharge.
            newPV.AdditionalShippingCharge = 0
            newPV.AdminComment = ""
            ' Both availability dates are replaced by the row's tmpAvailable values further down,
            ' so these defaults do not reach the insert.
            newPV.AvailableEndDateTimeUtc = DateAdd(DateInterval.Year, 100, Now())
            newPV.AvailableStartDateTimeUtc = CDate("1/1/1900")
            newPV.CallForPrice = tmpCallForPrice
            newPV.CreatedOnUtc = Date.UtcNow
            newPV.CustomerEntersPrice = tmpCustomerEntersPrice
            newPV.DisableWishlistButton = tmpDisableWishlistButton
            newPV.RecurringCycleLength = tmpCycleLength
            newPV.RecurringCyclePeriodId = tmpCyclePeriod
            newPV.Deleted = False
            newPV.Description = tmpVariantDescription
            newPV.DisableBuyButton = tmpDisableBuyButton
            newPV.DisplayOrder = 1
            newPV.DisplayStockAvailability = tmpDisplayStockAvailability
            newPV.DisplayStockQuantity = tmpDisplayStockQuantity
            newPV.DownloadActivationTypeId = tmpDownloadActivationType
            ' Replaced by tmpDownloadExpirationDays later on, which is the value that is saved.
            newPV.DownloadExpirationDays = 10000
            newPV.DownloadId = tmpDownloadID
            newPV.GiftCardTypeId = tmpGiftCardType
            newPV.HasSampleDownload = tmpHasSampleDownload
            newPV.HasUserAgreement = tmpHasUserAgreement
            newPV.Height = tmpHeight
            newPV.IsDownload = tmpIsDownload
            newPV.IsFreeShipping = tmpIsFreeShipping
            newPV.IsGiftCard = tmpIsGiftcard
            newPV.IsRecurring = tmpIsRecurring
            newPV.IsShipEnabled = tmpIsShipEnabled
            newPV.IsTaxExempt = tmpIsTaxExempt
            newPV.Length = tmpLength
            newPV.LowStockActivityId = tmpLowStockActivityID
            newPV.ManageInventoryMethodId = tmpManageInventory
            newPV.ManufacturerPartNumber = tmpManufacturerPartNumber
            newPV.MaximumCustomerEnteredPrice = tmpMaximumCustomerEnteredPrice
            newPV.MaxNumberOfDownloads = tmpMaxNumberOfDownloads
            newPV.MinimumCustomerEnteredPrice = tmpMinimumCustomerEnteredPrice
            newPV.MinStockQuantity = tmpMinStockQuantity
            newPV.Name = tmpVariantName
            newPV.NotifyAdminForQuantityBelow = tmpNotifyAdminForQuantityBelow
            newPV.OldPrice = tmpOldPrice
            newPV.OrderMaximumQuantity = tmpOrderMaximumQuantity
            newPV.OrderMinimumQuantity = tmpOrderMinimumQuantity
            ' Set by ProcessVariantImage. It is 0 when the row had no image, the image failed, or
            ' test mode skipped storing it.
            newPV.PictureId = gblVariantImageID
            newPV.Price = tmpPrice
            newPV.ProductCost = tmpProductCost
            ' A product id that IsNumeric rejects, such as a failed or skipped product insert, is
            ' saved as 0 instead of raising a conversion error.
            If IsNumeric(tmpProductID) Then
                newPV.ProductId = tmpProductID
            Else
                newPV.ProductId = 0
            End If
            ' The Id is only set when a numeric id was passed in. Otherwise it keeps the value the
            ' new object already has.
            If IsNumeric(tmpProductVariantId) Then
                newPV.Id = tmpProductVariantId
            End If

            newPV.AllowedQuantities = tmpAllowedQuantities
            newPV.Published = tmpVariantPublished
            newPV.SampleDownloadId = tmpSampleDownloadID
            newPV.Sku = tmpSKU
            newPV.StockQuantity = tmpStockQuantity
            newPV.TaxCategoryId = tmpTaxCategoryID
            newPV.RecurringTotalCycles = tmpTotalCycles
            newPV.UnlimitedDownloads = tmpUnlimitedDownloads
            newPV.UpdatedOnUtc = tmpUpdatedOn
            newPV.UserAgreementText = tmpUserAgreementText
            newPV.Weight = tmpWeight
            newPV.Width = tmpWidth
            newPV.DownloadExpirationDays = tmpDownloadExpirationDays
            newPV.AvailableStartDateTimeUtc = tmpAvailableStartDateTimeUtc
            newPV.AvailableEndDateTimeUtc = tmpAvailableEndDateTimeUtc

            newPV.Published = tmpVariantPublished
            newPV.Deleted = tmpVariantDeleted
            ' This replaces the fixed 1 set earlier with the row's display order.
            newPV.DisplayOrder = tmpDisplayOrder


            newPV.Gtin = tmpGTIN
            newPV.AvailableForPreOrder = tmpAvailableForPreOrder
            newPV.HasTierPrices = False
            newPV.HasDiscountsApplied = False
            Try
                ' The ByRef assignment gives the caller the new variant id. If the insert fails,
                ' the caller's value is unchanged.
                tmpProductVariantId = svcProduct.InsertVariantQuery(newPV)
                ' Only successful inserts are counted in this branch.
                intTotInserts = intTotInserts + 1

                Dim strmsg As String = "" & tmpSKU & " was Created"
                ' A successful insert is shown only when the user has not chosen to see errors
                ' alone. Failures below are always logged.
                If Not chkOnlyShowErrors.Checked Then
                    objStreamWriter.WriteLine(strmsg)
                    AddToListview(strmsg)
                End If
            Catch ex As Exception
                objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv31", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv31", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
            End Try
        Else
            ' In test mode every row counts as an insert, so the totals match what a real run
            ' would try to insert.
            intTotInserts = intTotInserts + 1
        End If

    End Sub

End Class
