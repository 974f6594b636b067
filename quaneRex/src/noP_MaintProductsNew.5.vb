' Shows, adds and removes the pictures of a product and of its variants, and uploads, shows and
' removes the product's download and sample download files. Images live either as files in
' myImageDir, named from the picture ID by SetImageName, or as binaries in the database, depending
' on gblMediaStoreInDb. The drop handlers insert a Picture row first to obtain that ID, then map
' it to the product or variant. Setting ProductPictureIDTextbox fires its TextChanged handler,
' which redraws the preview. Download IDs pass through hidden labels on the download page, where
' the upload, remove and toggleDownloadTab code reads and writes them.
Imports Telerik.WinControls.UI

Partial Public Class noP_MaintProductsNew
    Inherits frmCommon


#Region "FORM EVENTS"

    ''' <summary>
    ''' Runs on every change of the picture ID text, including when the drop handler writes a new
    ''' ID. Text that is not numeric hides the preview and the delete hint. If several pictures come
    ''' back, each one is drawn in turn and the last one that loads stays shown.
    ''' </summary>
    Private Sub ProductPictureIDTextbox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductPictureIDTextbox.TextChanged
        If IsNumeric(ProductPictureIDTextbox.Text) Then
            Dim picList As List(Of QuaneRex.DAL.Picture)
            picList = svcProduct.GetAllPictureDataByID(CInt(ProductPictureIDTextbox.Text))
            ' The box is reset to 148x111 with Zoom each time, so an image of any size is scaled
            ' to fit without stretching.
            Me.PictureBoxProduct.Size = New System.Drawing.Size(148, 111)
            Me.PictureBoxProduct.SizeMode = PictureBoxSizeMode.Zoom
            If picList.Count > 0 Then
                ' Both controls start hidden, and only a branch that draws an image shows them
                ' again. In the file branch, a load failure therefore leaves them hidden.
                PictureBoxProduct.Visible = False
                lblRCToDelete.Visible = False
                For Each p In picList
                    If Not gblMediaStoreInDb Then
                        Dim myImage As String
                        ' The numeric Id is converted to text and padded, so Id 42 becomes
                        ' "0000042_0.jpeg".
                        myImage = p.Id
                        myImage = SetImageName(myImage)

                        ' No separator is inserted between the folder and the name, so the path is
                        ' right only when myImageDir ends with one.
                        If System.IO.File.Exists(myImageDir + myImage) Then
                            Try
                                ' A Bitmap loaded from a path keeps the file locked while the
                                ' PictureBox holds it, so the previous image is disposed here and
                                ' the delete handler disposes the shown one first.
                                Dim myBMP As New Bitmap(myImageDir & myImage)
                                Dim oldImg As System.Drawing.Image = Me.PictureBoxProduct.Image
                                Me.PictureBoxProduct.Image = myBMP
                                If oldImg IsNot Nothing Then oldImg.Dispose()
                                myBMP = Nothing
                                PictureBoxProduct.Visible = True
                                lblRCToDelete.Visible = True
                            Catch ex As Exception
                                ' The message is the localized text followed by the full path and
                                ' the innermost available exception message.
                                MessageBox.Show(My.Forms.ClsLanguages.GetControlText(My.Forms.frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts3", "") & myImageDir & myImage & ".   " & If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message))
                            End Try
                        Else
                            ' When the expected file is absent, a placeholder image from the same
                            ' folder is shown and the delete hint stays visible, so the mapping
                            ' can still be removed.
                            Dim myBMP As New Bitmap(myImageDir & "noDefaultImage3.gif")
                            Me.PictureBoxProduct.Image = myBMP
                            myBMP = Nothing
                            PictureBoxProduct.Visible = True
                            lblRCToDelete.Visible = True
                        End If
                    Else
                        Try
                            ' A binary that is not a decodable image, such as an empty array,
                            ' throws in the Bitmap constructor, and the Catch below clears and
                            ' hides the preview.
                            Dim stream As New IO.MemoryStream(p.PictureBinary)
                            Dim img As New Bitmap(stream)
                            Me.PictureBoxProduct.Image = img
                            PictureBoxProduct.Visible = True
                            lblRCToDelete.Visible = True
                        Catch ex As Exception
                            Me.PictureBoxProduct.Image = Nothing
                            PictureBoxProduct.Visible = False
                            lblRCToDelete.Visible = False

                        End Try
                    End If
                Next
            Else
                PictureBoxProduct.Visible = False
                lblRCToDelete.Visible = False
            End If
        Else
            PictureBoxProduct.Visible = False
            lblRCToDelete.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' A right click opens the delete menu at the cursor's screen position. A middle click falls
    ''' through and does nothing.
    ''' </summary>
    Private Sub PictureBoxProduct_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBoxProduct.MouseClick
        Select Case e.Button

            Case Windows.Forms.MouseButtons.Right
                Me.conMenuImageDelete2.TopLevel = True
                Me.conMenuImageDelete2.Show(MousePosition.X, MousePosition.Y)

            Case Windows.Forms.MouseButtons.Middle

        End Select
    End Sub
    ''' <summary>
    ''' Removes the product-to-picture mapping, then deletes the Picture row in database mode or the
    ''' image file in file mode. hdnProductID must hold a number, because only the picture ID text
    ''' is checked before CInt.
    ''' </summary>
    Private Sub conMenuImageDelete2_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles conMenuImageDelete2.ItemClicked
        If e.ClickedItem.Name = "menuitem2delete" Then
            Dim strPictureID As String
            Dim strProductID As String
            strPictureID = ProductPictureIDTextbox.Text
            strProductID = hdnProductID.Text
            If IsNumeric(ProductPictureIDTextbox.Text) Then
                svcProduct.DeleteAllProductPicturesByProductIDandPictureID(CInt(strProductID), CInt(strPictureID))
                ' In file mode the Picture row is kept and only the file on disk is removed.
                If gblMediaStoreInDb Then
                    svcProduct.DeleteAllPicturesByID(CInt(strPictureID))
                Else
                    Dim myImage As String
                    myImage = strPictureID
                    myImage = SetImageName(strPictureID)

                    Dim shownImg As System.Drawing.Image = PictureBoxProduct.Image
                    PictureBoxProduct.Image = Nothing
                    If shownImg IsNot Nothing Then shownImg.Dispose()
                    ' Any failure to delete the file is swallowed, so a missing or locked file
                    ' gives no message.
                    Try
                        System.IO.File.Delete(myImageDir + myImage)
                    Catch ex As Exception
                    End Try
                End If
            End If
            ' The preview is hidden in every case. The textbox keeps its old ID, so TextChanged
            ' does not fire again until the text changes.
            PictureBoxProduct.Hide()
            lblRCToDelete.Hide()
        End If
    End Sub
    ''' <summary>
    ''' Replaces the product picture with the dropped file or files. With several files, each is
    ''' inserted and mapped with DisplayOrder 1, and the textbox ends on the last new ID.
    ''' </summary>
    Private Sub txtAddproductImage_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddproductImage.DragDrop
        Dim strPictureID As String
        Dim strProductID As String

        strPictureID = ProductPictureIDTextbox.Text
        strProductID = hdnProductID.Text
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            ' The old mapping is removed before any dropped file is read, so a later failure
            ' leaves the product with no picture mapping.
            If IsNumeric(ProductPictureIDTextbox.Text) Then
                svcProduct.DeleteAllProductPicturesByProductIDandPictureID(CInt(strProductID), CInt(strPictureID))
            End If

            'Note: need to save first to get the ImageID which will then be used for the filename.
            Dim filePaths As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For filePathCntr = 1 To filePaths.Length
                ' Each dropped file is read whole into memory before any database call.
                Dim prodFile As New IO.FileStream((filePaths(filePathCntr - 1)), IO.FileMode.Open, IO.FileAccess.Read)
                ' VB arrays are declared by upper bound, so the bound is Length - 1 to hold
                ' exactly Length bytes.
                Dim prodPicBinary(prodFile.Length - 1) As Byte
                prodFile.Read(prodPicBinary, 0, prodFile.Length)
                prodFile.Close()

                Dim imageID As Integer
                imageID = 0
                Try
                    If Not gblMediaStoreInDb Then 'We need to first instantiate a placeholder for the ImageID which is used when naming
                        ' An upper bound of -1 gives a zero-length array. The row only reserves an
                        ' ID, and the real bytes go to the file.
                        Dim emptyPicBinary As Byte() = New Byte(-1) {}
                        Try
                            Dim oPic As New QuaneRex.DAL.Picture()
                            oPic.PictureBinary = emptyPicBinary
                            oPic.MimeType = "image/jpeg"
                            oPic.IsNew = False
                            ' If this insert or the write throws, the inner Catch passes it on,
                            ' so the mapping below is not written.
                            imageID = svcProduct.InsertPicture(oPic)
                            ' The file is named by the same SetImageName rule the loader uses, so
                            ' TextChanged finds it. FileMode.Create overwrites any existing file
                            ' of that name.
                            Dim fs2 As New System.IO.FileStream(myImageDir & SetImageName(CStr(imageID)), System.IO.FileMode.Create, System.IO.FileAccess.Write)
                            fs2.Write(prodPicBinary, 0, prodPicBinary.Length)
                            fs2.Flush()
                            fs2.Close()
                        Catch ex As Exception
                            ' Throw rethrows the original exception to the outer Catch, which
                            ' shows it and skips the mapping for this file.
                            Throw
                        End Try
                    Else
                        ' In database mode the real bytes are stored. MimeType is "image/jpeg"
                        ' whatever the dropped file's type.
                        Dim oPic As New QuaneRex.DAL.Picture()
                        oPic.PictureBinary = prodPicBinary
                        oPic.MimeType = "image/jpeg"
                        oPic.IsNew = False
                        imageID = svcProduct.InsertPicture(oPic)
                    End If

                    'Now insert into ProductPictureMapping

                    Dim oProductPictureMapping As New QuaneRex.DAL.Product_Picture_Mapping
                    oProductPictureMapping.PictureId = imageID
                    oProductPictureMapping.ProductId = CInt(strProductID)
                    oProductPictureMapping.DisplayOrder = 1

                    svcProduct.InsertProductPicture(oProductPictureMapping)

                    ' Writing the textbox raises TextChanged, which loads and shows the new
                    ' picture.
                    ProductPictureIDTextbox.Text = CStr(imageID)
                Catch ex As Exception
                    ' Errors are reported per file, and the loop goes on with the next dropped
                    ' file.
                    MessageBox.Show(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message))
                End Try
            Next
        End If
    End Sub
    Private Sub txtAddproductImage_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddproductImage.DragEnter
        ' Copy is offered for any dragged data. The drop handler itself accepts only file drops.
        e.Effect = DragDropEffects.Copy
    End Sub
    Private Sub txtAddproductImage_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddproductImage.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' Sets the current variant's image from dropped files, taking the picture and variant IDs from
    ''' named textboxes on the tabDetail page. Each file overwrites the variant's image ID, so the
    ''' last file that succeeds wins.
    ''' </summary>
    Private Sub txtAddImage_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddImage.DragDrop
        Dim uniqueVariantID As String
        Dim strPictureID As String
        Dim pageName As New RadPageViewPage()
        pageName = Me.tabVariant.Pages("tabDetail")
        strPictureID = CType(pageName.Controls("PictureIDTextBox"), TextBox).Text
        uniqueVariantID = CType(pageName.Controls("ProductVariantIdTextBox"), TextBox).Text
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim filePaths As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            For filePathCntr = 1 To filePaths.Length
                ' As with product images, the buffer below is Length bytes.
                Dim variantFile As New IO.FileStream((filePaths(filePathCntr - 1)), IO.FileMode.Open, IO.FileAccess.Read)
                Dim variantPicBinary(variantFile.Length - 1) As Byte
                variantFile.Read(variantPicBinary, 0, variantFile.Length)
                variantFile.Close()
                Dim imageID As Integer
                imageID = 0
                Try
                    If Not gblMediaStoreInDb Then
                        Dim emptyPicBinary As Byte() = New Byte(-1) {}
                        Try
                            Dim oPic As New QuaneRex.DAL.Picture()
                            oPic.PictureBinary = emptyPicBinary
                            oPic.MimeType = "image/jpeg"
                            oPic.IsNew = False
                            imageID = svcProduct.InsertPicture(oPic)
                            ' SetImageNameForVariant yields the same name as SetImageName, so
                            ' product and variant images share one naming scheme in myImageDir.
                            Dim fs2 As New System.IO.FileStream(myImageDir & SetImageNameForVariant(CStr(imageID)), System.IO.FileMode.Create, System.IO.FileAccess.Write)
                            fs2.Write(variantPicBinary, 0, variantPicBinary.Length)
                            fs2.Flush()
                            fs2.Close()
                        Catch ex As Exception
                            Throw
                        End Try

                    Else
                        Dim oPic As New QuaneRex.DAL.Picture()
                        oPic.PictureBinary = variantPicBinary
                        oPic.MimeType = "image/jpeg"
                        oPic.IsNew = False
                        imageID = svcProduct.InsertPicture(oPic)
                    End If

                    Dim displayOrder As Integer = 0
                    ' A non-numeric variant ID makes CInt throw, and the Catch reports it for each
                    ' file.
                    svcProduct.UpdateVariantImage(imageID, CInt(uniqueVariantID))

                Catch ex As Exception
                    MessageBox.Show(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message))
                End Try
            Next
            ' The variant list is rebound once after all files, so it shows the final image.
            BindProductVariants()
        End If
    End Sub
    Private Sub txtAddImage_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddImage.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub
    Private Sub txtAddImage_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddImage.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' Same right-click pattern as the product picture, but it opens the variant delete menu.
    ''' </summary>
    Private Sub tmpSkuPictureBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tmpSkuPictureBox.MouseClick
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                Me.conMenuImageDelete.TopLevel = True
                Me.conMenuImageDelete.Show(MousePosition.X, MousePosition.Y)
            Case Windows.Forms.MouseButtons.Middle
        End Select
    End Sub
    ''' <summary>
    ''' Clears the variant's image by setting its image ID to 0. The Picture row and any file on
    ''' disk are left as they are.
    ''' </summary>
    Private Sub conMenuImageDelete_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles conMenuImageDelete.ItemClicked
        Dim strProductVariantID As String
        If e.ClickedItem.Name = "ToolDelete" Then
            Dim pageName As New RadPageViewPage()
            pageName = Me.tabVariant.Pages("tabDetail")
            strProductVariantID = CType(pageName.Controls("ProductVariantIdTextBox"), TextBox).Text
            svcProduct.UpdateVariantImage(0, CInt(strProductVariantID))
            pageName.Controls("tmpSkuPictureBox").Hide()
            pageName.Controls("lblRCToDeleteSKU").Visible = False
        End If
    End Sub


#End Region

#Region "FUNCTIONS"
    ''' <summary>
    ''' Left-pads the ID to seven characters and appends "_0.jpeg": "5" gives "0000005_0.jpeg", and
    ''' "1234567" or anything longer is used as is. An empty string falls to the Else branch and
    ''' gives "_0.jpeg". With no return type declared, the result is typed Object.
    ''' </summary>
    Function SetImageName(ByVal picName As String)
        If Len(picName) = 1 Then
            Return "000000" + picName + "_0.jpeg"
        ElseIf Len(picName) = 2 Then
            Return "00000" + picName + "_0.jpeg"
        ElseIf Len(picName) = 3 Then
            Return "0000" + picName + "_0.jpeg"
        ElseIf Len(picName) = 4 Then
            Return "000" + picName + "_0.jpeg"
        ElseIf Len(picName) = 5 Then
            Return "00" + picName + "_0.jpeg"
        ElseIf Len(picName) = 6 Then
            Return "0" + picName + "_0.jpeg"
        Else
            Return picName + "_0.jpeg"
        End If

    End Function
    ''' <summary>
    ''' Returns exactly the SetImageName result, so variant files follow the product naming rule.
    ''' </summary>
    Function SetImageNameForVariant(ByVal picName As String)
        Dim myImage As Object
        myImage = SetImageName(picName)
        Return myImage
    End Function

#End Region
#Region "4.0 FUNCTIONS"


    ''' <summary>
    ''' Unlicensed installs are over the limit once 50 products exist: a count of 49 returns False
    ''' and 50 returns True. Licensed installs return False without counting.
    ''' </summary>
    Function DetermineIfSaveToExceedLicense() As Boolean
        Dim tooManyItems As Boolean = False
        Dim licensed As Boolean = False
        licensed = frmMDI.isLicensed
        If licensed = False Then
            Dim showCnt As Integer
            showCnt = svcProduct.CountAllProducts()
            If showCnt >= 50 Then
                tooManyItems = True
            End If
        End If
        Return tooManyItems
    End Function

    ''' <summary>
    ''' Takes "show" or "hide". The download page is taken by index 2 here, while the other handlers
    ''' look it up by the name "tabDownload". The four file and URL fields are always cleared first,
    ''' so any other func value only clears them.
    ''' </summary>
    Sub toggleDownloadTab(ByVal func As String)
        Dim uniqueDownloadID As String
        Dim sampleDownloadID As String
        Dim pageName As New RadPageViewPage()
        pageName = Me.tabVariant.Pages(2)
        uniqueDownloadID = CType(pageName.Controls("lblhdnDownloadID"), Label).Text
        sampleDownloadID = CType(pageName.Controls("lblhdnSampleDownloadID"), Label).Text

        pageName.Controls("lblSampleDownloadFile").Text = ""
        pageName.Controls("txtSampleDownloadURL").Text = ""
        pageName.Controls("lblDownloadFile").Text = ""
        pageName.Controls("txtDownloadURL").Text = ""


        If func = "show" Then
            For Each cntrl As Control In pageName.Controls
                cntrl.Visible = True
            Next

            ' After every control is shown, the two hidden ID labels and the activation type box
            ' are hidden again.
            pageName.Controls("lblhdnSampleDownloadID").Visible = False
            pageName.Controls("lblhdnDownloadID").Visible = False
            pageName.Controls("DownloadActivationTypeTextBox").Visible = False

            Dim mySamplePic As List(Of QuaneRex.DAL.Download)
            Try
                ' A non-numeric hidden ID makes CInt throw, and the empty Catch leaves the fields
                ' blank. If several records return, the last one fills the fields.
                mySamplePic = svcProduct.GetAllDownloadByID(CInt(uniqueDownloadID))

                If mySamplePic.Count > 0 Then

                    For Each p In mySamplePic
                        pageName.Controls("lblDownloadFile").Text = p.Filename & p.Extension
                        pageName.Controls("txtDownloadURL").Text = p.DownloadUrl
                    Next
                End If
            Catch ex As Exception

            End Try

            Try
                mySamplePic = svcProduct.GetAllDownloadByID(CInt(sampleDownloadID))

                If mySamplePic.Count > 0 Then

                    For Each p In mySamplePic
                        pageName.Controls("lblSampleDownloadFile").Text = p.Filename & p.Extension
                        pageName.Controls("txtSampleDownloadURL").Text = p.DownloadUrl
                    Next
                End If
            Catch ex As Exception

            End Try

        ElseIf func = "hide" Then
            ' Hiding everything except the checkbox and its label lets the user switch the
            ' download option back on.
            For Each cntrl As Control In pageName.Controls
                cntrl.Visible = False
            Next
            pageName.Controls("Label33").Visible = True
            pageName.Controls("chkIsDownload").Visible = True

        End If
    End Sub

    Private Sub btnBrowseDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseDownload.Click
        Dim pageName As New RadPageViewPage()
        pageName = Me.tabVariant.Pages("tabDownload")
        ' Only the path textbox is filled here. Nothing is stored until the upload button is
        ' pressed.
        If OpenFileDownload.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pageName.Controls("txtDownloadFile").Text = OpenFileDownload.FileName.ToString()
        End If
    End Sub

    Private Sub btnBrowseSampleDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseSampleDownload.Click
        Dim pageName As New RadPageViewPage()
        pageName = Me.tabVariant.Pages("tabDownload")
        If OpenFileSampleDownload.ShowDialog() = Windows.Forms.DialogResult.OK Then
            pageName.Controls("txtSampleDownloadFile").Text = OpenFileSampleDownload.FileName.ToString()
        End If
    End Sub
    ''' <summary>
    ''' Reads the chosen file, stores it as a new Download row and records the returned ID in
    ''' lblhdnDownloadID for the remove button and toggleDownloadTab.
    ''' </summary>
    Private Sub btnUpload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpload.Click
        Dim pageName As New RadPageViewPage()
        pageName = Me.tabVariant.Pages("tabDownload")
        Dim fileStr As String
        fileStr = pageName.Controls("txtDownloadFile").Text

        ' Everything before the Try below runs unguarded. An empty path returns at once, and a
        ' missing or locked file throws out of the handler.
        If Trim(fileStr) = "" Then Exit Sub
        Dim fInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fileStr)
        Dim RecId As Integer = 0
        ' GetMIMEType returns Nothing when no registry entry matches. A VB string compare treats
        ' Nothing and "" as equal, so both become "unknown".
        Dim mimeType = GetMIMEType(fileStr)
        If mimeType = Nothing Then mimeType = "unknown"
        ' The name is the part before the first dot, while Extension is from the last dot. For
        ' example, "manual.v2.pdf" gives "manual" and ".pdf". With no dot, the whole name is
        ' used.
        Dim dotPos As Integer = InStr(fInfo.Name, ".", CompareMethod.Text)
        Dim filename As String = If(dotPos > 0, Mid(fInfo.Name, 1, dotPos - 1), fInfo.Name)

        ' This FileStream constructor opens with read-write access, so a read-only file throws
        ' here, outside the Try.
        Dim productDlFile As New IO.FileStream(fileStr, IO.FileMode.Open)
        Dim productDlBinary(productDlFile.Length - 1) As Byte
        productDlFile.Read(productDlBinary, 0, productDlFile.Length)
        productDlFile.Close()
        Try
            Dim oDownload As New QuaneRex.DAL.Download()
            oDownload.UseDownloadUrl = False
            oDownload.DownloadUrl = ""
            oDownload.DownloadBinary = productDlBinary
            oDownload.ContentType = mimeType
            oDownload.Filename = filename
            oDownload.Extension = fInfo.Extension
            oDownload.IsNew = True
            RecId = svcProduct.InsertDownload(oDownload)

            ' A zero ID leaves the page unchanged and shows no message.
            If RecId <> 0 Then
                pageName.Controls("lblhdnDownloadID").Text = CStr(RecId)
                pageName.Controls("txtDownloadFile").Text = ""
                pageName.Controls("lblDownloadFile").Text = fInfo.Name

            End If
        Catch ex As Exception
            MessageBox.Show(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as btnUpload_Click, but it uses the sample path, the sample hidden ID label and
    ''' the sample file label.
    ''' </summary>
    Private Sub btnUploadSample_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUploadSample.Click
        Dim pageName As New RadPageViewPage()
        pageName = Me.tabVariant.Pages("tabDownload")
        Dim fileStr As String
        fileStr = pageName.Controls("txtSampleDownloadFile").Text
        If Trim(fileStr) = "" Then Exit Sub

        Dim fInfo As IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fileStr)
        Dim RecId As Integer = 0
        Dim mimeType = GetMIMEType(fileStr)
        If mimeType = Nothing Then mimeType = "unknown"
        Dim dotPos As Integer = InStr(fInfo.Name, ".", CompareMethod.Text)
        Dim filename As String = If(dotPos > 0, Mid(fInfo.Name, 1, dotPos - 1), fInfo.Name)

        Dim productDlFile As New IO.FileStream(fileStr, IO.FileMode.Open)
        Dim productDlBinary(productDlFile.Length - 1) As Byte
        productDlFile.Read(productDlBinary, 0, productDlFile.Length)
        productDlFile.Close()
        Try
            Dim oDownload As New QuaneRex.DAL.Download()
            oDownload.UseDownloadUrl = False
            oDownload.DownloadUrl = ""
            oDownload.DownloadBinary = productDlBinary
            oDownload.ContentType = mimeType
            oDownload.Filename = filename
            oDownload.Extension = fInfo.Extension
            oDownload.IsNew = True

            RecId = svcProduct.InsertDownload(oDownload)

            If RecId <> 0 Then
                pageName.Controls("lblhdnSampleDownloadID").Text = CStr(RecId)
                pageName.Controls("txtSampleDownloadFile").Text = ""
                pageName.Controls("lblSampleDownloadFile").Text = fInfo.Name

            End If
        Catch ex As Exception
            MessageBox.Show(If(ex.InnerException IsNot Nothing, ex.InnerException.Message, ex.Message))
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the Download row whose ID is in the hidden label, then clears the fields and sets
    ''' the label to "0". Any exception, including a non-numeric label, is swallowed and leaves the
    ''' fields unchanged.
    ''' </summary>
    Private Sub btnRemoveDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveDownload.Click
        Dim uniqueDownloadID As String
        Dim pageName As New RadPageViewPage()
        pageName = Me.tabVariant.Pages("tabDownload")
        uniqueDownloadID = pageName.Controls("lblhdnDownloadID").Text
        Try
            svcProduct.DeleteDownloadByID(CInt(uniqueDownloadID))
            pageName.Controls("txtDownloadFile").Text = ""
            pageName.Controls("lblDownloadFile").Text = ""
            pageName.Controls("lblhdnDownloadID").Text = "0"

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same as btnRemoveDownload_Click, but for the sample download's label and fields.
    ''' </summary>
    Private Sub btnRemoveSampleDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemoveSampleDownload.Click
        Dim sampleDownloadID As String
        Dim pageName As New RadPageViewPage()
        pageName = Me.tabVariant.Pages("tabDownload")
        sampleDownloadID = pageName.Controls("lblhdnSampleDownloadID").Text
        Try
            svcProduct.DeleteDownloadByID(CInt(sampleDownloadID))
            pageName.Controls("txtSampleDownloadFile").Text = ""
            pageName.Controls("lblSampleDownloadFile").Text = ""
            pageName.Controls("lblhdnSampleDownloadID").Text = "0"

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Walks the content-type subkeys under HKEY_CLASSES_ROOT\MIME\Database\Content Type and
    ''' returns the first key name whose Extension value matches the file's extension, ignoring
    ''' case. For "report.PDF", a key with Extension ".pdf" matches. With no match, the function
    ''' ends without Return and yields Nothing.
    ''' </summary>
    Public Function GetMIMEType(ByVal filepath As String) As String

        Dim MimeRegPermission = New System.Security.Permissions.RegistryPermission(Security.Permissions.RegistryPermissionAccess.Read, "\\HKEY_CLASSES_ROOT")
        Dim hkCR As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot
        Dim FI As IO.FileInfo = New IO.FileInfo(filepath)
        Dim ext As String = LCase(FI.Extension)
        Dim kMimeDB = hkCR.OpenSubKey("MIME\Database\Content Type")
        Dim aMime As String
        For Each aMime In kMimeDB.GetSubKeyNames()
            Dim kMime = hkCR.OpenSubKey("MIME\Database\Content Type\" & aMime)
            ' A key with no Extension value gives Nothing, which LCase turns into "". A file with
            ' no extension, whose Extension is "", can therefore match such a key.
            Dim kExt As String = LCase(kMime.GetValue("Extension"))
            kMime.Close()
            If kExt = ext Then
                kMimeDB.Close()
                Return aMime
            End If
        Next
        kMimeDB.Close()
    End Function


#End Region

End Class
