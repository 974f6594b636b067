Imports SLS = System.Linq.Enumerable
Imports System.Xml
Imports nsoManufacturer = QuaneRex.DAL.svcManufacturer
Imports nsoProduct = QuaneRex.DAL.svcProduct
Imports nsoSpecificationAttribute = QuaneRex.DAL.svcSpecificationAttribute
Imports Telerik.WinControls.UI
Imports VB = Microsoft.VisualBasic
Imports nsoCategory = QuaneRex.DAL.svcCategory
Imports nsoASCII = System.Text.ASCIIEncoding
Imports System.IO
Imports vmXLS = VM.xPort.ExcelClient
Imports nsoXPath = QuaneRex.DAL.svcXPath
Imports System.Xml.XPath
Imports QuaneRex.BAL


Partial Public Class frmImportXLSNew
    Inherits frmCommon

#Region " SUBS called from UploadProductData ****************************************** "
    Public Sub ProductMainLogic(ByRef retProductId)
        'Check if SKU exists in Nop Commerce
        Dim intParentProductId As String = ""
        ' This local hides the field svcProduct; ProcessImages and VerifyImageExistsInNopC use the
        ' field, which must be set separately.
        Dim svcProduct As New nsoProduct
        Dim tmpProduct As List(Of QuaneRex.DAL.Product)
        tmpProduct = svcProduct.GetProductDataBySku(tmpSKU)
        'Get products 
        If tmpProduct.Count = 0 Then 'if  SKU does not exist 
            'check if More Than One Variant Per Product   
            If tmpMoreThanOneVariantPerProduct = False Then
                'then insert product
                InsertProduct(retProductId)
                'if we have not variants then we do not need t try to update the 
                If (IsNumeric(intParentProductId)) Then
                    'Update variant information if it was deleted by above product deletes 
                    svcProduct.UpdateVariantProductIDOnVariant(retProductId, intParentProductId)
                End If

            Else
                'More than one variant/attribute allowed, then we need to check of there
                'is another  variation of this product   
                Dim tmpListProduct As List(Of QuaneRex.DAL.Product)
                'Check if really is more than one variation of a product
                tmpListProduct = svcProduct.GetDataOrderByProductNameEquals(False, tmpName)
                'Look at all variation of the product and take product parent
                If tmpListProduct.Count > 0 Then
                    'We are updating a variation 
                    For Each _tmpProduct As QuaneRex.DAL.Product In tmpListProduct

                        ' Every product with this exact name is updated, and retProductId ends up
                        ' holding the Id of the last one in the list.
                        UpdateProduct(_tmpProduct.Id)
                        retProductId = _tmpProduct.Id
                    Next

                Else
                    'This is the first variation of this product then we insert
                    InsertProduct(retProductId)
                End If
            End If

        Else 'if SKU already exist we need to update product 
            ' The product found by SKU is the one updated, and retProductId keeps its Id once
            ' it carries the row's name.
            retProductId = tmpProduct(0).Id
            UpdateProduct(retProductId)
        End If

    End Sub

    'Sub to process category table *******************************************************************
    Sub ProcessCategoryMap(ByVal tmpCategoryArray As Array, ByVal ProductID As Integer)

        Dim strError As String = ""
        'Get first cat from array
        Dim theCat As String = ""

        Dim i As Integer = 0
        ' Test mode only checks and logs. No mapping is deleted or inserted.
        If chkRunTest.Checked Then
            'if user selected run test yes lets just monitor that the category name exist in Nopc 
            Do While i <= (tmpCategoryArray.Length - 1)
                ' Elements are trimmed through late binding, so each one must be a non-Nothing
                ' string.
                theCat = tmpCategoryArray(i).trim
                i += 1

                ' Blank entries, such as those left by trailing separators, are skipped without an
                ' error.
                If Not theCat = "" Then
                    If Not IsNumeric(theCat) Then 'then check if theCat is number or not
                        strError = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv96", "") & theCat & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv97", "") & tmpSKU)

                        intTotExcept += 1
                        objStreamWriter.WriteLine(strError)
                        AddToListview(strError)

                    Else ' means that theCat is number and is Id, then how can get the name 
                        Dim tmpCategories As List(Of QuaneRex.DAL.Category)
                        ' Ids are compared against the list loaded into gbltblCategory, not the
                        ' database, so that list must be filled before this runs.
                        tmpCategories = (From C In gbltblCategory Where C.Id = theCat Select C).ToList()
                        If tmpCategories.Count > 0 Then
                        Else
                            strError = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv99", "") & theCat & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv100", "") & tmpSKU)

                            intTotExcept += 1
                            objStreamWriter.WriteLine(strError)
                            AddToListview(strError)

                        End If
                    End If
                End If
            Loop
        Else


            Try
                ' Existing mappings are removed first, so the sheet replaces the product's
                ' categories rather than adding to them. An empty category list leaves the product
                ' with none. If the delete fails, the inserts below still run.
                BAL_Category_Mappings.DeleteByProductID(ProductID)
            Catch ex As Exception
                strError = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv101", "") & tmpSKU & ex.Message)

                intTotExcept += 1
                objStreamWriter.WriteLine(strError)
                AddToListview(strError)
            End Try
            Do While i <= (tmpCategoryArray.Length - 1)
                theCat = tmpCategoryArray(i).trim
                i += 1


                If Not theCat = "" Then
                    If IsNumeric(theCat) Then

                        Dim tmpCategories As List(Of QuaneRex.DAL.Category)
                        tmpCategories = (From C In gbltblCategory Where C.Id = theCat Select C).ToList()
                        If tmpCategories.Count > 0 Then
                            Try
                                BAL_Category_Mappings.InsertProductCategoryMap(ProductID, theCat, False, 0)
                                Dim messageCat As String
                                messageCat = tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv121", "") & theCat
                                ' Success lines are hidden when only errors are wanted. Errors are
                                ' always written.
                                If Not (chkOnlyShowErrors.Checked) Then
                                    objStreamWriter.WriteLine(messageCat)
                                    AddToListview(messageCat)
                                End If
                            Catch ex As Exception
                                strError = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv112", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv103", ""))

                                intTotExcept += 1
                                objStreamWriter.WriteLine(strError)
                                AddToListview(strError)
                            End Try

                        Else

                            strError = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv99", "") & theCat & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv100", "") & tmpSKU)
                            intTotExcept += 1
                            objStreamWriter.WriteLine(strError)
                            AddToListview(strError)


                        End If
                    Else ' means that theCat is not number and is a Character then inform error 
                        strError = (ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv105", "") & tmpSKU)

                        intTotExcept += 1
                        objStreamWriter.WriteLine(strError)
                        AddToListview(strError)
                    End If
                End If

            Loop
        End If

    End Sub

    Public Sub ProcessImages(ByVal ProductID As Integer)

        Dim strFilepath As String = ""
        Dim FS As FileStream = Nothing
        Dim variBinary() As Byte = Nothing
        Dim i As Integer = 0
        Dim theImgName As String = ""


        If chkRunTest.Checked Then
            Do While i <= (tmpImageNameArray.Length - 1)
                If Not tmpImageNameArray(i).ToString = "" Then
                    ' A name containing "http:" is used as it is. Any other name gets tmpImagePath
                    ' and a backslash in front, e.g. "C:\img" and "a.jpg" give "C:\img\a.jpg".
                    If InStr(tmpImageNameArray(i).ToString, "http:") > 0 Then
                        'this is a file name with link only
                        theImgName = tmpImageNameArray(i).trim
                    Else
                        'this could be a file name with path only
                        theImgName = tmpImagePath & "\" & tmpImageNameArray(i).trim
                    End If

                    If Len(theImgName.Trim) > 0 Then
                        ' In test mode web links are neither fetched nor checked; only local files
                        ' are tested.
                        If InStr(theImgName, "http://") = 0 Then
                            If System.IO.File.Exists(theImgName.Trim) Then
                                'print file exixts
                                Try
                                    ' The file is opened for reading only, so a read-only file, or
                                    ' one another program holds open for reading, passes.
                                    FS = New System.IO.FileStream(theImgName, IO.FileMode.Open, IO.FileAccess.Read)
                                    ' The bytes are never used; the read only proves the file can
                                    ' be opened and read.
                                    variBinary = New Byte((FS.Length - 1)) {}

                                    FS.Read(variBinary, 0, CInt(FS.Length))
                                    FS.Close()
                                Catch ex As Exception
                                    ' Image errors are written and shown but not added to
                                    ' intTotExcept.
                                    objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv20", "") & tmpSKU & " Name = " & theImgName & " error is " + ex.Message)
                                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv20", "") & tmpSKU & " Name = " & theImgName & " error is " + ex.Message)
                                End Try
                            Else
                                objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv80", "") & tmpSKU + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv30", "") + theImgName + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv22", ""))
                                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv80", "") & tmpSKU + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv30", "") + theImgName + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv22", ""))
                            End If

                        End If
                    End If
                End If

                i += 1
            Loop
        Else

            While i <= (tmpImageNameArray.Length - 1)
                'get imgname and validate if exists
                If Not tmpImageNameArray(i).ToString = "" Then
                    If InStr(tmpImageNameArray(i).ToString, "http:") > 0 Then
                        'this is a file name with link only
                        theImgName = tmpImageNameArray(i).trim

                    Else
                        'this could be a file name with path only
                        theImgName = tmpImagePath & "\" & tmpImageNameArray(i).trim
                    End If
                    If Len(theImgName.Trim) > 0 Then
                        Dim sName As String
                        ' Pictures are matched by file name without folder or extension, so
                        ' "C:\img\shoe-1.jpg" and "shoe-1.png" both match "shoe-1".
                        sName = System.IO.Path.GetFileNameWithoutExtension(theImgName.Trim)
                        'Get if exists and id 
                        Dim intID = VerifyImageExistsInNopC(ProductID, sName, tmpOverWriteImages)
                        If Not intID = 0 Then
                            ' With overwrite off, an existing picture is left as it is and nothing
                            ' is logged.
                            If tmpOverWriteImages = True Then

                                ' The old picture is removed before the new one is created, so if
                                ' the local file is missing the product is left without that
                                ' picture and only the log shows it.
                                svcProduct.DeleteAllProductPicturesByProductIDandPictureID(ProductID, intID)

                                If InStr(theImgName, "http://") = 0 Then
                                    If System.IO.File.Exists(theImgName.Trim) Then
                                        CreateImageandMap(theImgName.Trim, ProductID, sName)
                                    Else
                                        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv23", "") & theImgName.Trim + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv81", "") & tmpSKU + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv22", ""))
                                        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv23", "") & theImgName.Trim + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv81", "") & tmpSKU + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv22", ""))
                                    End If
                                Else
                                    ' The local file name is the text after the last "/", e.g.
                                    ' ".../img/a.jpg" gives "a.jpg".
                                    Dim destinyFileName = getImageByUrl(theImgName.Trim, Mid(theImgName.Trim, InStrRev(theImgName.Trim, "/") + 1))

                                    CreateImageandMap(destinyFileName.Trim, ProductID, sName)
                                End If
                            End If 'if overwrite images
                        Else
                            'IF SKU DID NOT HAVE IMAGE THEN ADD IT 
                            If InStr(theImgName, "http://") = 0 Then
                                If System.IO.File.Exists(theImgName.Trim) Then
                                    CreateImageandMap(theImgName.Trim, ProductID, sName)
                                Else
                                    objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv23", "") & theImgName.Trim & " for SKU " + tmpSKU + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv22", ""))
                                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv23", "") & theImgName.Trim & " for SKU " + tmpSKU + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv22", ""))
                                End If
                            Else

                                Dim destinyFileName = getImageByUrl(theImgName.Trim, Mid(theImgName.Trim, InStrRev(theImgName.Trim, "/") + 1))

                                CreateImageandMap(destinyFileName.Trim, ProductID, sName)
                            End If
                        End If
                    End If


                End If
                i += 1

            End While

        End If


    End Sub

    Public Function VerifyImageExistsInNopC(ByVal ProductID As Integer, ByVal filenameNoExt As String, ByVal OverWriteImages As Boolean) As Integer

        ' When several pictures match, the Id of the last one in the list is returned. 0 means
        ' none.
        Dim intID As Integer = 0 ' if none return 0 means there is no picture 
        Dim tmpList As List(Of QuaneRex.DAL.Picture)
        tmpList = svcProduct.GetAllPictureDataByProductIDPictureName(ProductID, filenameNoExt)
        If tmpList.Count() = 0 Then
            intID = 0 'return 0 if the picture also not exists we need to create and map with product
        Else
            For Each tmpPicture In tmpList
                intID = tmpPicture.Id
            Next
        End If

        Return intID

    End Function

#End Region

End Class
