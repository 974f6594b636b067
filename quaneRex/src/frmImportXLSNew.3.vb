' Imports the "Products" sheet of a spreadsheet into the product catalog, row by row. The workbook
' is read twice. The first pass only counts rows so the user can be warned about licence limits.
' The second pass loads each row into the form-level tmp fields, validates SKU, Name and Price,
' and inserts or updates the product and variant matched by SKU. It can also map categories,
' images and manufacturers to that product. The helper methods (LoadTmpFields, ProductMainLogic,
' InsertProductVariant, UpdateProductVariant and the Process* calls) share the tmp fields, the
' counters and objStreamWriter, so each row's fields must be loaded before those helpers run.
' Every message goes both to the list view and to the results file, and run totals are appended at
' the end.
Imports System.IO
Imports System.Data.SqlClient
Imports System.ServiceModel
Imports VM.xPort.Ds2xl
Imports VM.xPort.ExcelClient
Imports QuaneRex.DAL
Partial Public Class frmImportXLSNew
    Inherits quaneRex.frmCommon


    ''' <summary>
    ''' The steps run in a fixed order: reset the counters, open the workbook, count rows, run the
    ''' optional licence warning, recreate the results file, then run the row loop and write the
    ''' summary. Call it only after txtImport holds the workbook path. It throws only from inside
    ''' the row loop; a failure while opening the workbook shows a message and returns instead.
    ''' </summary>
    Public Sub DoAddUpdate()
        '------------------------------------------------------------------------------------
        '+++++++++++++ "New" Excel reader is starting.
        '------------------------------------------------------------------------------------
        isLicensed = frmMDI.isLicensed
        ' The four run counters are zeroed here, so totals from a previous import on the same form
        ' do not carry into this run's summary.
        intTotExcept = 0
        intTotInserts = 0
        intTotTotals = 0
        intTotUpdates = 0
        Dim blnBadRecord As Boolean
        Dim dr As ExcelDataReader
        Dim oExcelConn As ExcelConnection = Nothing
        Dim objcmd As ExcelCommand
        Dim strResultsFile As String
        Dim xl As clsCommon
        Dim newItemID As String
        Dim blnFirstPass As Boolean
        Dim blnLocallyLicensed As Boolean
        Dim newID As String
        Dim strError As String
        Dim infile As String = txtImport.Text
        Dim ext As String = ""
        Try
            ' For example "C:\data\items.xlsx" gives "xlsx". The bare extension is passed to
            ' GetConnection to pick the workbook format.
            ext = Replace(Path.GetExtension(infile), ".", "")
        Catch ex As Exception
            ' GetExtension throws on a malformed path, so the code falls back to the older "xls"
            ' format and lets the open step report any real problem.
            ext = "xls"
        End Try


        ClearListView("")
        ' Despite its name, blnBadRecord is True for a row that passes validation and False once
        ' any check fails. The True branch below is the one that saves.
        blnBadRecord = True
        ' newItemID starts empty here and is not reset inside the loop, so a row keeps the
        ' previous row's value until a helper changes it.
        newItemID = ""
        newID = ""
        strError = ""
        xl = New clsCommon
        blnFirstPass = True
        blnLocallyLicensed = True

        'Get total records for license check...
        Try
            ' The connection stays open for both passes and is closed only after the loop or in
            ' the loop's exception handler.
            oExcelConn = GetConnection(infile, ext, True)
            objcmd = New VM.xPort.ExcelClient.ExcelCommand("Products", oExcelConn)
            dr = objcmd.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid7", "") + ex.Message _
                            , ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
            If oExcelConn IsNot Nothing Then oExcelConn.Close()
            ' Returning here skips the results file entirely, so no log is written for a workbook
            ' that could not be opened.
            Exit Sub
        End Try

        ' First pass: every row is counted, including rows whose ProcessThis is false or empty.
        ' This count feeds the licence check and the progress bar maximum.
        Dim intTotalRecCount As Integer = 0
        If dr.HasRows = True Then
            While dr.Read()
                intTotalRecCount = intTotalRecCount + 1
            End While
        End If
        ' The reader is closed so the same command can run again for the processing pass.
        dr.Close()

        Dim blnMaxReached As Boolean = False
        ' A test run skips the up-front licence check. The per-row limit checks inside the loop
        ' still apply.
        If chkRunTest.Checked = False Then
            blnMaxReached = DetermineIfSaveToExceedLicense(intTotalRecCount)

            If blnMaxReached = True Then
                If isLicensed = True Then
                    'no errors or warnings if legit licensed...
                    If Mid(gblregno, 1, 5) = "NOPFR" Then
                        MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid8", "") + svcProduct.CountAllProducts.ToString _
                                                        + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid9", "") + intTotalRecCount.ToString _
                                                        + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid10", "") & clsproduct.ImportFreeEdition & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid11", "") _
                                                        , ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid12", ""), MessageBoxButtons.OK)

                    End If

                Else
                    ' Unlicensed installs are warned against the ImportNoLic limit. The loop later
                    ' stops at that limit.
                    MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid8", "") + svcProduct.CountAllProducts.ToString _
                                + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid9", "") + intTotalRecCount.ToString _
                                + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid10", "") & clsproduct.ImportNoLic & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid11", "") _
                                , ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid12", ""), MessageBoxButtons.OK)
                End If

            End If

        End If
        strResultsFile = tmpResultsFile
        If System.IO.File.Exists(strResultsFile) Then
            ' The old results file is deleted first, so AppendText starts an empty file and each
            ' run's log stands alone.
            System.IO.File.Delete(strResultsFile)
        End If

        ' objStreamWriter is a form field. It stays open across the loop and is closed either at
        ' the end or in the loop's exception handler.
        objStreamWriter = File.AppendText(strResultsFile)

        If chkRunTest.Checked = True Then
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
            objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
        End If
        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") + Now)
        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") + Now)
        If isLicensed = True Then
            ' Unlicensed runs cap the bar at ImportFreeEdition rather than the row count. The bar
            ' is reset to the real total after the loop.
            SmoothProgressBar1.Maximum = intTotalRecCount
        Else
            SmoothProgressBar1.Maximum = clsproduct.ImportFreeEdition
        End If


        ' Second pass over the same sheet. It starts again from the first data row.
        dr = objcmd.ExecuteReader

        Dim chkObjProcessing As Object
        Dim tmpVariant As List(Of QuaneRex.DAL.ProductVariant)

        Dim setTextCallbackInvoke As SetTextCallback

        Try
        ' Any exception inside this loop closes the writer and the connection and is rethrown to
        ' the caller, so no summary is written for that run.
        Do While dr.Read

            ' Every row read is counted, including skipped and invalid rows. This counter drives
            ' the "Processing Line" label and the final total.
            intTotTotals = intTotTotals + 1
            blnBadRecord = True
            strError = ""
            chkObjProcessing = dr.Item("ProcessThis")
            ' A row whose ProcessThis cell is empty is treated as the end of the data, and the
            ' loop stops there even if later rows have content.
            If IsDBNull(chkObjProcessing) Then
                Exit Do
            End If
            tmpProcessThis = LoadTmpFields(dr, "ProcessThis", "DefaultToTrue")
            ' Rows whose ProcessThis is anything other than "true" (in any case) are skipped, but
            ' they still advance the progress bar.
            If LCase(tmpProcessThis) = "true" Then
                tmpName = LoadTmpFields(dr, "Name", "replNulls")
                tmpShortDescription = LoadTmpFields(dr, "ShortDescription", "replNulls")
                tmpFullDescription = LoadTmpFields(dr, "FullDescription", "replNulls")
                tmpShowOnHomePage = LoadTmpFields(dr, "ShowOnHomePage", "DefaultToFalse")
                tmpMetaKeywords = LoadTmpFields(dr, "MetaKeywords", "replNulls")
                tmpMetaDescription = LoadTmpFields(dr, "MetaDescription", "replNulls")
                tmpMetaTitle = LoadTmpFields(dr, "MetaTitle", "replNulls")
                tmpSename = LoadTmpFields(dr, "SeName", "replNulls")
                tmpAllowCustomerReviews = LoadTmpFields(dr, "AllowCustomerReviews", "DefaultToTrue")
                tmpPublished = LoadTmpFields(dr, "ProductPublished", "DefaultToTrue")
                tmpProductDeleted = LoadTmpFields(dr, "ProductDeleted", "DefaultToFalse")

                tmpSKU = LoadTmpFields(dr, "Sku", "replNulls")
                'The following is used to determine of the product should just be added
                'as a new product because there is more than one variant of the product or
                'update the first time thru and all other variants of the same product
                'should just get added.

                tmpMoreThanOneVariantPerProduct = LoadTmpFields(dr, "MoreThanOneVariantPerProduct", "DefaultToTrue")
                tmpProductTemplateId = LoadTmpFields(dr, "ProductTemplateId", "DefaultTo1")
                tmpVariantName = LoadTmpFields(dr, "VariantName", "replNulls")
                tmpVariantDescription = LoadTmpFields(dr, "VariantDescription", "replNulls")
                ' Split on ";" turns "Shoes;Sale" into {"Shoes","Sale"}. An empty cell yields one
                ' empty element, not an empty array.
                tmpCategoryArray = Split(LoadTmpFields(dr, "CategoryList", "replNulls"), ";")
                tmpCategoryProcessInd = LoadTmpFields(dr, "ProcessCategories", "DefaultToFalse")
                tmpImageProcessInd = LoadTmpFields(dr, "ProcessImages", "DefaultToFalse")
                tmpImagePath = LoadTmpFields(dr, "ImagePath", "replNulls")
                tmpProcessVariantImage = LoadTmpFields(dr, "ProcessVariantImage", "DefaultToFalse")
                tmpVariantImageName = LoadTmpFields(dr, "VariantImageName", "replNulls")
                tmpAllowedQuantities = LoadTmpFields(dr, "AllowedQuantities", "replNulls")
                'Next check if tmpImagePath value has a backward or forward slash at the end...If it does, strip it off...
                If tmpImagePath.Trim <> "" Then
                    ' Only one trailing separator is removed: "C:\img\" becomes "C:\img", but
                    ' "C:\img\\" becomes "C:\img\".
                    If Mid(tmpImagePath, Len(tmpImagePath), 1) = "\" Or Mid(tmpImagePath, Len(tmpImagePath), 1) = "/" Then
                        tmpImagePath = Mid(tmpImagePath, 1, Len(tmpImagePath) - 1)
                    End If
                End If

                ' Image names use the same ";" split as the category list, giving one entry per
                ' image name.
                tmpImageNameArray = Split(LoadTmpFields(dr, "ImageName", "replNulls"), ";")
                tmpManufacturerArray = Split(LoadTmpFields(dr, "ManufacturerList", "replNulls"), ";")
                tmpManufacturerProcessInd = LoadTmpFields(dr, "ProcessManufacturers", "DefaultToFalse")
                tmpManufacturerPartNumber = LoadTmpFields(dr, "ManufacturerPartNumber", "replNulls")
                tmpIsGiftcard = LoadTmpFields(dr, "IsGiftCard", "DefaultToFalse")
                tmpGiftCardType = LoadTmpFields(dr, "GiftCardTypeId", "DefaultTo0")
                tmpDisableWishlistButton = LoadTmpFields(dr, "DisableWishListButton", "DefaultToFalse")
                tmpIsDownload = LoadTmpFields(dr, "IsDownload", "DefaultToFalse")
                tmpDownloadID = LoadTmpFields(dr, "DownloadId", "replZero")
                tmpUnlimitedDownloads = LoadTmpFields(dr, "UnlimitedDownloads", "DefaultToTrue")
                tmpMaxNumberOfDownloads = LoadTmpFields(dr, "MaxNumberOfDownloads", "DefaultTo0")
                tmpDownloadExpirationDays = LoadTmpFields(dr, "DownloadExpirationDays", "DefaultTo0")
                tmpDownloadActivationType = LoadTmpFields(dr, "DownloadActivationTypeId", "DefaultTo0")
                tmpHasSampleDownload = LoadTmpFields(dr, "HasSampleDownload", "DefaultToFalse")
                tmpSampleDownloadID = LoadTmpFields(dr, "SampleDownloadId", "replZero")
                tmpHasUserAgreement = LoadTmpFields(dr, "HasUserAgreement", "DefaultToFalse")
                tmpUserAgreementText = LoadTmpFields(dr, "UserAgreementText", "replNulls")
                tmpIsRecurring = LoadTmpFields(dr, "IsRecurring", "DefaultToFalse")
                tmpCycleLength = LoadTmpFields(dr, "RecurringCycleLength", "DefaultTo1")
                tmpCyclePeriod = LoadTmpFields(dr, "RecurringCyclePeriodId", "DefaultTo0")
                tmpTotalCycles = LoadTmpFields(dr, "RecurringTotalCycles", "DefaultTo1")
                tmpIsShipEnabled = LoadTmpFields(dr, "IsShipEnabled", "DefaultToTrue")
                tmpIsFreeShipping = LoadTmpFields(dr, "IsFreeShipping", "DefaultToFalse")
                tmpAdditionalShippingCharge = LoadTmpFields(dr, "AdditionalShippingCharge", "replZero")
                tmpIsTaxExempt = LoadTmpFields(dr, "IsTaxExempt", "DefaultToFalse")
                tmpTaxCategoryID = LoadTmpFields(dr, "TaxCategoryId", "replZero")

                tmpManageInventory = LoadTmpFields(dr, "ManageInventoryMethodId", "replZero")
                tmpStockQuantity = LoadTmpFields(dr, "StockQuantity", "DefaultTo10000")
                tmpDisplayStockAvailability = LoadTmpFields(dr, "DisplayStockAvailability", "DefaultToFalse")
                tmpDisplayStockQuantity = LoadTmpFields(dr, "DisplayStockQuantity", "DefaultToFalse")
                tmpMinStockQuantity = LoadTmpFields(dr, "MinStockQuantity", "DefaultTo0")
                tmpLowStockActivityID = LoadTmpFields(dr, "LowStockActivityId", "DefaultTo1")
                tmpNotifyAdminForQuantityBelow = LoadTmpFields(dr, "NotifyAdminForQuantityBelow", "DefaultTo1")
                tmpBackorders = LoadTmpFields(dr, "BackorderModeId", "DefaultTo0")
                tmpOrderMinimumQuantity = LoadTmpFields(dr, "OrderMinimumQuantity", "DefaultTo1")
                tmpOrderMaximumQuantity = LoadTmpFields(dr, "OrderMaximumQuantity", "DefaultTo10000")
                tmpDisableBuyButton = LoadTmpFields(dr, "DisableBuyButton", "DefaultToFalse")

                tmpGTIN = LoadTmpFields(dr, "GTIN", "replNulls")
                tmpAvailableForPreOrder = LoadTmpFields(dr, "AvailableForPreOrder", "DefaultToFalse")
                tmpCallForPrice = LoadTmpFields(dr, "CallForPrice", "DefaultToFalse")
                ' If reading Price throws and the raw value is not numeric, the row is logged and
                ' marked invalid but still goes through the SKU and Name checks below.
                Try
                    tmpPrice = LoadTmpFields(dr, "Price", "replNulls")
                Catch ex As Exception
                    If IsNumeric(LoadTmpFields(dr, "Price", "replNulls")) = False Then
                        strError = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv94", "") _
                                   + tmpName + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv76", "") & LoadTmpFields(dr, "Price", "replNulls")
                        ' Each invalid field adds one to intTotExcept, so a single row can count
                        ' more than once toward intMaxErrors.
                        intTotExcept += 1
                        objStreamWriter.WriteLine(strError)
                        AddToListview(strError)
                        blnBadRecord = False
                    End If
                End Try

                tmpOldPrice = LoadTmpFields(dr, "OldPrice", "DefaultTo0")
                tmpProductCost = LoadTmpFields(dr, "ProductCost", "DefaultTo0")
                tmpCustomerEntersPrice = LoadTmpFields(dr, "CustomerEntersPrice", "DefaultToFalse")
                tmpMinimumCustomerEnteredPrice = LoadTmpFields(dr, "MinimumCustomerEnteredPrice", "DefaultTo0")
                tmpMaximumCustomerEnteredPrice = LoadTmpFields(dr, "MaximumCustomerEnteredPrice", "DefaultTo0")
                tmpWeight = LoadTmpFields(dr, "Weight", "DefaultTo0")
                tmpLength = LoadTmpFields(dr, "Length", "DefaultTo0")
                tmpWidth = LoadTmpFields(dr, "Width", "DefaultTo0")
                tmpHeight = LoadTmpFields(dr, "Height", "DefaultTo0")
                tmpPictureId = LoadTmpFields(dr, "PictureId", "DefaultTo0")
                tmpVariantPublished = LoadTmpFields(dr, "VariantPublished", "DefaultToTrue")
                tmpVariantDeleted = LoadTmpFields(dr, "VariantDeleted", "DefaultToFalse")
                tmpDisplayOrder = LoadTmpFields(dr, "DisplayOrder", "DefaultTo1")

                'Normally the following should have setup date as "Long DateType" format as MM/DD/YY
                'This keeps getting messed up and not recognized in the download and therefore, I 
                'have to "tell" the install what DateType format is being used in the downloaded spreadsheet.
                'This method of date processing still is effective.
                '----------------------------------------------------------------------------------------------
                If IsDBNull(dr("AvailableStartDateTimeUtc")) Then
                    tmpAvailableStartDateTimeUtc = Today
                Else
                    If dr("AvailableStartDateTimeUtc") = "" Or dr("AvailableStartDateTimeUtc") = "{}" Then
                        tmpAvailableStartDateTimeUtc = Today
                    Else
                        tmpAvailableStartDateTimeUtc = dr("AvailableStartDateTimeUtc")
                    End If

                End If
                If IsDBNull(dr("AvailableEndDateTimeUtc")) Then
                    ' A missing end date defaults to 30 years after today; for example, a run on 1
                    ' March of year N gives 1 March of year N+30.
                    tmpAvailableEndDateTimeUtc = DateAdd("yyyy", 30, Today)
                Else
                    If dr("AvailableEndDateTimeUtc") = "" Or dr("AvailableEndDateTimeUtc") = "{}" Then
                        tmpAvailableEndDateTimeUtc = DateAdd("yyyy", 30, Today)
                    Else
                        tmpAvailableEndDateTimeUtc = dr("AvailableEndDateTimeUtc")
                    End If

                End If

                tmpOverWriteImages = LoadTmpFields(dr, "OverWriteImages", "DefaultToFalse")
                ' The SKU is the key used to find an existing variant, so a row without one cannot
                ' be matched or saved.
                If Len(xl.replNulls(tmpSKU)) = 0 Then
                    strError = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv95", "") & tmpName

                    intTotExcept += 1
                    objStreamWriter.WriteLine(strError)
                    AddToListview(strError)
                    blnBadRecord = False
                End If

                ' This check runs even when the SKU check already failed. A row missing both SKU
                ' and Name adds 2 to intTotExcept and writes two lines.
                If Len(xl.replNulls(tmpName)) = 0 Then
                    strError = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv120", "") & tmpSKU

                    intTotExcept += 1
                    objStreamWriter.WriteLine(strError)
                    AddToListview(strError)
                    blnBadRecord = False
                End If

                If blnBadRecord = False Then
                    ' The import stops when the running error count reaches intMaxErrors.
                    If intTotExcept >= intMaxErrors Then
                        ' The limit message is written before leaving the loop, so the summary
                        ' that follows reflects only the rows read up to this point.
                        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv7", "") + intMaxErrors.ToString + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv8", ""))
                        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv7", "") + intMaxErrors.ToString + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv8", ""))
                        Exit Do
                    End If
                Else
                    'Got a check here for max feature of store and if over limit then 
                    'don't allow save and display message.
                    If isLicensed = True Then
                        If Mid(gblregno, 1, 5) = "NOPFR" Then
                            ' The store's current product count is queried again for each valid
                            ' row. Saving stops as soon as the count reaches the free-edition
                            ' limit, even if rows remain.
                            If svcProduct.CountAllProducts >= clsproduct.ImportFreeEdition Then
                                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv9", "") + svcProduct.CountAllProducts.ToString _
                                + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv10", "") & clsproduct.ImportFreeEdition & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv11", ""))
                                Exit Do
                            End If
                        End If
                        '------------------------------
                        'Unlimited....so go for broke!
                        '------------------------------
                    Else
                        ' Unlicensed installs stop at ImportNoLic products. The check runs before
                        ' the save, so the row that meets the limit is not saved.
                        If svcProduct.CountAllProducts >= clsproduct.ImportNoLic Then
                            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv9", "") + svcProduct.CountAllProducts.ToString _
                            + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv78", "") & clsproduct.ImportNoLic & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv11", ""))
                            Exit Do
                        End If

                    End If

                    'Setup Variant Image...
                    gblVariantImageID = 0
                    ' gblVariantImageID was just reset to 0, so a variant is given an image only
                    ' when this row asks for one.
                    If LCase(tmpProcessVariantImage.Trim) = "true" Then
                        ProcessVariantImage(tmpVariantImageName)
                    End If
                    Dim pc As QuaneRex.DAL.svcProduct

                    pc = New QuaneRex.DAL.svcProduct

                    ' Matching uses the trimmed, lower-cased SKU. " ABC-1 " and "abc-1" therefore
                    ' find the same variant.
                    tmpVariant = svcProduct.GetAllVariantsBySKU(LCase(tmpSKU.Trim))

                    ' No match means a new product. The product is created first and its id,
                    ' newItemID, is then used to insert the variant.
                    If tmpVariant.Count = 0 Then
                        'Insert Product
                        ProductMainLogic(newItemID)

                        newID = ""
                        InsertProductVariant(newItemID, newID)
                    Else
                        'Update Product
                        UpdateProductVariant(tmpSKU, newItemID)

                        ProductMainLogic(newItemID)

                    End If

                    ' Whatever the insert or update path left in newItemID, a non-numeric value is
                    ' replaced with 0 before the mapping steps use it.
                    If IsNumeric(newItemID) = False Then
                        newItemID = 0
                    End If
                    'Process Category if necessary...
                    If LCase(tmpCategoryProcessInd.Trim) = "true" Then
                        ' Category, image and manufacturer mapping each run only when their own
                        ' flag column reads "true", and all use the same newItemID.
                        ProcessCategoryMap(tmpCategoryArray, newItemID)
                    End If

                    'process Images if necessary...
                    If LCase(tmpImageProcessInd.Trim) = "true" Then
                        ProcessImages(newItemID)
                    End If

                    'Process Manufacturers if necessary...
                    If LCase(tmpManufacturerProcessInd.Trim) = "true" Then
                        ProcessManufacturerMap(tmpManufacturerArray, newItemID)
                    End If

                End If

            End If

            ' This runs for every row read, skipped ones included. For an unlicensed run whose row
            ' count exceeds ImportFreeEdition, the value can pass the bar's maximum.
            SmoothProgressBar1.Value += 1

            Dim msg = "Processing Line " & intTotTotals + 1
            ' When the import runs off the UI thread, the label is updated through SetText on the
            ' form's thread; otherwise it is set directly.
            If Me.Label1.InvokeRequired Then
                setTextCallbackInvoke = New SetTextCallback(AddressOf SetText)
                Me.Invoke(setTextCallbackInvoke, New Object() {(msg)})
            Else
                Me.Label1.Text = msg
            End If

        Loop
        Catch exLoop As Exception
            objStreamWriter.Close()
            ' Both resources are closed before the rethrow so the workbook and results file are
            ' released even when the import fails.
            oExcelConn.Close()
            Throw
        End Try
        'Close Excel Connection
        oExcelConn.Close()

        ' Setting both Maximum and Value to the rows actually read makes the bar show full,
        ' including when the loop ended early.
        SmoothProgressBar1.Maximum = intTotTotals
        SmoothProgressBar1.Value = intTotTotals

        AddToListview("---------------------------------------")
        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv12", "") + intTotInserts.ToString)
        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv13", "") + intTotUpdates.ToString)
        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv14", "") + intTotExcept.ToString)
        ' intPartNotFound is not reset in this method, so it reports whatever value the form
        ' already holds.
        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv15", "") + intPartNotFound.ToString)
        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv16", "") + intTotTotals.ToString)

        ' The same summary lines are written to the results file so the log matches what the user
        ' sees in the list view.
        objStreamWriter.WriteLine("---------------------------------------")
        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv12", "") + intTotInserts.ToString)
        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv13", "") + intTotUpdates.ToString)
        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv14", "") + intTotExcept.ToString)
        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv15", "") + intPartNotFound.ToString)
        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv16", "") + intTotTotals.ToString)

        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv17", "") + Now)

        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv17", "") + Now)
        ' The final label shows intTotTotals plus one, using the same counting as the per-row
        ' "Processing Line" text.
        Dim msg3 = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv17", "") + (intTotTotals + 1).ToString
        If Me.Label1.InvokeRequired Then
            setTextCallbackInvoke = New SetTextCallback(AddressOf SetText)
            Me.Invoke(setTextCallbackInvoke, New Object() {(msg3)})
        Else
            Me.Label1.Text = msg3
        End If

        ' A footer naming the applicable product limit is added only for unlicensed runs and for
        ' licensed runs with the free-edition prefix.
        If isLicensed = False Then
            objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv18", "") & clsproduct.ImportNoLic & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv19", ""))
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv18", "") & clsproduct.ImportNoLic & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv19", ""))
        Else
            If Mid(gblregno, 1, 5) = "NOPFR" Then
                objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv79", "") & clsproduct.ImportFreeEdition & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv19", ""))
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv79", "") & clsproduct.ImportFreeEdition & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv19", ""))
            End If
        End If

        ' Closing the writer flushes the results file. This is the normal-path counterpart of the
        ' close in the loop's exception handler.
        objStreamWriter.Close()

        Try


        Catch ex As Exception
            ListView1.Items.Clear()
        End Try

    End Sub


End Class
