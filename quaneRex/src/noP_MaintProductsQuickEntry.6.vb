Imports System.IO
Imports System.ComponentModel
Imports System.Threading


Partial Public Class noP_MaintProductsQuickEntry
    Inherits frmCommon

    ''' <summary>
    ''' Position 0 (the default language) enables every control in pnlProducts. Any other position
    ''' disables the whole panel, then re-enables only the translatable text fields, the editors and
    ''' the action buttons, so only translatable content can be edited in another language.
    ''' </summary>
    Public Sub SetFieldState(ByVal ddLanguagePosition As Integer)
        If ddLanguagePosition = 0 Then   '0 indicates default
            For Each c As Control In pnlProducts.Controls
                c.Enabled = True
            Next
            ddLanguage.Enabled = True
        Else
            ' Everything is disabled first, so a control added to the panel stays locked in
            ' translation mode unless it is listed below.
            For Each c As Control In pnlProducts.Controls
                c.Enabled = False
            Next
            lblConfirmProduct.Enabled = True
            NameTextBox1.Enabled = True
            ShortDescriptionTextBox.Enabled = True
            fck1.Enabled = True
            NameTextBox1.Enabled = True
            fck2.Enabled = True
            btnProductSubmit.Enabled = True
            btnProductClear.Enabled = True
            btnproductdelete.Enabled = True
            ddLanguage.Enabled = True
            NameLabel1.Enabled = True
            ShortDescriptionLabel.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Every field is cleared before loading, so a key missing in the chosen language leaves that
    ''' field blank rather than showing the previous language's text. Nothing is loaded when no
    ''' product id is present.
    ''' </summary>
    Public Sub LanguageChangeHandler(ByVal ddLanguagePosition As Integer)
        Dim local_ProductID As String = hdnProductID.Text
        Dim local_ProductVariantId As String = tmpProductVariantId
        ' The language id comes from SelectedValue, while the position is passed in separately;
        ' both must refer to the same list item.
        Dim local_LanguageId = ddLanguage.SelectedValue
        lblConfirmProduct.Text = ""
        tmplblConfirmPV = ""

        'Label Product
        NameTextBox1.Text = ""
        ShortDescriptionTextBox.Text = ""
        fck1.HtmlContent = ""


        MetaTitleTextBox.Text = ""
        MetaKeywordsTextBox.Text = ""
        MetaDescriptionTextBox.Text = ""
        tmpSENameTextBox = ""
        'Label Product Variant
        NameTextBox1.Text = ""

        fck2.HtmlContent = ""

        ' Both the empty text and the literal "hdnProductID" count as no product loaded, and in
        ' that case the fields stay cleared and pg stays as it was.
        If local_ProductID <> "hdnProductID" And local_ProductID <> "" Then

            pg.Enabled = True

            If ddLanguagePosition = 0 Then   '0 indicates default

                'Product
                Dim l1 As List(Of DAL.Product) = svcProduct.GetProductDataByProductID(CInt(local_ProductID))
                ' Each row overwrites the fields. If several rows come back the last one wins, and
                ' if none come back the fields stay blank. CInt throws when the id text is not
                ' numeric.
                For Each s As DAL.Product In l1
                    NameTextBox1.Text = s.Name
                    ShortDescriptionTextBox.Text = s.ShortDescription
                    fck1.HtmlContent = s.FullDescription
                    gblFullDescription = s.FullDescription

                    MetaTitleTextBox.Text = s.MetaTitle
                    MetaKeywordsTextBox.Text = s.MetaKeywords
                    MetaDescriptionTextBox.Text = s.MetaDescription

                Next

            Else

                'Product
                Dim l2 As List(Of DAL.LocalizedProperty) = svcLanguage.GetLocalizedPropertiesForProductIDandLanguageID(local_LanguageId, local_ProductID, "Product")

                ' Each localized row is routed by its LocaleKey and unknown keys are ignored. For
                ' example, a row with key "ShortDescription" and value "Red cotton shirt" fills
                ' ShortDescriptionTextBox.
                For Each s As DAL.LocalizedProperty In l2

                    Select Case s.LocaleKey
                        Case "Name"
                            NameTextBox1.Text = s.LocaleValue
                        Case "ShortDescription"
                            ShortDescriptionTextBox.Text = s.LocaleValue
                        Case "FullDescription"
                            fck1.HtmlContent = s.LocaleValue

                        Case "MetaTitle"
                            MetaTitleTextBox.Text = s.LocaleValue
                        Case "MetaKeywords"
                            MetaKeywordsTextBox.Text = s.LocaleValue
                        Case "MetaDescription"
                            MetaDescriptionTextBox.Text = s.LocaleValue
                        Case "SeName"
                            tmpSENameTextBox = s.LocaleValue

                    End Select
                Next


                ' The variant lookup runs after the product lookup, so a localized variant "Name"
                ' replaces the product name already placed in NameTextBox1.
                Dim l3 As List(Of DAL.LocalizedProperty) = svcLanguage.GetLocalizedPropertiesForProductIDandLanguageID(local_LanguageId, local_ProductVariantId, "ProductVariant")

                For Each s As DAL.LocalizedProperty In l3
                    Select Case s.LocaleKey
                        Case "Name"
                            NameTextBox1.Text = s.LocaleValue
                        Case "Description"
                            fck2.HtmlContent = s.LocaleValue
                    End Select

                Next


            End If
        End If

    End Sub

    ''' <summary>
    ''' Points the watcher at the monitor folder; watcher_FileCreated handles its Created events.
    ''' </summary>
    Private Function CreateWatcher()

        ' With no folder chosen, only a message is shown and nothing is watched.
        If txtPicFolderMonitor.Text = "" Then
            MessageBox.Show("Please set the directory to monitor for the arrival of new product images")
        ElseIf Directory.Exists(txtPicFolderMonitor.Value) Then
            watcher.Path = txtPicFolderMonitor.Value
            ' SynchronizingObject marshals the Created events onto the form's UI thread. The
            ' handler can therefore touch controls, but its Sleep calls block the UI.
            watcher.SynchronizingObject = Me
            watcher.EnableRaisingEvents = True
        Else
            ' A missing folder is created, but watching is not enabled in that same call.
            Directory.CreateDirectory(txtPicFolderMonitor.Text)
        End If
    End Function

    ''' <summary>
    ''' For each created file, the product is saved and, for image extensions, the bytes are stored
    ''' as a picture. The picture is then mapped to the product, the file is copied to the backup
    ''' folder and removed, and the picture list is rebound.
    ''' </summary>
    Private Sub watcher_FileCreated(ByVal sender As Object, ByVal e As FileSystemEventArgs) Handles watcher.Created

        Dim tmpresult As String
        ' DoSave runs first so the product record exists; any result other than "OK" ignores the
        ' file entirely.
        tmpresult = DoSave()
        If tmpresult = "OK" Then
            btnPrint.Enabled = False
            ' A short pause before the new file is opened.
            System.Threading.Thread.Sleep(400)
            Dim myExt As String = System.IO.Path.GetExtension(e.FullPath)

            ' Only these extensions are imported; other files stay in the watched folder
            ' untouched.
            If LCase(myExt) = ".jpg" Or LCase(myExt) = ".jpeg" Or LCase(myExt) = ".png" Then

                Dim tmpProductPictureID As String
                tmpProductPictureID = ProductPictureIDTextbox.Text
                Dim tmpProductID As String
                tmpProductID = hdnProductID.Text


                Dim fsPicture As FileStream
                fsPicture = Nothing
                ' Opening is tried up to three times with 2-second waits, since the file may still
                ' be locked by whatever is writing it. A third failure shows a message, leaves the
                ' file in place and ends the handler.
                Try
                    fsPicture = New FileStream(e.FullPath, FileMode.Open, FileAccess.Read)
                Catch ex As Exception
                    Threading.Thread.Sleep(2000)
                    Try

                        fsPicture = New FileStream(e.FullPath, FileMode.Open, FileAccess.Read)

                    Catch exx As Exception
                        Threading.Thread.Sleep(2000)
                        Try
                            fsPicture = New FileStream(e.FullPath, FileMode.Open, FileAccess.Read)
                        Catch exxx As Exception
                            btnPrint.Enabled = True
                            MessageBox.Show("Could not open image " & e.Name)
                            Exit Sub
                        End Try
                    End Try

                End Try


                Dim bytPicture() As Byte
                ' ReDim takes the upper bound, so a 1000-byte file gives ReDim(999), which is 1000
                ' elements. The file is then read in a single Read call.
                ReDim bytPicture(fsPicture.Length - 1)
                fsPicture.Read(bytPicture, 0, fsPicture.Length)
                fsPicture.Close()
                Dim pictureID As Integer = 0
                Try

                    ' In file-storage mode, the database record holds only an empty binary and the
                    ' image bytes go to a file named from the new record's id.
                    If gblMediaStoreInDb = False Then
                        'insert a dummy record first in the database to obtain next available ID from database
                        Dim bytNil() As Byte
                        ' An upper bound of -1 gives a zero-length array.
                        ReDim bytNil(-1)
                        Try
                            Dim p As New DAL.Picture
                            p.PictureBinary = bytNil
                            p.MimeType = "image/jpeg"
                            p.IsNew = False
                            ' The id returned by the insert is passed to SetImageName, which ties
                            ' the file name on disk to the record.
                            pictureID = svcProduct.InsertPicture(p)
                            Dim FS As New FileStream(myImageDir & SetImageName(pictureID), FileMode.Create, FileAccess.Write)
                            FS.Write(bytPicture, 0, bytPicture.Length)
                            FS.Flush()
                            FS.Close()

                        Catch ex As Exception
                            Throw
                        End Try
                    Else
                        Dim p As New DAL.Picture
                        p.PictureBinary = bytPicture
                        p.MimeType = a.DetermineImageMimeType(e.FullPath)
                        p.IsNew = False
                        pictureID = svcProduct.InsertPicture(p)
                    End If

                    'now add an entry into the Product_Picture_Mapping table
                    Dim pp As New DAL.Product_Picture_Mapping
                    pp.PictureId = pictureID
                    pp.ProductId = tmpProductID
                    pp.DisplayOrder = 1
                    svcProduct.InsertProductPicture(pp)

                Catch ex As Exception
                    MessageBox.Show("Could not import image " & e.Name)
                End Try

                Try
                    'this bit about removing the file from this folder is not really needed since the file is copied to the backupmedia folder

                    If My.Settings.PictureFolderBackup <> vbNullString Then
                        If Directory.Exists(My.Settings.PictureFolderBackup) = False Then
                            Directory.CreateDirectory(My.Settings.PictureFolderBackup)
                        End If

                        If Directory.Exists(My.Settings.PictureFolderBackup) Then
                            ' Overwrite
                            Try


                                ' Overwrite is True, so an earlier backup with the same name is
                                ' replaced. The copy is tried three times with 2-second waits.
                                File.Copy(e.FullPath, My.Settings.PictureFolderBackup & "\" & e.Name, True)
                            Catch exP As Exception
                                Threading.Thread.Sleep(2000)
                                Try
                                    File.Copy(e.FullPath, My.Settings.PictureFolderBackup & "\" & e.Name, True)
                                Catch exXP As Exception
                                    Threading.Thread.Sleep(2000)
                                    File.Copy(e.FullPath, My.Settings.PictureFolderBackup & "\" & e.Name, True)
                                End Try
                            End Try
                            Try
                                ' The delete is reached only after a successful copy, because a
                                ' third copy failure jumps straight to the outer Catch. Deleting
                                ' is tried three times with 3-second waits.
                                File.Delete(e.FullPath)
                            Catch exP As Exception
                                Threading.Thread.Sleep(3000)
                                Try
                                    File.Delete(e.FullPath)

                                Catch exXP As Exception
                                    Threading.Thread.Sleep(3000)
                                    File.Delete(e.FullPath)
                                End Try

                            End Try
                        End If
                    End If
                Catch ex As Exception
                    ' Any copy or delete failure ends in this single message.
                    MessageBox.Show("Could not copy image from monitoring folder to backup folder")
                End Try
            End If

            ' Print is disabled while an image is being processed and re-enabled here, before the
            ' picture list is rebound.
            btnPrint.Enabled = True
            BindProductPictureList()

        End If

    End Sub


    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click

    End Sub

    'Begin Category code
    Public Function GetSelectedAttributeTexttodisplay(ByVal attrId As Integer) As String
        ' Returns the name of the last attribute returned for the id, or Nothing when none are
        ' returned.
        Dim l3 As List(Of DAL.ProductAttribute) = svcAttributes.GetAttributesById(attrId)
        Dim s4 As String
        For Each s As DAL.ProductAttribute In l3
            s4 = s.Name
        Next
        Return s4
    End Function
    Private Sub GTINTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGTIN.LostFocus


    End Sub

    ''' <summary>
    ''' Any previous loader thread is aborted and a new one is started, with exceptions from either
    ''' step swallowed. The method returns at once, and gblCategoryTable changes later.
    ''' </summary>
    Public Sub GetCatsThread()
        Try

            If Not demoThread Is Nothing Then
                demoThread.Abort()
                demoThread = Nothing
            End If

        Catch ex As Exception

        End Try

        Try
            demoThread = New System.Threading.Thread(AddressOf LoadGlobalCatTable)
            demoThread.Start()

        Catch ex As Exception

        End Try

    End Sub

    Public Sub LoadGlobalCatTable()
        ' Runs on the background thread and replaces the table reference in a single assignment.
        gblCategoryTable = BAL_Categories.GetDataOrderByName()
    End Sub


    ''' <summary>
    ''' The list is filled only when it is empty. Each category in gblCategoryTable is added
    ''' unindented with its checked state taken from the mapping table, and GetCatChildren then adds
    ''' that category's descendants beneath it. For an existing product, a second pass re-syncs
    ''' every check state.
    ''' </summary>
    Public Sub GetCats(Optional ByVal PID As Integer = 0)
        '0 indicates new Product

        If listCat.Items.Count = 0 Then ' Means it is not filled...FILL IT

            isCatPopulated = False
            For Each c As QuaneRex.DAL.Category In gblCategoryTable

                'get all that exist in the mapping table for a given ProductID
                gblCatLevel = 0
                Dim l50 As List(Of QuaneRex.DAL.Product_Category_Mapping) = BAL_Category_Mappings.GetDataByProductIDCatID(PID, c.Id)
                Dim ItemCheckedTemp As Boolean
                If l50.Count > 0 Then
                    ItemCheckedTemp = True
                Else
                    ItemCheckedTemp = False
                End If
                gblCatIndent = ""
                ' The text format "Name (Id=12)" is relied on by both the re-sync pass and
                ' listCat_ItemCheck to parse the id back out.
                listCat.Items.Add(c.Name & " (Id=" & c.Id & ")", ItemCheckedTemp)
                gblCatLevel = 0

                GetCatChildren(c.Id, PID, gblCatLevel)
            Next

            isCatPopulated = True
        End If


        ' This pass re-syncs the check states, because the list may have been filled for an
        ' earlier product and is not refilled.
        If PID > 0 Then

            'now use the  th existing productID
            ' ****************************************

            Dim l3 As List(Of QuaneRex.DAL.Product_Category_Mapping) = BAL_Category_Mappings.GetDataByProductID(PID)

            For tmpCheckedItem As Integer = 0 To listCat.Items.Count - 1 Step 1

                Dim markChecked As Boolean = False

                'True means check the value
                'False means uncheck

                Dim CatIDText As String = Mid(listCat.Items(tmpCheckedItem), listCat.Items(tmpCheckedItem).IndexOf("Id=") + 4, listCat.Items(tmpCheckedItem).Length - (listCat.Items(tmpCheckedItem).IndexOf("Id=") + 4))
                Dim ActualCatID As Integer = Convert.ToInt32(CatIDText)

                Dim tmpdvrw = From myRow As QuaneRex.DAL.Product_Category_Mapping In l3 _
                             Where myRow.CategoryId = ActualCatID _
                             Select myRow

                If tmpdvrw.Count > 0 Then

                    'Yes..it is a match..check it
                    markChecked = True


                End If


                ' The read state is always overwritten. SetItemCheckState raises ItemCheck only
                ' when the state actually changes.
                Dim ItemState As CheckState
                ItemState = listCat.GetItemCheckState(tmpCheckedItem)

                If markChecked = True Then
                    ItemState = CheckState.Checked
                Else
                    ItemState = CheckState.Unchecked
                End If
                listCat.SetItemCheckState(tmpCheckedItem, ItemState)

            Next

            ' ****************************************

        End If

    End Sub

    ''' <summary>
    ''' Adds the children of carCatID depth-first, with each child immediately followed by its own
    ''' descendants. The indent comes from the shared gblCatLevel at the moment each item is added,
    ''' and the recursive call overwrites that shared value.
    ''' </summary>
    Public Sub GetCatChildren(ByVal carCatID As Integer, ByVal PID As Integer, ByVal tmpLevel As Integer)

        gblCatLevel = tmpLevel
        Dim ItemCheckedTemp As Boolean
        Dim l2 As List(Of QuaneRex.DAL.Category) = BAL_Categories.GetDataOrderByParentID(carCatID)
        If gblCatLevel > 0 Then
            gblCatIndent = ""
        End If

        gblCatIndent = CatSpaces(gblCatLevel)
        If l2.Count > 0 Then
            gblCatLevel = gblCatLevel + 1
        End If
        For Each c As QuaneRex.DAL.Category In l2
            ItemCheckedTemp = False

            gblCatIndent = CatSpaces(gblCatLevel)

            ' Children are always added unchecked; for an existing product, the re-sync pass in
            ' GetCats sets their real state.
            listCat.Items.Add(gblCatIndent & c.Name & " (Id=" & c.Id & ")", ItemCheckedTemp)

            GetCatChildren(c.Id, PID, gblCatLevel)

        Next
    End Sub

    ''' <summary>
    ''' Returns three spaces per level for levels 1 through 6. Level 0, negative levels and levels
    ''' above 6 all get no indent.
    ''' </summary>
    Public Function CatSpaces(ByVal catlevel As Integer) As String
        Dim retString As String = ""
        If catlevel = 0 Then
            retString = ""
        ElseIf catlevel = 1 Then
            retString = "   "
        ElseIf catlevel = 2 Then
            retString = "      "
        ElseIf catlevel = 3 Then
            retString = "         "
        ElseIf catlevel = 4 Then
            retString = "            "
        ElseIf catlevel = 5 Then
            retString = "               "
        ElseIf catlevel = 6 Then
            retString = "                  "
        End If
        Return retString
    End Function
    Private Sub listCat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles listCat.Click

    End Sub

    ''' <summary>
    ''' ItemCheck fires before the state changes, so CurrentValue is the old state and NewValue is
    ''' the new one. Only the unchecked-to-checked and checked-to-unchecked transitions touch the
    ''' mapping table.
    ''' </summary>
    Private Sub listCat_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles listCat.ItemCheck

        ' DoSave is called first when no product id is shown, since the mapping calls below parse
        ' hdnProductID.Text with CInt.
        If hdnProductID.Text = "" Then
            DoSave()
        End If
        If isCatPopulated = True Then

            Dim CatName As String = ""
            Dim CatID As String = ""
            Dim ActualCatID As Integer = 0

            CatName = listCat.Items(e.Index).ToString
            ' For "Shoes (Id=12)", LastIndexOf("=") is 9, so Mid starts at 1-based position 11 and
            ' gives "12)". The next line drops the last character, leaving "12".
            CatID = Mid(CatName, (CatName.LastIndexOf("=") + 2), CatName.Length)
            ActualCatID = Mid(CatID, 1, CatID.Length - 1)

            If e.NewValue = CheckState.Checked And e.CurrentValue = CheckState.Unchecked Then

                If gblTotalCats + 1 <= gblMaxCatsToPrint Then
                    Try

                        'since this is a check box..regardless of any changes made, only one instance of the category will be created so update by overwriting
                        BAL_Category_Mappings.InsertProductCategoryMap(CInt(hdnProductID.Text), ActualCatID, False, 1)
                    Catch ex As Exception
                        e.NewValue = CheckState.Unchecked
                    End Try

                Else
                    e.NewValue = CheckState.Unchecked
                End If
            ElseIf e.NewValue = CheckState.Unchecked And e.CurrentValue = CheckState.Checked Then
                'Delete by ProductID and CatID
                BAL_Category_Mappings.DeleteByProductIDCategoryID(CInt(hdnProductID.Text), ActualCatID)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds one grid row per attribute value, repeating the fields of the parent mapping
    ''' (validation, default value, control type) on each of its value rows. A mapping with no
    ''' values adds no row.
    ''' </summary>
    Public Sub BindAttributes(ByVal pvid As Integer)

        ' The columns are added before the rows are cleared, because every Cells lookup below
        ' depends on these column names.
        AddGvattColumns(gvatt)

        Dim l2 As List(Of DAL.Product_ProductAttribute_Mapping) = svcAttributes.Get_PVAVMapByProductId(pvid)

        gvatt.Rows.Clear()
        Dim newRow As Telerik.WinControls.UI.GridViewRowInfo

        For Each s As DAL.Product_ProductAttribute_Mapping In l2
            For Each s1 As DAL.ProductAttributeValue In s.ProductAttributeValues

                newRow = gvatt.Rows.NewRow
                newRow.Cells("colAtId").Value = s.ProductAttributeId
                newRow.Cells("colValue").Value = s1.Name
                newRow.Cells("colAttrValueId").Value = s1.Id
                ' The combo column gets the attribute id, the same value as colAtId.
                newRow.Cells("cmbattr").Value = s.ProductAttributeId
                newRow.Cells("colColorSquaresRGB").Value = s1.ColorSquaresRgb
                newRow.Cells("colPriceAdj").Value = s1.PriceAdjustment
                newRow.Cells("colWeightAdj").Value = s1.WeightAdjustment
                newRow.Cells("colQty").Value = s1.Quantity
                newRow.Cells("colCost").Value = s1.Cost
                newRow.Cells("colDisplayOrder").Value = s1.DisplayOrder
                newRow.Cells("colPreSelected").Value = s1.IsPreSelected
                newRow.Cells("colAssociatedProductId").Value = s1.AssociatedProductId
                newRow.Cells("colValidationMinLength").Value = s.ValidationMinLength
                newRow.Cells("colValidationMaxLength").Value = s.ValidationMaxLength
                newRow.Cells("colValidationFileAllowedExtensions").Value = s.ValidationFileAllowedExtensions
                newRow.Cells("colValidationFileMaximumSize").Value = s.ValidationFileMaximumSize
                newRow.Cells("colDefaultValue").Value = s.DefaultValue
                newRow.Cells("colPVMapId").Value = s.Id

                ' The stored control-type id is turned into a display label; for example, 20 shows
                ' "Date Picker". Any id not listed shows an empty label.
                Dim tmpType As Integer
                tmpType = s.AttributeControlTypeId

                Dim tmpTypeString As String
                tmpTypeString = ""

                If tmpType = 1 Then
                    tmpTypeString = "Dropdown List"
                ElseIf tmpType = 2 Then
                    tmpTypeString = "Radio Button List"
                ElseIf tmpType = 3 Then
                    tmpTypeString = "Checkbox List"
                ElseIf tmpType = 4 Then
                    tmpTypeString = "Textbox"
                ElseIf tmpType = 10 Then
                    tmpTypeString = "MultiLine Textbox"
                ElseIf tmpType = 20 Then
                    tmpTypeString = "Date Picker"
                ElseIf tmpType = 30 Then
                    tmpTypeString = "File Upload"
                ElseIf tmpType = 40 Then
                    tmpTypeString = "Color Squares"
                Else
                    tmpTypeString = ""
                End If

                newRow.Cells("colType").Value = tmpTypeString

                gvatt.Rows.Add(newRow)

            Next
        Next

    End Sub

End Class
