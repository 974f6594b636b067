Imports System.IO
Imports quaneRex.DAL

''' <summary>
''' Fetches catalogue products for one search criterion, picking a licensed or an unlicensed query,
''' and can attach a small PNG preview to each product. It also holds two import limits with their
''' defaults.
''' </summary>
Public Class clsProduct
    ''' <summary>
    ''' Defaults to 100 and is read and written through ImportNoLic.
    ''' </summary>
    Private intImportNoLicense As Integer = 100
    ''' <summary>
    ''' Defaults to 500 and is read and written through ImportFreeEdition.
    ''' </summary>
    Private intImportFreeEdition As Integer = 500


    ''' <summary>
    ''' tmpSelectedCriteria must be the dropdown text in the current frmMDI.LanguageCode, because
    ''' each branch compares it with the localized text of cmbsearchby1 through cmbsearchby6. When
    ''' no text matches, no query runs and listProducts stays Nothing.
    ''' </summary>
    Public Function GetProductSelectedEF(ByVal tmpSelectedCriteria As String, ByVal tmpCriteria As String, ByVal chkDeletedOnly As Boolean, ByVal blnGetCompleteProduct As Boolean, ByVal LoadPicture1 As Boolean) As List(Of Product)

        Dim blnIsLicense As Boolean = False

        ' The license flag is read once, so every branch below uses the same value.
        blnIsLicense = frmMDI.isLicensed

        Dim objNopCommerceEntities As New DAL.svcProduct()

        Dim listProducts As List(Of Product) = Nothing

        ' The branches are tested in order and the first matching text wins. The localized text is
        ' fetched again for each comparison.
        If tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Then

            If blnIsLicense = True Then
                listProducts = objNopCommerceEntities.GetDataOrderByProductNameContains(chkDeletedOnly, tmpCriteria, blnGetCompleteProduct)
            Else
                listProducts = objNopCommerceEntities.GetDataOrderByProductNameNLContains(chkDeletedOnly, tmpCriteria, blnGetCompleteProduct)
            End If

        ElseIf tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Then

            If blnIsLicense = True Then
                listProducts = objNopCommerceEntities.GetDataOrderBySku(chkDeletedOnly, tmpCriteria, blnGetCompleteProduct)
            Else
                listProducts = objNopCommerceEntities.GetDataOrderBySkuNL(chkDeletedOnly, tmpCriteria, blnGetCompleteProduct)
            End If

        ElseIf tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then

            If blnIsLicense = True Then
                listProducts = objNopCommerceEntities.GetDataOrderByPrice(chkDeletedOnly, tmpCriteria, blnGetCompleteProduct)
            Else
                listProducts = objNopCommerceEntities.GetDataOrderBypriceNL(chkDeletedOnly, tmpCriteria, blnGetCompleteProduct)
            End If

        ElseIf tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Then

            If blnIsLicense = True Then
                listProducts = objNopCommerceEntities.GetDataByCategory(chkDeletedOnly, tmpCriteria, blnGetCompleteProduct)
            Else
                listProducts = objNopCommerceEntities.GetDataByCategoryNL(chkDeletedOnly, tmpCriteria, blnGetCompleteProduct)
            End If

        ElseIf tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
            'only one here as they wanted to from limit here
            If blnIsLicense = True Then
                ' This branch always passes False, so chkDeletedOnly has no effect on manufacturer
                ' searches.
                listProducts = objNopCommerceEntities.GetDataByManufacturer(False, tmpCriteria, blnGetCompleteProduct)
            Else
                listProducts = objNopCommerceEntities.GetDataByManufacturerNL(False, tmpCriteria, blnGetCompleteProduct)
            End If
        ElseIf tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby6", "") Then

            If blnIsLicense = True Then
                ' The missing-images queries take neither tmpCriteria nor blnGetCompleteProduct,
                ' so those arguments are ignored for this criterion.
                listProducts = objNopCommerceEntities.GetDataWithMissingImages(False)
            Else
                listProducts = objNopCommerceEntities.GetDataWithMissingImagesNL(False)
            End If

        End If


        If LoadPicture1 = True AndAlso listProducts IsNot Nothing Then
            For Each tmp1 As Product In listProducts
                Try
                    ' The result is a list, and every picture with bytes overwrites Picture1. When
                    ' several come back, the last non-empty one is kept.
                    Dim arrTmp As List(Of Picture) = objNopCommerceEntities.GetAllProductPictureDataByProductIDFirstOne(tmp1.Id)

                    For Each tmpPic As Picture In arrTmp
                        If Not tmpPic.PictureBinary Is Nothing Then
                            If tmpPic.PictureBinary.Length > 0 Then
                                Using mBytes As New MemoryStream(tmpPic.PictureBinary)
                                    Using oBitmapSource As New Bitmap(mBytes)
                                        ' The preview is scaled to fit within 53 wide by 300 high with its
                                        ' aspect ratio kept; the trace for a 200x100 source is at
                                        ' GetResizedImage.
                                        Using oBitmapDest2 As Bitmap = GetResizedImage(oBitmapSource, 53, 300)

                                            tmp1.Picture1 = ConvertToByteArray(oBitmapDest2)
                                        End Using
                                    End Using
                                End Using
                            End If

                        End If

                    Next

                Catch ex As Exception
                    ' Any failure, such as undecodable bytes or a failed picture query, clears
                    ' this product's preview, even one set by an earlier picture, and the loop
                    ' goes on to the next product.
                    tmp1.Picture1 = Nothing
                End Try
            Next

        End If


        ' This can be Nothing when the criterion text matched none of the branches.
        Return listProducts
    End Function

    Public Function GetProductSelectedEF(ByVal tmpSelectedCriteria As String, ByVal tmpCriteria As String, ByVal chkDeletedOnly As Boolean) As List(Of DAL.Product)
        Dim FullVersion As Boolean = False
        FullVersion = frmMDI.isLicensed


        Dim svcProduct As DAL.svcProduct
        Dim lstProducts As List(Of DAL.Product) = Nothing
        svcProduct = New DAL.svcProduct

        ' The choice is matched against the menu text for the current language, so it must come
        ' from the same language. If nothing matches, the result is Nothing.
        If tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Then  'Product Name
            ' Unlicensed copies use the NL queries, which give limited results.
            If FullVersion Then
                lstProducts = svcProduct.GetDataOrderByProductNameContains(chkDeletedOnly, tmpCriteria)
            Else
                lstProducts = svcProduct.GetDataOrderByProductNameNLContains(chkDeletedOnly, tmpCriteria)
            End If
        ElseIf tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Then  'SKU#
            If FullVersion Then
                lstProducts = svcProduct.GetDataOrderBySku(chkDeletedOnly, tmpCriteria)
            Else
                lstProducts = svcProduct.GetDataOrderBySkuNL(chkDeletedOnly, tmpCriteria)
            End If
        ElseIf tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then  'Price
            If FullVersion Then
                lstProducts = svcProduct.GetDataOrderByPrice(chkDeletedOnly, tmpCriteria)
            Else
                lstProducts = svcProduct.GetDataOrderBypriceNL(chkDeletedOnly, tmpCriteria)
            End If
        ElseIf tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Then  'Caegory
            If FullVersion Then
                lstProducts = svcProduct.GetDataByCategory(chkDeletedOnly, tmpCriteria)
            Else
                lstProducts = svcProduct.GetDataByCategoryNL(chkDeletedOnly, tmpCriteria)
            End If
        ElseIf tmpSelectedCriteria = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then  'Manufacturer
            If FullVersion Then
                lstProducts = svcProduct.GetDataByManufacturer(False, tmpCriteria)
            Else
                lstProducts = svcProduct.GetDataByManufacturerNL(False, tmpCriteria)
            End If
        End If

        GetProductSelectedEF = lstProducts
    End Function

    Public Property ImportNoLic()
        Get
            Return intImportNoLicense
        End Get
        Set(ByVal Value)
            intImportNoLicense = Value
        End Set
    End Property


    Public Property ImportFreeEdition()
        Get
            Return intImportFreeEdition
        End Get
        Set(ByVal Value)
            intImportFreeEdition = Value
        End Set
    End Property

    ''' <summary>
    ''' Encodes the bitmap as PNG bytes. Only the stream is disposed here; the bitmap stays owned by
    ''' the caller.
    ''' </summary>
    Public Shared Function ConvertToByteArray(ByVal value As Bitmap) As Byte()
        Dim stream As New MemoryStream
        value.Save(stream, System.Drawing.Imaging.ImageFormat.Png)
        ' ToArray copies the bytes out before the stream is disposed, so the returned array stays
        ' valid.
        Dim tmpArr = stream.ToArray()
        stream.Flush()
        stream.Dispose()
        Return tmpArr
    End Function

    ''' <summary>
    ''' Fits the image inside maxWidth by maxHeight and keeps its aspect ratio. It never enlarges,
    ''' and it always returns a new bitmap while leaving oldImage unchanged.
    ''' </summary>
    Public Shared Function GetResizedImage(ByRef oldImage As Bitmap, ByVal maxWidth As Integer, ByVal maxHeight As Integer) As Bitmap

        Dim newImage As Bitmap = Nothing

        'Get the image current width  
        Dim w As Integer = oldImage.Width
        'Get the image current height  
        Dim h As Integer = oldImage.Height
        ' Scaling happens when either side is over its limit.
        If w > maxWidth Or h > maxHeight Then

            ' Both ratios are width over height. A smaller image ratio means the image is taller
            ' than the box, so height becomes the limiting side.
            Dim first As Decimal = CDec(w) / h
            Dim second As Decimal = CDec(maxWidth) / maxHeight
            If first = second Then

                newImage = oldImage.GetThumbnailImage(maxWidth, maxHeight, Nothing, Nothing)

            ElseIf first < second Then

                ' For example, a 100x600 image into 53x300 gives ratios of 0.167 and 0.177, so m
                ' is 0.5 and p is 50, and the result is 50x300.
                Dim m As Decimal = CDec(maxHeight) / h
                Dim p As Integer = Math.Round(m * w)
                ' GetThumbnailImage is used only when both limits are 150 or less; larger boxes
                ' scale through the Bitmap constructor.
                If maxWidth <= 150 AndAlso maxHeight <= 150 Then
                    newImage = oldImage.GetThumbnailImage(p, maxHeight, Nothing, Nothing)
                Else
                    'apply none of the improvement techniques
                    newImage = New Bitmap(oldImage, p, maxHeight)
                End If

            Else
                'second > first condition handled
                Dim m As Decimal = CDec(maxWidth) / w
                ' Math.Round on a Decimal rounds halves to even. For example, 200x100 into 53x300
                ' gives m of 0.265, and 26.5 rounds to 26, so the result is 53x26.
                Dim p As Integer = Math.Round(m * h)

                If maxWidth <= 150 AndAlso maxHeight <= 150 Then
                    'apply all the possible improvement techniques            
                    newImage = oldImage.GetThumbnailImage(maxWidth, p, Nothing, Nothing)
                Else
                    'apply none of the improvement techniques
                    newImage = New Bitmap(oldImage, maxWidth, p)
                End If

            End If

        Else
            ' This copies the image even when it already fits, so the caller always gets a bitmap
            ' separate from the source.
            newImage = New Bitmap(oldImage)
        End If

        Return newImage


    End Function
End Class
