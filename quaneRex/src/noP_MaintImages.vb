''' <summary>
''' Windows form for managing the pictures attached to products. The user picks a search mode and
''' criterion, imgGetProductTree fills the dgProducts grid, and each selection change calls
''' GetImages to bind that product's picture rows to the drImages repeater. Dropping files on
''' drImages or txtDragDrop stores each file as a new picture and maps it to the selected product.
''' DrawItem, the delete buttons and Save then act on the repeater items. The gblMediaStoreInDb
''' flag, read once in the constructor, decides throughout whether image bytes live in picture rows
''' or in JPEG files under myImageDir that are named by SetImageName from the picture id.
''' </summary>
Public Class noP_MaintImages
    Inherits frmCommon
    Dim clsconn As New clsConnStrings
    Dim gblMediaStoreInDb As Boolean
    Dim commonUtil As New clsCommon
    ''' <summary>
    ''' Folder beside the executable that holds image files when gblMediaStoreInDb is False; files
    ''' are named only by picture id through SetImageName, so drop, draw and delete must all build
    ''' the path the same way.
    ''' </summary>
    Dim myImageDir As String = AppDomain.CurrentDomain.BaseDirectory + "WebSiteImages\"
    Dim svcProduct As New DAL.svcProduct
    Dim svcLookup As New DAL.svcLookup
    Dim vwProductImages As New DAL.vwProductImages
    Dim svcCategory As New BAL.Categories
    ''' <summary>
    ''' PopulateSearchCriteria sets SelectedIndex to 0, which raises
    ''' cmbSearchBy_SelectedIndexChanged, so the first mode's inputs are already configured when the
    ''' form opens.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ClsLanguages.SetLabels(Me)
        cmbSearchCriteria.Visible = False
        PopulateSearchCriteria()
        ' Add any initialization after the InitializeComponent() call.
        Try
            ' If reading or converting the setting throws, the form falls back to storing image
            ' bytes in picture rows.
            gblMediaStoreInDb = commonUtil.GetSettings("Media.Images.StoreInDB")
        Catch ex As Exception
            gblMediaStoreInDb = True
        End Try
        If frmMDI.isBranded = True Then
            Label3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Adds six localized mode texts; the handlers identify the chosen mode by comparing
    ''' SelectedItem with the same GetControlText lookups, so the two must return identical text for
    ''' a mode to be recognised.
    ''' </summary>
    Sub PopulateSearchCriteria()
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby6", ""))
        cmbSearchBy.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Clears any yellow highlight left by a failed search and switches inputs: modes 1 to 3 use
    ''' the free-text box, mode 4 lists active categories, mode 5 lists active manufacturers, mode 6
    ''' hides both inputs.
    ''' </summary>
    Private Sub cmbSearchBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSearchBy.SelectedIndexChanged
        txtSearchBy.Text = ""
        cmbSearchCriteria.BackColor = Color.White
        txtSearchBy.BackColor = Color.White
        If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Then

            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True

        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Then
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False

            Dim bc As New BAL.Categories
            Dim cats As List(Of DAL.Category) = bc.GetDataOrderByActiveOnly
            Dim c As DAL.Category
            Dim l As Object
            For Each c In cats
                ' A child category is shown with its parent, e.g. name "Boots" with parent
                ' "Footwear" appears as "Boots (Footwear)", so same-named categories under
                ' different parents stay distinguishable.
                If c.ParentCategoryName = "" Then
                    l = c.Name
                Else
                    l = c.Name + " (" + c.ParentCategoryName + ")"
                End If
                ' Each ComboBoxItem pairs display text with the record Id; imgGetProductTree reads
                ' Value back as the search criterion.
                cmbSearchCriteria.Items.Add(New ComboBoxItem(l, c.Id))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False

            Dim ml As List(Of DAL.Manufacturer) = svcLookup.GetManufacturerActiveOnly

            For Each m As DAL.Manufacturer In ml
                cmbSearchCriteria.Items.Add(New ComboBoxItem(m.Name, m.Id))
            Next

            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby6", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a criterion string for the chosen mode, passes it with the mode text to
    ''' GetProductSelectedEF, and binds the result to dgProducts.
    ''' </summary>
    Sub imgGetProductTree()
        Dim products As New List(Of DAL.Product)
        Dim searchby As String = txtSearchBy.Text
        Dim prods As New clsProduct
        Dim criteria As String = ""
        Try

            If (cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", "") Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", "") Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", "")) Then
                criteria = txtSearchBy.Text
            ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby6", "") Then
                ' Mode 6 needs no user input, so a fixed non-empty value lets it pass the
                ' empty-criterion check below.
                criteria = "dummy"
            ElseIf (cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", "") Or cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "")) Then
                ' With no item chosen in the criteria combo, item is Nothing and the exception is
                ' swallowed, leaving criteria empty so the inputs are highlighted instead of
                ' searching.
                Dim item As ComboBoxItem = cmbSearchCriteria.SelectedItem
                Dim value As Long
                Dim display As String = item.Display
                value = item.Value
                ' The Long Id is converted to its string form, e.g. Id 17 becomes "17".
                criteria = value
            End If

        Catch ex As Exception

        End Try
        ' Whitespace-only text counts as empty; both inputs turn yellow until the user changes
        ' mode, which resets them to white.
        If criteria.Trim = "" Then
            cmbSearchCriteria.BackColor = Color.Yellow
            txtSearchBy.BackColor = Color.Yellow
            Exit Sub
        End If
        products = prods.GetProductSelectedEF(cmbSearchBy.SelectedItem, criteria, False, False, False)
        If products Is Nothing Then
            drImages.Refresh()
            Exit Sub
        End If

        ' Create the BindingSource, and set its DataSource property to our list.
        Dim bs As New BindingSource
        ' Assigning the new DataSource raises SelectionChanged on the grid, which runs GetImages
        ' for whichever row ends up selected.
        bs.DataSource = products

        ' Bind the BindingSource to the DataGridView's DataSource property.
        dgProducts.DataSource = bs
        Try
            ' An empty result list has no row 0; the exception is ignored and no images are
            ' loaded.
            dgProducts.Rows(0).Selected = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the picture rows for the product in the first selected grid row and binds them to the
    ''' repeater and navigator; the binary query feeds PictureBox2 directly, while the other query
    ''' leaves the image to drImages_DrawItem.
    ''' </summary>
    Sub GetImages()
        Try
            ' The product row is read from its "ID" column; with no selected row the indexer
            ' throws and the outer Catch skips the reload.
            If IsNumeric(dgProducts.SelectedRows(0).Cells.Item("ID").Value) Then
                If gblMediaStoreInDb = True Then


                    Dim allImages As List(Of DAL.vwProductImages) = vwProductImages.GetAllvwProductImagesByProductID(dgProducts.SelectedRows(0).Cells.Item("ID").Value)
                    ' Create the BindingSource, and set its DataSource property to our list.
                    Dim bs As New BindingSource
                    bs.DataSource = allImages

                    ' Adding a second binding for the same control property throws, so bindings
                    ' are added only the first time; later calls only replace the repeater and
                    ' navigator sources.
                    If PictureBox2.DataBindings.Count = 0 Then
                        PictureBox2.DataBindings.Add("Image", bs, "PictureBinary")
                        lblPictureID.DataBindings.Add("Text", bs, "PictureID")
                        lblProductID.DataBindings.Add("Text", bs, "ProductID")
                        lblProductPictureID.DataBindings.Add("Text", bs, "ProductPictureID")
                        numDisplayOrder.DataBindings.Add("Value", bs, "DisplayOrder")
                    End If
                    ' Thumbnail box is fixed at 120 by 90 with Zoom, which scales the image to fit
                    ' while keeping its aspect ratio.
                    PictureBox2.Size = New Size(120, 90)
                    PictureBox2.SizeMode = PictureBoxSizeMode.Zoom
                    drImages.DataSource = bs
                    imgBindingNavigator.BindingSource = bs
                Else
                    ' **** NOT BINARY ********************************
                    Dim allImages As List(Of DAL.vwProductImages) = vwProductImages.GetAllvwProductImagesByProductIDNoBinary(dgProducts.SelectedRows(0).Cells.Item("ID").Value)
                    ' Create the BindingSource, and set its DataSource property to our list.
                    Dim bs As New BindingSource
                    bs.DataSource = allImages

                    ' No Image binding in this branch: the rows carry no bytes, and DrawItem loads
                    ' each file from disk.
                    If lblPictureID.DataBindings.Count = 0 Then
                        lblPictureID.DataBindings.Add("Text", bs, "PictureID")
                        lblProductID.DataBindings.Add("Text", bs, "ProductID")
                        lblProductPictureID.DataBindings.Add("Text", bs, "ProductPictureID")
                        numDisplayOrder.DataBindings.Add("Value", bs, "DisplayOrder")
                    End If
                    PictureBox2.Size = New Size(120, 90)
                    PictureBox2.SizeMode = PictureBoxSizeMode.Zoom

                    drImages.DataSource = bs
                    imgBindingNavigator.BindingSource = bs
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgProducts_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgProducts.CellClick
        ' RowIndex is -1 for a header click, which would not address a data row.
        If e.RowIndex >= 0 Then
            dgProducts.Rows(e.RowIndex).Selected = True
        End If

    End Sub
    Private Sub dgProducts_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgProducts.SelectionChanged
        ' Every selection change reloads the images, including those caused by rebinding the grid.
        GetImages()
    End Sub


  
    ''' <summary>
    ''' Each dropped file is read fully into memory, stored as a new picture, and mapped to the
    ''' selected product; a failure on one file shows a message and the loop moves on to the next
    ''' file.
    ''' </summary>
    Private Sub drImages_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles drImages.DragDrop

        ' Needs a selected product row; the drop is attached to that product, and is ignored
        ' when no product is selected.
        If dgProducts.SelectedRows.Count = 0 Then Exit Sub
        ' The product id is captured before the loop, so all files in one drop attach to the same
        ' product.
        Dim prodid As Integer = dgProducts.SelectedRows(0).Cells.Item("ID").Value
        ' Only file lists are handled; other dropped data is ignored even though DragEnter accepts
        ' it.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Gets a string array of file names
            Dim fileNames() As String = e.Data.GetData(DataFormats.FileDrop)

            ' The loop counts from 1, so the array is indexed with i - 1 to cover elements 0
            ' through Length - 1.
            For i = 1 To fileNames.Length Step 1

                Dim fStream As New System.IO.FileStream(fileNames(i - 1), System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim b() As Byte
                ' ReDim takes the upper bound, so a 2048-byte file gives indices 0 to 2047,
                ' exactly the file size.
                ReDim b(fStream.Length - 1)
                Dim newpictureid As Integer
                fStream.Read(b, 0, CInt(fStream.Length))
                fStream.Close()
                newpictureid = 0
                Try

                    If gblMediaStoreInDb = False Then ' store in file system
                        Dim b1() As Byte
                        ' An upper bound of -1 makes a zero-length array; the picture row is
                        ' inserted only to obtain an id, and the bytes go to the file named after
                        ' it.
                        ReDim b1(-1)
                        Try
                            Dim p As New DAL.Picture
                            p.PictureBinary = b1
                            ' The MIME type is set to JPEG for every file, matching the ".jpeg"
                            ' extension SetImageName writes.
                            p.MimeType = "image/jpeg"
                            p.IsNew = False
                            newpictureid = svcProduct.InsertPicture(p)
                            ' Example: new id 42 gives "0000042_0.jpeg" in myImageDir;
                            ' FileMode.Create overwrites any existing file of that name.
                            Dim targetStream As New System.IO.FileStream(myImageDir & SetImageName(newpictureid), System.IO.FileMode.Create, System.IO.FileAccess.Write)
                            targetStream.Write(b, 0, b.Length)
                            targetStream.Flush()
                            targetStream.Close()
                        Catch ex As Exception
                            Throw
                        End Try
                    Else
                        Dim p As New DAL.Picture
                        p.PictureBinary = b
                        p.MimeType = "image/jpeg"
                        p.IsNew = False
                        newpictureid = svcProduct.InsertPicture(p)
                    End If

                    ' If InsertPicture or the file write throws, the mapping is skipped and the
                    ' error is shown.
                    Dim newDisplayOrder As Integer = 0
                    Dim pm As New DAL.Product_Picture_Mapping
                    pm.PictureId = newpictureid
                    pm.ProductId = prodid
                    ' Every new mapping starts at display order 1; the Save button changes it
                    ' afterwards one item at a time.
                    pm.DisplayOrder = 1
                    svcProduct.InsertProductPicture(pm)

                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            Next i
            ' Reloads once after all files are processed, so the repeater shows every picture
            ' added by this drop.
            GetImages()
        End If
    End Sub

    Public Sub drImages_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles drImages.DragEnter
        ' Copy is accepted for any dragged data; the DragDrop handler filters for file lists.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub drImages_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles drImages.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' Runs for each repeater item: it stores the item's ProductPictureID text in the delete
    ''' button's Tag for btnDelete_Click, then fills PictureBox2 from a file or from the picture
    ''' row, depending on gblMediaStoreInDb.
    ''' </summary>
    Private Sub drImages_DrawItem(ByVal sender As System.Object, ByVal e As Microsoft.VisualBasic.PowerPacks.DataRepeaterItemEventArgs) Handles drImages.DrawItem
        ' Handles the DrawItem event to set the data that is to be
        ' displayed for each item.

        Dim rb As Telerik.WinControls.UI.RadButton = e.DataRepeaterItem.Controls.Item("btnDelete")
        rb.Tag = CType(e.DataRepeaterItem.Controls.Item("lblProductPictureID"), Label).Text

        If gblMediaStoreInDb = False Then

            Dim i As PictureBox = e.DataRepeaterItem.Controls.Item("PictureBox2")
            Dim n As String = CType(e.DataRepeaterItem.Controls.Item("lblPictureID"), Label).Text
            n = SetImageName(n)
            ' A missing file leaves the item without an image, and a file that cannot be decoded
            ' is ignored the same way.
            If System.IO.File.Exists(myImageDir + n) Then
                Try
                    ' A copy is shown, so the file is not kept open by the bitmap.
                    Dim bm As New Bitmap(myImageDir + n)
                    i.Image = New Bitmap(bm)
                    bm.Dispose()
                    bm = Nothing
                Catch ex As Exception

                End Try
            End If
        Else


            Dim n As String = CType(e.DataRepeaterItem.Controls.Item("lblPictureID"), Label).Text

            Dim p As String = CType(e.DataRepeaterItem.Controls.Item("lblProductID"), Label).Text
            ' Queries by both product and picture id; if several rows come back, each overwrites
            ' the Image and the last one is shown.
            Dim pi As List(Of DAL.Picture) = svcProduct.GetAllPictureDataByProductIDPictureID(p, n)
            Dim i As PictureBox = e.DataRepeaterItem.Controls.Item("PictureBox2")
            For Each pic As DAL.Picture In pi
                ' The stream is not disposed here; a Bitmap created from a stream needs that
                ' stream open for the Bitmap's lifetime.
                Dim PicStream As New System.IO.MemoryStream(pic.PictureBinary)
                Dim bm As New Bitmap(CType(PicStream, System.IO.Stream))
                i.Size = New Size(120, 90)
                i.SizeMode = PictureBoxSizeMode.Zoom
                i.Image = bm
                bm = Nothing
            Next
        End If


    End Sub

    ''' <summary>
    ''' Left-pads the id text with zeros to seven characters and adds "_0.jpeg": "5" gives
    ''' "0000005_0.jpeg", "123456" gives "0123456_0.jpeg", and text of seven or more characters is
    ''' kept as is.
    ''' </summary>
    Function SetImageName(ByVal n As String)
        If Len(n) = 1 Then
            Return "000000" + n + "_0.jpeg"
        ElseIf Len(n) = 2 Then
            Return "00000" + n + "_0.jpeg"
        ElseIf Len(n) = 3 Then
            Return "0000" + n + "_0.jpeg"
        ElseIf Len(n) = 4 Then
            Return "000" + n + "_0.jpeg"
        ElseIf Len(n) = 5 Then
            Return "00" + n + "_0.jpeg"
        ElseIf Len(n) = 6 Then
            Return "0" + n + "_0.jpeg"
        Else
            Return n + "_0.jpeg"
        End If
    End Function
    Private Sub drImages_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles drImages.Enter

    End Sub

    Private Sub drImages_ItemsRemoved(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.PowerPacks.DataRepeaterAddRemoveItemsEventArgs) Handles drImages.ItemsRemoved

    End Sub

    ''' <summary>
    ''' Acts on the repeater's current item; the ids are read from its labels, which must hold
    ''' numeric text for the Integer conversions to succeed.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        Dim imagename As String

        Dim dispOrder As Integer = Convert.ToInt32(CType(drImages.CurrentItem.Controls.Item("numDisplayOrder"), NumericUpDown).Value)
        Dim prodpicid As Integer = CType(drImages.CurrentItem.Controls.Item("lblProductPictureID"), Label).Text
        Dim picid As Integer = CType(drImages.CurrentItem.Controls.Item("lblPictureID"), Label).Text
        Dim prodid As Integer = CType(drImages.CurrentItem.Controls.Item("lblProductID"), Label).Text
        Try
            ' The mapping is deleted first; if that throws, the outer Catch shows the message and
            ' the picture row or file is left in place.
            svcProduct.DeleteAllProductPicturesByProductPictureID(prodpicid)

            If gblMediaStoreInDb = False Then

                ' Uses the same SetImageName path the drop handlers wrote, so the id must match
                ' the name the file was saved under.
                imagename = SetImageName(picid)
                Try
                    ' Deletion errors, for example a missing file, are ignored so the removal of
                    ' the mapping still stands.
                    System.IO.File.Delete(myImageDir + imagename)
                Catch ex As Exception
                    ' do nothing
                End Try
            Else

                Try
                    svcProduct.DeleteAllPicturesByID(picid)
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
     
    End Sub

    ''' <summary>
    ''' Saves only the current repeater item's display order; other items edited without becoming
    ''' current are not written.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click

        Dim x As Integer = 0
        If drImages.ItemCount > 0 Then

            ' NumericUpDown.Value is Decimal, so it is converted to Int32 before the update.
            Dim dispOrder As Integer = Convert.ToInt32(CType(drImages.CurrentItem.Controls.Item("numDisplayOrder"), NumericUpDown).Value)
            Dim prodpicid As Integer = CType(drImages.CurrentItem.Controls.Item("lblProductPictureID"), Label).Text
            Dim picid As Integer = CType(drImages.CurrentItem.Controls.Item("lblPictureID"), Label).Text
            Dim prodid As Integer = CType(drImages.CurrentItem.Controls.Item("lblProductID"), Label).Text
            Try
                ' An update failure is ignored and gives no message to the user.
                svcProduct.UpdateProductPictureDisplayOrder(dispOrder, prodpicid)

            Catch ex As Exception
                ' do nothing
            End Try
            x += 1
        End If

    End Sub

    Private Sub btnLoadProducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadProducts.Click
        ' Runs the search first so the grid's columns exist before initDataGrid hides or sizes
        ' them.
        imgGetProductTree()
        initDataGrid()

    End Sub
    ''' <summary>
    ''' Columns are matched by header text, so only "Name" (300 pixels) and "Sku" (100 pixels) stay
    ''' visible, whatever other fields the product list carries.
    ''' </summary>
    Sub initDataGrid()
        Dim item As Integer
        'look for particular columns and hide them - safer than hiding a column assuming that it will always be there
        For item = dgProducts.Columns.Count - 1 To 0 Step -1
            If dgProducts.Columns(item).HeaderText = "Name" Then
                dgProducts.Columns.Item(item).Visible = True
                dgProducts.Columns.Item(item).Width = 300
            ElseIf dgProducts.Columns(item).HeaderText = "Sku" Then
                dgProducts.Columns.Item(item).Width = 100
                dgProducts.Columns(item).Visible = True
            Else
                dgProducts.Columns(item).Visible = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Performs the same steps as drImages_DragDrop for files dropped on txtDragDrop: read each
    ''' file, insert a picture, map it with display order 1, then reload.
    ''' </summary>
    Private Sub txtDragDrop_DragDrop(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtDragDrop.DragDrop
        If dgProducts.SelectedRows.Count = 0 Then Exit Sub
        Dim prodid As Integer = dgProducts.SelectedRows(0).Cells.Item("ID").Value
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' Gets a string array of file names
            Dim fileNames() As String = e.Data.GetData(DataFormats.FileDrop)

            For i = 1 To fileNames.Length Step 1

                Dim fStream As New System.IO.FileStream(fileNames(i - 1), System.IO.FileMode.Open, System.IO.FileAccess.Read)
                Dim b() As Byte
                ReDim b(fStream.Length - 1)
                Dim newpictureid As Integer
                fStream.Read(b, 0, CInt(fStream.Length))
                fStream.Close()
                newpictureid = 0
                Try

                    If gblMediaStoreInDb = False Then
                        Dim b1() As Byte
                        ReDim b1(-1)
                        Try
                            Dim p As New DAL.Picture
                            p.PictureBinary = b1
                            p.MimeType = "image/jpeg"
                            p.IsNew = False
                            newpictureid = svcProduct.InsertPicture(p)
                            Dim targetStream As New System.IO.FileStream(myImageDir & SetImageName(newpictureid), System.IO.FileMode.Create, System.IO.FileAccess.Write)
                            targetStream.Write(b, 0, b.Length)
                            targetStream.Flush()
                            targetStream.Close()
                        Catch ex As Exception
                            ' Rethrowing passes the error to the outer Catch, so the mapping for
                            ' this file is skipped and its message shown.
                            Throw
                        End Try
                    Else
                        Dim p As New DAL.Picture
                        p.PictureBinary = b
                        p.MimeType = "image/jpeg"
                        p.IsNew = False
                        newpictureid = svcProduct.InsertPicture(p)
                    End If

                    Dim pm As New DAL.Product_Picture_Mapping
                    pm.PictureId = newpictureid
                    pm.ProductId = prodid
                    pm.DisplayOrder = 1
                    svcProduct.InsertProductPicture(pm)


                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

            Next i
            GetImages()
        End If
    End Sub

    Private Sub txtDragDrop_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtDragDrop.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub txtDragDrop_DragOver(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtDragDrop.DragOver
        e.Effect = DragDropEffects.Copy

    End Sub

    ''' <summary>
    ''' The sender's Tag holds the ProductPictureID text set in drImages_DrawItem; only the product
    ''' mapping is deleted here, not the picture row or file, and errors are ignored.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Dim rb As Telerik.WinControls.UI.RadButton = sender
            svcProduct.DeleteAllProductPicturesByProductPictureID(rb.Tag)
        Catch ex As Exception
            ' do nothing
        End Try
        ' Reloads regardless of the delete's outcome, so the repeater reflects what is actually
        ' stored.
        GetImages()
    End Sub

End Class
