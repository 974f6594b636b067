' Imports data for products from the import form: one routine stores a local image and links it to
' a product, one downloads an image from a URL into the image folder, and one checks or rebuilds a
' product's manufacturer links. All three report through the shared log writer objStreamWriter and
' AddToListview, and tag messages with the current row's tmpSKU. The manufacturer routine also
' adds each problem to intTotExcept. Picture ids come from svcProduct.InsertPicture and must exist
' before the product mapping is inserted. In manufacturer mode, the existing mappings are deleted
' before any new ones are added.
Imports QuaneRex.DAL
Imports QuaneRex.BAL
Imports RijndaelEncrypter
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Export
Imports System.IO
Imports System.ServiceModel
Imports System.Linq
Imports System.Net
Imports System.Drawing
Imports System.Drawing.Imaging

Partial Public Class frmImportXLSNew
    Inherits frmCommon

    ''' <summary>
    ''' Reads a local image file, stores it either in the database or as a file named from the new
    ''' picture id, then links it to the product with DisplayOrder 1. Errors go to the log file and
    ''' the list view and are not rethrown; a file that can't be read or written is not linked.
    ''' </summary>
    Sub CreateImageandMap(ByVal myImage As String, ByVal ProductID As Integer, ByVal imgNameNoExt As String)
        Dim mypictureExt As String = ""

        Dim fStream As FileStream = Nothing 'So we can read in our newly saved file

        Dim fbytes As Byte() = Nothing
        Dim tmpFileSize As Integer = 0
        Try
            fStream = New FileStream(myImage, FileMode.Open, FileAccess.Read)
            ' The buffer is sized from the stream length. A file longer than Integer.MaxValue
            ' bytes makes CType throw OverflowException, which the Catch below handles.
            fbytes = New Byte(CType(fStream.Length, Integer) - 1) {}
            fStream.Read(fbytes, 0, fStream.Length)
            fStream.Close()
        Catch ex As Exception
            ' Any failure to open or read the file is logged with the SKU, the path and the
            ' message, and the method returns. No picture row or mapping is created in that case.
            objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv20", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv30", "") & myImage & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv20", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv30", "") & myImage & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
            Exit Sub
        End Try

        ' Holds the id returned by InsertPicture. In file mode it names the saved file, and in
        ' both modes it is used for the product mapping.
        Dim tmpThumbid As Integer = 0

        Try

            ' Save file and insert into database
            If gblMediaStoreInDb = False Then
                Dim picbinary As Byte() = {}

                ' Save the original picture
                Try
                    Dim picture As New Picture()
                    picture.PictureBinary = picbinary
                    picture.MimeType = "image/jpeg"
                    picture.IsNew = False
                    picture.SeoFilename = imgNameNoExt
                    ' The insert must come before the file write, because the file name is built
                    ' from the new id through SetImageName.
                    tmpThumbid = svcProduct.InsertPicture(picture)

                    Dim imageNewFileName As String = "Creating Image at" + myImageDir + "\" & SetImageName(tmpThumbid) & "for SKU " & tmpSKU
                    ' The method may run on a worker thread, so the label update is sent to the UI
                    ' thread through Invoke and SetText.
                    If Label1.InvokeRequired Then
                        Dim d As New SetTextCallback(AddressOf SetText)
                        Me.Invoke(d, New Object() {imageNewFileName})
                    Else
                        Label1.Text = imageNewFileName
                    End If
                    ' FileMode.Create replaces any existing file with the same name, so a reused
                    ' id overwrites the earlier file.
                    fStream = New FileStream(myImageDir & SetImageName(tmpThumbid), IO.FileMode.Create, IO.FileAccess.Write)
                    fStream.Write(fbytes, 0, fbytes.Length)

                    fStream.Flush()
                    fStream.Close()
                    imageNewFileName = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv122", "") + myImageDir + "\" & SetImageName(tmpThumbid) & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv81", "") & tmpSKU
                    objStreamWriter.WriteLine(imageNewFileName)
                    AddToListview(imageNewFileName)
                Catch ex As Exception
                    Throw
                End Try
            Else

                Dim imageNewFileName As String = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv106", "") & tmpSKU
                If Label1.InvokeRequired Then
                    Dim d As New SetTextCallback(AddressOf SetText)
                    Me.Invoke(d, New Object() {imageNewFileName})
                Else
                    Label1.Text = imageNewFileName
                End If
                Dim picture As New Picture()
                picture.PictureBinary = fbytes
                picture.MimeType = "image/jpeg"
                picture.IsNew = False
                picture.SeoFilename = imgNameNoExt
                tmpThumbid = svcProduct.InsertPicture(picture)

                imageNewFileName = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv123", "") & myImage & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv124", "") & tmpSKU
                objStreamWriter.WriteLine(imageNewFileName)
                AddToListview(imageNewFileName)
            End If

            Dim tPicInd As Integer = 0
            'Map Product Picture
            Dim tmpPicMapInst As New Product_Picture_Mapping
            ' The mapping needs the id returned by InsertPicture, so the picture insert must come
            ' first. If that insert or the file write throws, the outer Catch skips the mapping.
            tmpPicMapInst.PictureId = tmpThumbid
            tmpPicMapInst.ProductId = ProductID
            ' Every call adds a new mapping with DisplayOrder 1. Unlike the manufacturer routine,
            ' existing picture mappings for the product are not removed first.
            tmpPicMapInst.DisplayOrder = 1
            svcProduct.InsertProductPicture(tmpPicMapInst)

        Catch ex As Exception
            ' Failures after the read are logged with tmpName rather than the image path. They are
            ' not rethrown, so the import goes on with the next item.
            objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv24", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv30", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv24", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv30", "") & tmpName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Downloads the image at url, decodes it, and saves it as myImageDir &amp; filename in a
    ''' format chosen from the Content-type header. On success it returns the full saved path. It
    ''' returns "NOTFOUND" when the request cannot be created or no response arrives.
    ''' </summary>
    Function getImageByUrl(ByVal url As String, ByRef filename As String) As String
        Dim exten As String = ""
        Dim responseStream As Stream = Nothing
        Dim responseReader As StreamReader = Nothing
        Dim objRequest As System.Net.WebRequest = Nothing
        Dim objResponse As System.Net.WebResponse = Nothing
        Dim ReturnVal As String = "NOTFOUND"
        Try
            ' create a new request to the Url
            Try
                ' A URL that WebRequest.Create rejects is ignored without logging. objRequest then
                ' stays Nothing and the function returns "NOTFOUND".
                objRequest = System.Net.WebRequest.Create(url)
            Catch ex As Exception

            End Try


            If objRequest Is Nothing = False Then
                ' get the response from the request (connect to the server)
                Try
                    ' GetResponse throws both for HTTP error statuses and for network failures.
                    ' Every such case is logged with the same "404 Not Found" text, then skipped.
                    objResponse = objRequest.GetResponse()
                Catch ex As Exception
                    objStreamWriter.WriteLine("404 Not Found - " + url + " - error is " + ex.Message())
                    AddToListview("404 Not Found - " + url + " - error is " + ex.Message())

                End Try

                If objResponse Is Nothing = False Then
                    ' Once we have successfully connected to the web page, read the databack
                    responseStream = objResponse.GetResponseStream()

                    ' Get the content-type (MIME type) of the databack id either
                    ' image/gif (gif file), or image/jpeg (jpeg file)

                    Dim sMIME As String = objResponse.Headers("Content-type")

                    ' Create a new stream reader from the databack stream

                    responseReader = New StreamReader(responseStream)

                    ' Create an in-memory image from the stream

                    Dim myImage As System.Drawing.Image
                    ' Image.FromStream throws if the body is not a valid image. There is no Catch
                    ' at this level, so that exception reaches the caller after the Finally block
                    ' closes the streams.
                    myImage = System.Drawing.Image.FromStream(responseStream)

                    ' filename is ByRef, so the caller's variable gets the directory prefix here,
                    ' before the format check. This holds even when nothing is saved.
                    filename = Me.myImageDir & filename

                    ' Save the file to disk

                    If myImage Is Nothing Then
                        ReturnVal = False
                        Return ReturnVal
                    End If

                    ' The header is compared by exact equality. For example, "image/png" with
                    ' filename "a.jpg" saves PNG data to myImageDir & "a.jpg", because the
                    ' extension in filename is never changed.
                    If sMIME = "image/jpeg" Or sMIME = "image/jpg" Then
                        exten = "jpeg"
                        myImage.Save(filename, ImageFormat.Jpeg)

                    ElseIf sMIME = "image/png" Then
                        exten = "png"
                        myImage.Save(filename, ImageFormat.Png)
                    ElseIf sMIME = "image/gif" Then
                        exten = "gif"
                        myImage.Save(filename, ImageFormat.Gif)
                    Else
                        'Not recognised MIME type of image
                        ReturnVal = False
                        Return ReturnVal
                    End If
                    ReturnVal = filename
                    myImage.Dispose()
                End If
            End If

        Finally
            ' These objects are closed on every path out of the Try, including early returns and
            ' exceptions.
            If objResponse Is Nothing = False Then
                objResponse.Close()
            End If

            If responseStream Is Nothing = False Then
                responseStream.Close()
            End If

            If responseReader Is Nothing = False Then
                responseReader.Close()
            End If
        End Try
        Return ReturnVal
    End Function


    ''' <summary>
    ''' Each array entry is expected to be a manufacturer id. When chkRunTest is checked the entries
    ''' are only validated, and each problem is counted in intTotExcept. Otherwise the product's
    ''' manufacturer mappings are replaced by one mapping per valid id.
    ''' </summary>
    Sub ProcessManufacturerMap(ByVal tmpmanufacturerArray As Array, ByVal ProductID As Integer)

        Dim tvar As String = ""
        Dim objtvar As String = ""
        Dim RowCntr As Integer = 0
        If chkRunTest.Checked Then
            Do While RowCntr <= tmpmanufacturerArray.Length - 1
                ' Entries are trimmed through late binding. An entry made only of spaces becomes
                ' empty and is skipped without any message.
                objtvar = tmpmanufacturerArray(RowCntr).trim
                If (objtvar <> "") Then
                    If Not (IsNumeric(objtvar)) Then
                        tvar = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv107", "") & objtvar & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv108", "") & tmpSKU
                        intTotExcept = intTotExcept + 1
                        objStreamWriter.WriteLine(tvar)
                        AddToListview(tvar)
                    Else
                        ' Ids are checked against the cached gbltblManufacturers list, not the
                        ' database. IsNumeric accepts decimals, and CInt("2.5") gives 2 by
                        ' banker's rounding, so "2.5" is looked up as id 2.
                        Dim fndMan As List(Of Manufacturer) = (From c In gbltblManufacturers Where c.Id = CInt(objtvar) Select c).ToList
                        If fndMan.Count <= 0 Then
                            tvar = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv109", "") & objtvar & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv110", "") & tmpSKU
                            intTotExcept = intTotExcept + 1
                            objStreamWriter.WriteLine(tvar)
                            AddToListview(tvar)
                        End If
                    End If

                End If
                RowCntr = RowCntr + 1
            Loop
            ' Test mode returns here, before the delete, so no mapping is changed.
            Exit Sub

        End If

        ' First remove all existing manufacturer mapping for this product
        svcProduct.DeleteAllProductManufacturerByProductID(ProductID)
        ' The delete has already run, so an array with no valid ids leaves the product with no
        ' manufacturer mapping.
        Do While RowCntr <= tmpmanufacturerArray.Length - 1
            objtvar = tmpmanufacturerArray(RowCntr).trim
            If (objtvar <> "") Then
                If IsNumeric(objtvar) Then
                    Dim fndMan As List(Of Manufacturer) = (From c In gbltblManufacturers Where c.Id = CInt(objtvar) Select c).ToList
                    If fndMan.Count > 0 Then
                        Try

                            Try
                                Dim productMap As New Product_Manufacturer_Mapping
                                productMap.ProductId = ProductID
                                productMap.ManufacturerId = CInt(objtvar)
                                productMap.IsFeaturedProduct = False
                                productMap.DisplayOrder = 0
                                ' Each valid entry is inserted on its own as not featured with
                                ' DisplayOrder 0. A repeated id causes a second insert call.
                                svcProduct.InsertProductManufacturer(productMap)
                                Dim strmsg = tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv111", "") & objtvar
                                ' chkOnlyShowErrors hides success messages only; failures are
                                ' always logged and counted.
                                If chkOnlyShowErrors.Checked = False Then
                                    objStreamWriter.WriteLine(strmsg)
                                    AddToListview(strmsg)
                                End If
                            Catch EX As Exception
                                ' Insert failures are logged with a fixed message that leaves out
                                ' ex.Message. The outer Catch only receives exceptions raised
                                ' inside this handler.
                                tvar = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv112", "") & tmpSKU & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv113", "")
                                intTotExcept = intTotExcept + 1
                                objStreamWriter.WriteLine(tvar)
                                AddToListview(tvar)
                            End Try

                        Catch ex As Exception
                            tvar = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv114", "") & tmpSKU & ex.Message
                            intTotExcept = intTotExcept + 1
                            objStreamWriter.WriteLine(tvar)
                            AddToListview(tvar)
                        End Try
                    Else
                        tvar = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv109", "") & objtvar & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv110", "") & tmpSKU
                        intTotExcept = intTotExcept + 1
                        objStreamWriter.WriteLine(tvar)
                        AddToListview(tvar)
                    End If
                Else
                    ' A non-numeric entry is counted and logged. The loop then moves on to the
                    ' next entry.
                    tvar = "Invalid (not numeric) manufacturer code! SKU -" & tmpSKU
                    intTotExcept = intTotExcept + 1
                    objStreamWriter.WriteLine(tvar)
                    AddToListview(tvar)
                End If
            End If
            RowCntr = RowCntr + 1
        Loop

    End Sub

End Class
