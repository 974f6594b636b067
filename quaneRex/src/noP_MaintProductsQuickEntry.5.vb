Imports System.IO
Imports System.Drawing.Imaging
Imports QuaneRex.DAL
Imports System.Drawing

Partial Public Class noP_MaintProductsQuickEntry
    Inherits frmCommon

    ''' <summary>
    ''' Repeater bound to the same specification list as gvspecs, so its current item and the grid
    ''' rows point at the same elements.
    ''' </summary>
    Private WithEvents drSpec As Microsoft.VisualBasic.PowerPacks.DataRepeater

#Region " Fields "
    Dim ow As clsCommon

#End Region
#Region " clsProductVariant "

    Public Sub BindProductVariants()
    End Sub
    ''' <summary>
    ''' Called with "Save" by DoSave after the product is saved, and with "Delete" before the
    ''' product itself is deleted.
    ''' </summary>
    Public Sub ProductVariantAction(ByVal action As String)


    End Sub
#End Region

#Region " Product Specifications "

    ''' <summary>
    ''' Builds one list of specification rows and binds the labels, the repeater and the grid to it.
    ''' A product with no specifications yet gets every attribute with blank values to fill in.
    ''' Otherwise it gets its own saved specifications.
    ''' </summary>
    Public Sub BindProductSpecifications()
        gblSpecsBound = False
        drSpec.DataSource = Nothing


        Dim c As Integer
        Dim l As IList(Of clsProdSpec)

        Dim svcSpec As New QuaneRex.DAL.svcSpecifications

        Dim pid As Integer = 0
        pid = 0
        Try
            ' A non-numeric ID (for example an empty box) throws in the conversion, which is
            ' swallowed, and pid stays 0.
            pid = hdnProductID.Text
        Catch ex As Exception

        End Try

        c = 0
        c = svcSpec.CountSpecsForProduct(pid)


        If c = 0 Then
            l = svcSpec.GetSpecificationAttributesForGrid()
        Else
            l = svcSpec.GetProductSpecsByProductId(pid, True)
        End If


        ' The bindings to an earlier list are removed first, so the labels follow this list; a
        ' binding is added only while the label has none, because adding a second Text binding
        ' to the same control throws.
        lblSpec.DataBindings.Clear()
        lblspecId.DataBindings.Clear()
        lblSpecValId.DataBindings.Clear()
        lblSpecValName.DataBindings.Clear()
        If lblSpec.DataBindings.Count = 0 Then
            lblSpec.DataBindings.Add("Text", l, "SpecificationAttributeName", True)
        End If

        If lblspecId.DataBindings.Count = 0 Then
            lblspecId.DataBindings.Add("Text", l, "SpecificationAttributeId", True)
        End If

        If lblSpecValId.DataBindings.Count = 0 Then
            lblSpecValId.DataBindings.Add("Text", l, "SpecificationAttributeOptionId", True)
        End If

        If lblSpecValName.DataBindings.Count = 0 Then
            lblSpecValName.DataBindings.Add("Text", l, "SpecificationAttributeOptionName", True)
        End If


        'process grid
        drSpec.DataSource = l

        ' Columns are reached by position, which follows clsProdSpec's property order. Only the
        ' name (2) and value (4) columns show; the hidden ID columns still carry the values
        ' SpecificationAction reads by name.
        gvspecs.DataSource = l
        gvspecs.Columns(0).IsVisible = False
        gvspecs.Columns(1).IsVisible = False
        gvspecs.Columns(2).IsVisible = True
        gvspecs.Columns(3).IsVisible = False
        gvspecs.Columns(4).IsVisible = True

        gvspecs.Columns(2).HeaderText = "Specification"
        gvspecs.Columns(4).HeaderText = "Value (click to Edit)"
    End Sub

    Private Sub drSpecLooper()

    End Sub

    Private Sub drSpec_CurrentItemIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drSpec.CurrentItemIndexChanged
        'fires when someone clicks on a spec dropdownlist.

        gblSpecsBound = True

    End Sub

    Private Sub ddSpecVal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddSpecVal.Click
        gblSpecsBound = True
    End Sub

    Private Sub txtSpecVal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSpecVal.Click
        gblSpecsBound = True
    End Sub

    ''' <summary>
    ''' For "Save", walks every grid row and reconciles it with the product's mappings. A row with
    ''' no option ID and both names filled gets an option found or created and then mapped. A mapped
    ''' row whose value became Nothing has its mapping deleted. A mapped row with a new value is
    ''' remapped. Any action ends with a rebind from the database.
    ''' </summary>
    Public Sub SpecificationAction(ByVal action As String)

        Dim svc As New QuaneRex.DAL.svcSpecifications

        ' Unlike BindProductSpecifications, a non-numeric ID throws here, and DoSave catches it
        ' and returns its message.
        Dim pid As Integer = hdnProductID.Text
        If action = "Save" Then
            'create the attribute if it doesnt exist
            'create the option if it doesnt exist


            Dim rcnt As Integer
            rcnt = gvspecs.Rows.Count

            For i = 0 To rcnt - 1

                ' Keeps the repeater's current item on the same list element as the grid row being
                ' saved.
                drSpec.CurrentItemIndex = i

                ' The strings start as "0". The later test saoid = 0 converts the string to a
                ' number, so "0" counts as zero and "17" does not.
                Dim sai As String = 0
                Dim saoid As String = 0
                Dim oName As String = ""
                Dim saName As String = ""

                sai = gvspecs.Rows(i).Cells("SpecificationAttributeId").Value.ToString
                saoid = gvspecs.Rows(i).Cells("SpecificationAttributeOptionId").Value.ToString
                saName = gvspecs.Rows(i).Cells("SpecificationAttributeName").Value.ToString
                ' Read without ToString, so an emptied value cell arrives as Nothing, which the
                ' mapped-row branch treats as a delete.
                oName = gvspecs.Rows(i).Cells("SpecificationAttributeOptionName").Value

                Dim l As Integer
                Dim bolSpecCustomized As Boolean = False

                ' Option ID 0 means the product has no mapping for this attribute yet, as in the
                ' template rows of a product with no specifications.
                If saoid = 0 Then
                    'do the attribute has a name but no value, if so, then create it
                    If saName.Trim <> "" And Trim(oName) <> "" Then

                        Dim spvid As Integer = 0
                        'if not, create the option value and return the new option value id
                        Dim l2 = svc.GetSpecificationAttributeOption(CInt(sai), oName)
                        If l2.Count = 0 Then
                            spvid = svc.LoadSpecificationDetails(saName, oName, 1)
                        Else
                            For Each slo In l2
                                spvid = slo.Id
                            Next
                        End If

                        'now load the shadow in product_SpecificationAttribute_Mapping
                        l = svc.LoadSpecificationProductDetailMap(pid, spvid, 1, bolSpecCustomized, True, "", 0)
                    End If
                Else
                    ' The mapping row stays in the grid after the user clears its value, so the
                    ' delete happens here.
                    If oName = Nothing Then
                        'if new value is null then delete the spec
                        'the row is not removed when the user deletes an option, so we will delete them here. 
                        svc.DeleteProduct_SpecificationAttribute_MappingByProductIdSaoId(pid, CInt(saoid))

                        'ignore the rest of the loop, continue.

                    Else
                        ' A row with a blank attribute name is left untouched.
                        If saName.Trim = "" Then

                        Else
                            Dim spvid As Integer = 0
                            'if not, create the option value and return the new option value id
                            Dim l2 = svc.GetSpecificationAttributeOption(CInt(sai), oName)
                            If l2.Count = 0 Then
                                spvid = svc.LoadSpecificationDetails(saName, oName, 1)
                            Else
                                For Each slo In l2
                                    spvid = slo.Id
                                Next
                            End If

                            'delete the products existing specification, when its value changed
                            If spvid <> CInt(saoid) Then
                                svc.DeleteProduct_SpecificationAttribute_MappingByProductIdSaoId(pid, CInt(saoid))


                                l = svc.LoadSpecificationProductDetailMap(pid, spvid, 1, bolSpecCustomized, True, "", 0)
                            End If

                        End If


                    End If


                End If


            Next

        End If
        ' The rebind re-counts from the database, so a product that just gained specifications now
        ' lists its own rows instead of the template.
        BindProductSpecifications()

    End Sub

#End Region


#Region " CRUD "

    ''' <summary>
    ''' Starts over from a fresh product list: clears the grid and the fields, zeroes the product
    ''' and variant IDs, and reloads the categories.
    ''' </summary>
    Private Sub btnGetProducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetProducts.Click
        Call ClearDatagrid()
        hdnProductID.Text = 0
        tmpProductVariantId = 0
        ClearProductFields()
        GetCats(0)

        BindProductsToDataGridView()


    End Sub

    ''' <summary>
    ''' Prepares the form for a new product by zeroing the IDs, rebinding every dropdown source and
    ''' putting the language back to the first entry.
    ''' </summary>
    Private Sub btnProductClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProductClear.Click
        hdnProductID.Text = 0
        tmpProductVariantId = 0
        BindProductTemplateBox()
        BindRentalPeriodType()
        BindWarehouseBox()
        BindDeliveryDateBox()
        BindVendor()
        BindProductVariants()

        ddLanguage.SelectedIndex = 0
        ClearProductFields()

        ' hdnProductID is now "0" rather than empty, so the picture query still runs, for product
        ' 0, and the specifications show the blank rows of a new product.
        BindProductPictureList()
        BindProductSpecifications()

    End Sub

    Private Sub btnProductSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProductSubmit.Click
        Dim result As String = DoSave()
        If result <> "OK" Then MessageBox.Show(result)
    End Sub
    ''' <summary>
    ''' Steps run in order and any exception skips the rest and comes back as the returned message,
    ''' with "OK" on success. The variant and spec steps run after the product save and use whatever
    ''' hdnProductID holds by then. The button handler shows a message that is not "OK".
    ''' </summary>
    Public Function DoSave() As String
        Try

            ProductInsertUpdate("InsertUpdate")
            ProductVariantAction("Save")

            Call SpecificationAction("Save")
            ddLanguage.Enabled = True
            gvProducts.Refresh()
            Return "OK"
        Catch ex As Exception
            Return ex.Message
        End Try

    End Function

    ''' <summary>
    ''' Variants are removed before the product they belong to.
    ''' </summary>
    Private Sub btnproductdelete_Click(sender As Object, e As EventArgs) Handles btnproductdelete.Click
        ProductVariantAction("Delete")
        ProductInsertUpdate("Delete")
        ClearProductFields()
    End Sub

#End Region


#Region " Product Picture Carousel and Image Delivery "

    ''' <summary>
    ''' Rebuilds lcPic from the product's picture mappings, making each item a thumbnail no larger
    ''' than 140x300 tagged with its picture ID. A picture that fails to load is skipped and the
    ''' rest still show. Selection handlers are attached only after all items exist.
    ''' </summary>
    Public Sub BindProductPictureList()

        lcPic.Items.Clear()

        If hdnProductID.Text = "" Then
            Exit Sub
        End If

        If gblMediaStoreInDb Then
            ' In database mode each thumbnail is decoded from the stored binary.
            Dim p As List(Of Picture) = svcProduct.GetAllProductPictureDataByProductID(hdnProductID.Text)
            For Each pic As Picture In p

                Dim lri As New Telerik.WinControls.UI.RadListDataItem

                Try
                    Dim ms As New System.IO.MemoryStream(pic.PictureBinary)
                    Dim bm As New System.Drawing.Bitmap(ms)

                    Dim rb As Bitmap = GetResizedImage(bm, 140, 300)

                    lri.Image = rb
                    lri.Tag = pic.Id
                    lcPic.Items.Add(lri)
                Catch ex As Exception

                End Try

            Next
        Else

            ' In folder mode the same mapping query supplies the IDs, and each image is read from
            ' myImageDir under its SetImageName name. A missing or unreadable file just leaves
            ' that picture out.
            Dim p As List(Of Picture) = svcProduct.GetAllProductPictureDataByProductID(hdnProductID.Text)
            For Each pic As Picture In p

                Dim lri As New Telerik.WinControls.UI.RadListDataItem

                Try

                    ' The whole file is copied to memory, and closing the reader also closes fs,
                    ' so the file on disk is not kept open while the list shows the image.
                    Dim fs As FileStream = New FileStream(Me.myImageDir & SetImageName(pic.Id), FileMode.Open, FileAccess.Read)
                    Dim br As BinaryReader = New BinaryReader(fs)
                    Dim bytImage As Byte() = br.ReadBytes(CType(fs.Length, Integer))

                    br.Close()
                    Dim ms As New System.IO.MemoryStream(bytImage)
                    Dim bm As Bitmap = System.Drawing.Image.FromStream(ms)

                    Dim rb As Drawing.Image = GetResizedImage(bm, 140, 300)
                    lri.Image = rb
                    lri.Tag = pic.Id
                    lcPic.Items.Add(lri)
                    rb = Nothing
                    br = Nothing
                    ms = Nothing
                Catch ex As Exception

                End Try

            Next
        End If

        Dim lr As Telerik.WinControls.UI.RadListDataItem
        ' Items are recreated on every bind because the list is cleared first, so each new item
        ' gets exactly one handler.
        For Each lr In lcPic.Items
            AddHandler lr.RadPropertyChanged, AddressOf SelectedChanged


        Next
    End Sub

    ''' <summary>
    ''' Item property changes of every kind arrive here; only "Selected" copies the item's picture
    ''' ID into ProductPictureIDTextbox for the delete handlers.
    ''' </summary>
    Private Sub SelectedChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.RadPropertyChangedEventArgs)
        'fires every time the selection changes
        If (e.Property.Name = "Selected") Then
            Dim myitem As Telerik.WinControls.UI.RadListDataItem = sender
            ProductPictureIDTextbox.Text = myitem.Tag.ToString
        End If

    End Sub
    ''' <summary>
    ''' Scales a bitmap to fit inside maxWidth x maxHeight, keeping its aspect ratio, by comparing
    ''' the image's width/height ratio with the box's. For 800x600 in 140x300, 1.333 &gt; 0.467, so
    ''' width is fixed at 140 and height becomes 0.175 x 600 = 105. For 100x600, 0.167 &lt; 0.467,
    ''' so height is fixed at 300 and width becomes 0.5 x 100 = 50.
    ''' </summary>
    Public Shared Function GetResizedImage(ByRef oldImage As Bitmap, ByVal maxWidth As Integer, ByVal maxHeight As Integer) As Bitmap

        Dim desiredX As Integer

        Dim desiredY As Integer

        Dim newImage As Bitmap = Nothing

        If oldImage.Width > maxWidth Or oldImage.Height > maxHeight Then

            Dim ratioX As Decimal = CDec(oldImage.Width) / CDec((oldImage.Height))

            Dim ratioY As Decimal = CDec(maxWidth) / CDec(maxHeight)

            ' Equal ratios scale straight to the full box.
            If (ratioX = ratioY) Then
                newImage = CType(oldImage.GetThumbnailImage(maxWidth, maxHeight, Nothing, Nothing), Bitmap)
            ElseIf (ratioX < ratioY) Then
                'height should be the maxHeight

                Dim ratioY1 As Decimal = CDec(maxHeight) / CDec(oldImage.Height)

                desiredX = CInt((ratioY1 * oldImage.Width))
                ' GetThumbnailImage is used only when both limits are 150 or less. Larger boxes,
                ' such as 140x300, are resampled through the Bitmap constructor.
                If maxWidth <= 150 AndAlso maxHeight <= 150 Then
                    newImage = CType(oldImage.GetThumbnailImage(desiredX, maxHeight, Nothing, Nothing), Bitmap)
                Else
                    newImage = New Bitmap(oldImage, CInt(desiredX), maxHeight)
                End If

            Else
                'width should be the maxWidth

                Dim ratioX1 As Decimal = CDec(maxWidth) / CDec(oldImage.Width)

                desiredY = CInt((ratioX1 * oldImage.Height))
                If maxWidth <= 150 AndAlso maxHeight <= 150 Then
                    newImage = CType(oldImage.GetThumbnailImage(maxWidth, desiredY, Nothing, Nothing), Bitmap)
                Else
                    newImage = New Bitmap(oldImage, maxWidth, CInt(desiredY))
                End If

            End If
        Else
            ' An image already inside the box is copied at its own size, so callers always receive
            ' a new bitmap.
            newImage = New Bitmap(oldImage)

        End If
        Return newImage
    End Function

    Private Sub lcPic_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lcPic.MouseClick
    End Sub

    ''' <summary>
    ''' Context-menu delete follows the same order as btnDeletePicture_Click: the product mapping
    ''' first, then the picture row or file. It does not remove the item from lcPic.
    ''' </summary>
    Private Sub conMenuImageDelete2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles conMenuImageDelete2.ItemClicked
        Dim myId As String
        Dim myProductId As String


        If e.ClickedItem.Name = "menuitem2delete" Then
            myId = ProductPictureIDTextbox.Text
            myProductId = hdnProductID.Text
            ' With no numeric picture ID selected, nothing is deleted.
            If IsNumeric(ProductPictureIDTextbox.Text) Then
                svcProduct.DeleteAllProductPicturesByProductIDandPictureID(myProductId, myId)
                If gblMediaStoreInDb Then

                    svcProduct.DeleteAllPicturesByID(myId)
                Else

                    Dim myNewId As String = myId
                    myNewId = SetImageName(myId)

                    Try
                        ' A failed delete, such as a file that is already gone, is ignored.
                        System.IO.File.Delete(Me.myImageDir & myNewId)

                    Catch ex As Exception

                    End Try

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Each chosen file is read into memory and stored according to gblMediaStoreInDb, then mapped
    ''' to the current product with display order 1. A failure on one file is shown and the loop
    ''' moves on to the next.
    ''' </summary>
    Private Sub btnImgBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImgBrowse.Click

        Dim dlg As New OpenFileDialog()

        With dlg
            .Title = "Browse for Image Files"
            .Filter = "JPG Files|*.jpg|JPEG Files|*.jpeg|GIF Files|*.gif|PNG Files|*.png"
            .AddExtension = True
            .Multiselect = True
            .InitialDirectory = "c:\"
        End With
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim myId As String
            Dim myProductId As String

            myId = ProductPictureIDTextbox.Text
            myProductId = hdnProductID.Text

            For Each filePath As String In dlg.FileNames
                Dim fs As FileStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)
                Dim b(fs.Length - 1) As Byte
                fs.Read(b, 0, fs.Length)
                fs.Close()

                Dim rtn As Integer = 0

                Try
                    If gblMediaStoreInDb = False Then

                        ' In folder mode an empty Picture row is inserted only to get a new ID.
                        ' The bytes are then written under that ID's name, always with the .jpeg
                        ' ending whatever the source format. A failed insert or file write skips
                        ' the mapping insert below.
                        Dim bin0(-1) As Byte
                        Try
                            Dim pic As New Picture
                            With pic
                                .PictureBinary = bin0
                                .MimeType = "image/jpeg"
                                .IsNew = 0
                            End With
                            rtn = svcProduct.InsertPicture(pic)

                            Dim fsx As System.IO.FileStream
                            fsx = New System.IO.FileStream(Me.myImageDir & SetImageName(rtn), System.IO.FileMode.Create, System.IO.FileAccess.Write)
                            fsx.Write(b, 0, b.Length)
                            fsx.Flush()
                            fsx.Close()
                        Catch ex As Exception
                            Throw
                        End Try
                    Else

                        Dim pic As New Picture
                        With pic
                            .PictureBinary = b
                            ' In database mode the MIME type comes from the file path through
                            ' clsCommon.
                            .MimeType = a.DetermineImageMimeType(filePath)
                            .IsNew = 0
                        End With
                        rtn = svcProduct.InsertPicture(pic)

                    End If
                    Dim ppic As New Product_Picture_Mapping
                    With ppic
                        .PictureId = rtn
                        .ProductId = myProductId
                        .DisplayOrder = 1
                    End With

                    svcProduct.InsertProductPicture(ppic)


                    ' The newest picture ID is left in the box, so an immediate delete acts on the
                    ' last uploaded file.
                    ProductPictureIDTextbox.Text = rtn

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Next
            ' The list is rebuilt once, after all files are stored.
            BindProductPictureList()
        End If
    End Sub
    ''' <summary>
    ''' Same store-and-map flow as btnImgBrowse_Click, applied to dropped files. No file-type filter
    ''' applies here, unlike the browse dialog.
    ''' </summary>
    Private Sub txtAddproductImage_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddproductImage.DragDrop
        'an image needs that has been dropped on the listbox, and needs to be added to the product specifically based on the ID of the image (resides in the productimage field)
        Dim myId As String
        Dim myProductId As String

        myId = ProductPictureIDTextbox.Text
        myProductId = hdnProductID.Text

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim filePaths() As String = CType(e.Data.GetData(System.Windows.Forms.DataFormats.FileDrop), String())
            Dim iCount As Integer

            ' The loop counts from 1, so each path is read at iCount - 1.
            For iCount = 1 To filePaths.Length
                Dim fs As FileStream = New FileStream(filePaths(iCount - 1), FileMode.Open, FileAccess.Read)
                Dim b(fs.Length - 1) As Byte
                fs.Read(b, 0, fs.Length)
                fs.Close()

                Dim rtn As Integer = 0

                Try
                    If gblMediaStoreInDb = False Then

                        Dim bin0(-1) As Byte
                        Try
                            Dim pic As New Picture
                            With pic
                                .PictureBinary = bin0
                                .MimeType = "image/jpeg"
                                .IsNew = 0
                            End With
                            rtn = svcProduct.InsertPicture(pic)

                            Dim fsx As System.IO.FileStream
                            fsx = New System.IO.FileStream(Me.myImageDir & SetImageName(rtn), System.IO.FileMode.Create, System.IO.FileAccess.Write)
                            fsx.Write(b, 0, b.Length)
                            fsx.Flush()
                            fsx.Close()
                        Catch ex As Exception
                            Throw
                        End Try
                    Else

                        Dim pic As New Picture
                        With pic
                            .PictureBinary = b
                            .MimeType = a.DetermineImageMimeType(filePaths(iCount - 1))
                            .IsNew = 0
                        End With
                        rtn = svcProduct.InsertPicture(pic)

                    End If
                    Dim ppic As New Product_Picture_Mapping
                    With ppic
                        .PictureId = rtn
                        .ProductId = myProductId
                        .DisplayOrder = 1
                    End With

                    svcProduct.InsertProductPicture(ppic)


                    ProductPictureIDTextbox.Text = rtn

                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Next
            BindProductPictureList()
        End If

    End Sub

    ''' <summary>
    ''' Copy is offered on enter and over for any data; DragDrop acts only when a file list is
    ''' present.
    ''' </summary>
    Private Sub txtAddproductImage_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddproductImage.DragEnter
        e.Effect = DragDropEffects.Copy

    End Sub
    Private Sub txtAddproductImage_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddproductImage.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' Stops the watcher while its folder changes. If the folder does not exist, it stays stopped
    ''' and nothing is saved. Otherwise it is re-pointed and restarted, and both folder paths are
    ''' persisted to settings. Only the monitor folder is checked.
    ''' </summary>
    Private Sub btnStorePictures_Click(sender As System.Object, e As System.EventArgs) Handles btnStorePictures.Click


        watcher.EnableRaisingEvents = False

        If Directory.Exists(txtPicFolderMonitor.Value) = False Then
            MessageBox.Show("The monitoring directory does not exist.  Cannot start directory monitoring.  Please select a valid directory.")

            Exit Sub
        End If
        watcher.Path = txtPicFolderMonitor.Value
        watcher.SynchronizingObject = Me
        watcher.EnableRaisingEvents = True

        My.Settings.PictureFolderMonitor = txtPicFolderMonitor.Value
        My.Settings.PictureFolderBackup = txtPicFolderBackup.Value
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Deletes the selected picture's mapping, then its database row or file, then its item in
    ''' lcPic.
    ''' </summary>
    Private Sub btnDeletePicture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeletePicture.Click
        Dim myId As String
        Dim myProductId As String

        myId = ProductPictureIDTextbox.Text
        myProductId = hdnProductID.Text
        If IsNumeric(ProductPictureIDTextbox.Text) Then

            svcProduct.DeleteAllProductPicturesByProductIDandPictureID(myProductId, myId)

            If gblMediaStoreInDb Then


                svcProduct.DeleteAllPicturesByID(myId)

            Else
                Dim myNewId As String = myId
                myNewId = SetImageName(myId)

                Try
                    System.IO.File.Delete(Me.myImageDir & myNewId)
                Catch ex As Exception

                End Try
            End If
        End If

        ' Tag holds the picture ID and myId is its text, so the Tag's text is compared with it and
        ' an empty myId matches nothing. The loop exits right after Remove, because the collection
        ' being enumerated would throw if iteration went on.
        For Each ritem As Telerik.WinControls.UI.RadListDataItem In lcPic.Items
            If CStr(ritem.Tag) = myId Then
                lcPic.Items.Remove(ritem)
                Exit Sub
            End If

        Next

    End Sub
    ''' <summary>
    ''' Builds the image file name from a picture ID by left-padding it with zeros to seven digits
    ''' and appending "_0.jpeg". 42 gives "0000042_0.jpeg". IDs of seven digits or more are used as
    ''' they are.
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

#End Region


    ''' <summary>
    ''' Returns True when an unlicensed copy already holds 100 or more products, so another insert
    ''' would pass the limit. 99 gives False and 100 gives True. A licensed copy always returns
    ''' False without counting.
    ''' </summary>
    Public Function DetermineIfSaveToExceedLicense() As Boolean
        Dim newRecordOveragePrevention As Boolean = False
        DetermineIfSaveToExceedLicense = False

        newRecordOveragePrevention = frmMDI.isLicensed

        If newRecordOveragePrevention = False Then
            Dim intCount As Integer = svcProduct.CountAllProducts()
            If intCount >= 100 Then DetermineIfSaveToExceedLicense = True
        End If

    End Function
    ''' <summary>
    ''' Finds a MIME type by scanning the content-type keys under HKEY_CLASSES_ROOT. It returns the
    ''' first key name whose Extension value matches the file's extension, compared in lower case,
    ''' so ".PNG" matches a key whose Extension is ".png".
    ''' </summary>
    Public Function GetMIMEType(ByVal filepath As String) As String
        Dim myExtension As String
        Dim myMimeType As String

        Dim mimeKey As String
        Dim rkPermission As New System.Security.Permissions.RegistryPermission( _
                                    System.Security.Permissions.RegistryPermissionAccess.Read _
                                    , "\\HKEY_CLASSES_ROOT")

        Dim root As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot
        Dim fi As New IO.FileInfo(filepath)
        myExtension = LCase(fi.Extension)

        ' A registry without the MIME database (Mono's) gives no match.
        For Each mimeKey In _
            If(root.OpenSubKey("MIME\Database\Content Type")?.GetSubKeyNames(), New String() {})

            Dim rkThisMime As Microsoft.Win32.RegistryKey = _
                root.OpenSubKey("MIME\Database\Content Type\" _
                    & mimeKey)

            Dim rkExt As String = LCase(rkThisMime.GetValue("Extension"))
            rkThisMime.Close()
            If rkExt = myExtension Then _
                Return mimeKey

        Next
        Return myMimeType

    End Function

    ''' <summary>
    ''' The new position goes first to SetFieldState and then to LanguageChangeHandler, in that
    ''' order.
    ''' </summary>
    Private Sub ddLanguage_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles ddLanguage.SelectedIndexChanged

        SetFieldState(e.Position)
        LanguageChangeHandler(e.Position)
    End Sub
End Class
