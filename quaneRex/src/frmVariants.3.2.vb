' Drives the two-level attribute grid gvProducts2, where each header row holds detail rows, and
' keeps product variant attribute data in step with it. RowSourceNeeded fills detail rows from
' svcQuaneRexAttr on demand. UserAddingRow and UserDeletingRow write the user's changes through
' svcQuaneRexAttr and, when chkApplyChildChangestoProducts is checked, carry them to every product
' variant mapped to the header through svcAttributes. Hidden labels carry state between handlers:
' MouseDown fills lblQuaneRexHeaderId and lblProductAttributeId, and lblPVID holds a PVAV id that
' the next added detail is linked to, then is reset to "0". AddAttributetoProductVariantWorker and
' DeleteMappingForProductandAttributeWorker apply or remove a whole header for one variant.
Imports QuaneRex.DAL
Imports Telerik.WinControls.UI
Partial Public Class frmVariants
    Inherits frmCommon

    ''' <summary>
    ''' Runs when a header row's child level needs rows. The parent row's bound item must be a
    ''' QuaneRexAttrHeader or the CType throws, and each detail stored for that header becomes one
    ''' new template row.
    ''' </summary>
    Private Sub gvProducts2_RowSourceNeeded(sender As Object, e As Telerik.WinControls.UI.GridViewRowSourceNeededEventArgs) Handles gvProducts2.RowSourceNeeded
        Dim bindingSource As New BindingSource()
        'Here we will find all Attr Detail assigned to each Attr Header
        Dim AttrHeaderID As Integer = CType(e.ParentRow.DataBoundItem, QuaneRex.DAL.QuaneRexAttrHeader).Id
        ' The BindingSource only holds the result here. The DirectCast below needs the service to
        ' return a List(Of QuaneRexAttrDetail), and an empty list leaves the header with no child
        ' rows.
        bindingSource.DataSource = svcQuaneRexAttr.GetAllAttrDetailByHeaderId(AttrHeaderID)
        'prepare product variants
        Dim variants = DirectCast(bindingSource.DataSource, List(Of QuaneRex.DAL.QuaneRexAttrDetail))

        'let's clear the current template rows
        e.Template.Rows.Clear()
        For Each [variant] As QuaneRex.DAL.QuaneRexAttrDetail In variants


            'and build the template
            Dim row As GridViewRowInfo = e.Template.Rows.NewRow()
            ' Each cell name must exist in the child template, and UserAddingRow and
            ' UserDeletingRow read these same names back from detail rows.
            row.Cells("Id").Value = [variant].Id
            row.Cells("fkQuaneRexAttrHeaderId").Value = [variant].fkQuaneRexAttrHeaderId
            row.Cells("Name").Value = [variant].Name
            row.Cells("WeightAdjustment").Value = [variant].WeightAdjustment
            row.Cells("PriceAdjustment").Value = [variant].PriceAdjustment
            row.Cells("IsPreSelected").Value = [variant].IsPreSelected
            row.Cells("DisplayOrder").Value = [variant].DisplayOrder
            'add the newly created row to the collection of templates
            e.SourceCollection.Add(row)
        Next
    End Sub
    Private Sub gvProducts2_CellValidating(sender As Object, e As Telerik.WinControls.UI.CellValidatingEventArgs) Handles gvProducts2.CellValidating
        Dim comboColumn As Telerik.WinControls.UI.GridViewComboBoxColumn = TryCast(e.Column, Telerik.WinControls.UI.GridViewComboBoxColumn)
        ' Only the combo column named AttributeName goes past this check; every other column
        ' returns at once.
        If comboColumn Is Nothing OrElse comboColumn.Name <> "AttributeName" Then
            Return
        End If
        Try
            Dim InstructorCombo As Telerik.WinControls.UI.GridViewComboBoxColumn = TryCast(e.Column, Telerik.WinControls.UI.GridViewComboBoxColumn)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Acts on the current selection when the mouse goes down. It starts a copy drag of the first
    ''' selected row's first cell, records header and attribute ids in labels, sets the Manage
    ''' button and may rebind the product grid. Any exception is swallowed, so a click never shows
    ''' an error.
    ''' </summary>
    Private Sub gvProducts2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles gvProducts2.MouseDown
        Try
            ' SelectedRows(0) throws when nothing is selected, and the Catch below then skips the
            ' rest of the handler.
            Dim strAttrHead As String = gvProducts2.SelectedRows(0).Cells(0).Value
            Dim PAid As Integer = 0
            ' DoDragDrop returns only when the drag ends, so the labels below are set after the
            ' drop or cancel.
            gvProducts2.DoDragDrop(strAttrHead, DragDropEffects.Copy)
            lblQuaneRexHeaderId.Text = strAttrHead
            For Each row As GridViewRowInfo In Me.gvProducts2.SelectedRows
                ' Level 1 values come from the first selected row, and level 2 values come from
                ' the parent of the looped row. With several rows selected the last row in the
                ' loop decides, and PAid stays 0 for any other level.
                If row.HierarchyLevel = 1 Then
                    lblProductAttributeId.Text = gvProducts2.SelectedRows(0).Cells(1).Value
                    ' The AttributeName combo cell must hold a numeric attribute id, because a
                    ' non-numeric value fails the Integer conversion and ends up in the Catch.
                    PAid = gvProducts2.SelectedRows(0).Cells("AttributeName").Value
                ElseIf row.HierarchyLevel = 2 Then
                    lblProductAttributeId.Text = DirectCast(DirectCast(row, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(1).Value
                    ' For a detail row, both the label and PAid take the parent header's second
                    ' cell, the same cell level 1 reads for the label.
                    PAid = DirectCast(DirectCast(row, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(1).Value
                End If
            Next row

            ' The Manage button gets the name of the attribute found for PAid only when exactly
            ' one row is selected. If the lookup returns several, the last name stays; if it
            ' returns none, the button keeps its old text and state.
            If gvProducts2.SelectedRows.Count = 1 Then
                Dim productAttrDet As List(Of ProductAttribute) = svcAttributes.GetAttributesById(PAid)
                For Each attr As ProductAttribute In productAttrDet
                    btnManageElements.Text = "Manage " & attr.Name

                    btnManageElements.Enabled = True
                Next attr
            Else
                btnManageElements.Text = "Manage"
                btnManageElements.Enabled = False

            End If
            ' This rebind runs after the labels above are set.
            If chkShowProductsThatUseAttribute.Checked = True Then
                BindGVProduct("ByAttributeId")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Saves a row the user is adding before the grid takes it. The cell tests tell the levels
    ''' apart: a row with a ProductAttributeId cell is a header, and a row with a Name cell is a
    ''' detail.
    ''' </summary>
    Private Sub gvProducts2_UserAddingRow(sender As Object, e As Telerik.WinControls.UI.GridViewRowCancelEventArgs) Handles gvProducts2.UserAddingRow
        If e.Rows(0).Cells("ProductAttributeId") IsNot Nothing Then
            Dim NewId As Integer
            ' The attribute for a new header comes from a hidden label, not from the row, so that
            ' label must hold an integer before a header row is added; otherwise CInt throws.
            Dim strRowProductAttributeId As Integer = CInt(lblhdnSelectedAttributeIdForNewRow.Text)
            Dim strGroupName As String = e.Rows(0).Cells("GroupName").Value
            Dim tmpAttrHeader As New QuaneRexAttrHeader
            tmpAttrHeader.ProductAttributeId = strRowProductAttributeId
            tmpAttrHeader.GroupName = strGroupName
            tmpAttrHeader.crdate = Now
            NewId = svcQuaneRexAttr.InsertNewAttrHeader(tmpAttrHeader)
            ' Only the header branch writes the new database id back into the row's Id cell.
            e.Rows(0).Cells("Id").Value = NewId
        End If
        'Add new QuaneRexAttrDetail
        If e.Rows(0).Cells("Name") IsNot Nothing Then
            Dim NewId As Integer
            ' The cells are read as strings and converted below with CInt, CBool and CDec. Those
            ' conversions follow the current culture, and a non-numeric entry throws before
            ' anything is inserted.
            Dim strDetailName As String = e.Rows(0).Cells("Name").Value
            Dim strWeightAdjustment As String = e.Rows(0).Cells("WeightAdjustment").Value
            Dim strPriceAdjustment As String = e.Rows(0).Cells("PriceAdjustment").Value
            Dim strDisplayOrder As String = e.Rows(0).Cells("DisplayOrder").Value
            Dim strIsPreSelected As String = e.Rows(0).Cells("IsPreSelected").Value
            Dim strParentAttrHeaderId As String
            ' The parent header's Cells(0) is taken as the header id and Cells(2) as the product
            ' attribute id, so the order of the header template's columns matters here.
            strParentAttrHeaderId = DirectCast(e.Rows(0).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(0).Value
            Dim ProductAttributeId As Integer
            ProductAttributeId = CInt(DirectCast(e.Rows(0).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(2).Value)

            Dim tmpAttrDetail As New QuaneRexAttrDetail
            tmpAttrDetail.DisplayOrder = CInt(strDisplayOrder)
            tmpAttrDetail.IsPreSelected = CBool(strIsPreSelected)
            tmpAttrDetail.Name = strDetailName
            tmpAttrDetail.PriceAdjustment = CDec(strPriceAdjustment)
            tmpAttrDetail.WeightAdjustment = CDec(strWeightAdjustment)
            tmpAttrDetail.fkQuaneRexAttrHeaderId = Convert.ToInt32(strParentAttrHeaderId)
            ' NewId is the new detail's id. Both PVAV link paths below use it.
            NewId = svcQuaneRexAttr.InsertNewAttrDetail(tmpAttrDetail)
            ' When lblPVID holds an id other than "0", the new detail is linked to that PVAV once.
            ' The label is then reset so the next added detail does not reuse it.
            If lblPVID.Text <> "0" Then
                'Register the inserted QuaneRexAttrDetail with PVAV
                Dim tmpQuaneRexAttrDetail_PVAV_Mapping As New QuaneRexAttrDetail_PVAV_Mapping
                tmpQuaneRexAttrDetail_PVAV_Mapping.fkPVAVId = CInt(lblPVID.Text)
                tmpQuaneRexAttrDetail_PVAV_Mapping.fkQuaneRexAttrDetailId = NewId
                svcQuaneRexAttr.InsertNewAttrDetail_PVAV_Mapping(tmpQuaneRexAttrDetail_PVAV_Mapping)
                lblPVID.Text = 0
            End If
            ' For each product variant already mapped to the parent header, the new detail is also
            ' created as a PVAV under that variant's mapping for the attribute, and the PVAV is
            ' linked back to the detail.
            If chkApplyChildChangestoProducts.Checked = True Then
                'Also add the attribute as a new sort directly to the new AttrHeader

                Dim tmpQuaneRexAttrHeaderProductVariantMapping As List(Of QuaneRexAttrHeader_ProductVariant_Mapping)
                tmpQuaneRexAttrHeaderProductVariantMapping = svcQuaneRexAttr.GetAllAttrHeader_ProductVariant_Mapping_ByfkQuaneRexAttrHeaderid(strParentAttrHeaderId)


                'if the header is assigned to a products then loop though each mapping
                'if the product is assigned the a variant then insert into variant tables and
                'add the detail to the variant
                For Each HeaderProductvariantMapping As QuaneRexAttrHeader_ProductVariant_Mapping In tmpQuaneRexAttrHeaderProductVariantMapping
                    'insert into ProductVariant2_ProductAttribute based on information in QuaneRexHeader

                    'get information from product_productattribute for missing fields
                    Dim IsRequired As Boolean = True
                    Dim AttributeControlTypeId As Integer
                    Dim DisplayOrder As Integer
                    Dim TextPrompt As String
                    Dim tmpPVAVMapByProductId As List(Of ProductVariant_ProductAttribute_Mapping)
                    ' The loop below keeps the settings of the last mapping returned for this
                    ' attribute on any variant. If none is returned, the defaults set next remain
                    ' and are used when a new mapping has to be created.
                    tmpPVAVMapByProductId = svcAttributes.Get_PVAVMapByProductAttributeId(ProductAttributeId)
                    TextPrompt = ""
                    IsRequired = True
                    AttributeControlTypeId = 1 'Default to Checkbox/Multiple Choice
                    DisplayOrder = 1
                    'Update IsRequired, AttributeControlTypeId and DisplayOrder with information from Product_ProductAttribute
                    For Each tmpPVAVMapPA As ProductVariant_ProductAttribute_Mapping In tmpPVAVMapByProductId
                        TextPrompt = tmpPVAVMapPA.TextPrompt
                        IsRequired = tmpPVAVMapPA.IsRequired
                        AttributeControlTypeId = tmpPVAVMapPA.AttributeControlTypeId
                        DisplayOrder = tmpPVAVMapPA.DisplayOrder
                    Next
                    Dim NewProductVariantAttributeId As Integer = 0
                    ''Insert New Mapping and the return Primary ID ProductVariant2_ProdcutAttributeId

                    Dim PVAVMapByProductId As List(Of ProductVariant_ProductAttribute_Mapping)
                    ' The variant's existing mapping for the attribute is reused if there is one,
                    ' taking the last id when there are several; otherwise one is inserted with
                    ' the settings gathered above. Either way, NewProductVariantAttributeId
                    ' becomes the parent of the new PVAV.
                    PVAVMapByProductId = svcAttributes.Get_PVAVMapByProductVariantIdandProductAttributeId(CInt(HeaderProductvariantMapping.fkProductVariantId), ProductAttributeId)
                    If PVAVMapByProductId.Count > 0 Then
                        'No need to update ProductVariant_ProuctAttributeMapping
                        For Each tmpNewProductVariant_ProductAttribute_Mapping As ProductVariant_ProductAttribute_Mapping In PVAVMapByProductId
                            NewProductVariantAttributeId = tmpNewProductVariant_ProductAttribute_Mapping.Id
                        Next
                    Else
                        Dim tmpNewProductVariant_ProductAttribute_Mapping As New ProductVariant_ProductAttribute_Mapping
                        tmpNewProductVariant_ProductAttribute_Mapping.ProductVariantId = CInt(HeaderProductvariantMapping.fkProductVariantId)
                        tmpNewProductVariant_ProductAttribute_Mapping.ProductAttributeId = ProductAttributeId
                        tmpNewProductVariant_ProductAttribute_Mapping.TextPrompt = TextPrompt
                        tmpNewProductVariant_ProductAttribute_Mapping.IsRequired = IsRequired
                        tmpNewProductVariant_ProductAttribute_Mapping.AttributeControlTypeId = AttributeControlTypeId
                        tmpNewProductVariant_ProductAttribute_Mapping.DisplayOrder = DisplayOrder
                        NewProductVariantAttributeId = svcAttributes.InsertProductVariant_ProductAttribute_Mapping(tmpNewProductVariant_ProductAttribute_Mapping)
                    End If

                    'Now with the Primary ID of the Mapping you can add the PVAV 
                    Dim tmpNewPVAV As New ProductVariantAttributeValue
                    ' The PVAV takes the same row values as the detail, converted again from the
                    ' cell strings.
                    tmpNewPVAV.ProductVariantAttributeId = NewProductVariantAttributeId
                    tmpNewPVAV.DisplayOrder = CInt(strDisplayOrder)
                    tmpNewPVAV.IsPreSelected = CBool(strIsPreSelected)
                    tmpNewPVAV.Name = strDetailName
                    tmpNewPVAV.PriceAdjustment = CDec(strPriceAdjustment)
                    tmpNewPVAV.WeightAdjustment = CDec(strWeightAdjustment)
                    Dim tmpPVAVid As Integer = svcAttributes.InsertProductVariantAttributeValue(tmpNewPVAV)

                    'Now take the newly crated PVAV and use it to create the link between the Detail and the PVAV 
                    Dim tmpNewDetailPVAVMapping As New QuaneRexAttrDetail_PVAV_Mapping
                    tmpNewDetailPVAVMapping.fkPVAVId = tmpPVAVid
                    tmpNewDetailPVAVMapping.fkQuaneRexAttrDetailId = NewId
                    ' This link lets a later delete of the detail find the PVAVs made from it.
                    svcQuaneRexAttr.InsertNewAttrDetail_PVAV_Mapping(tmpNewDetailPVAVMapping)
                Next
            End If
        End If
    End Sub
    Private Sub gvProducts2_CellEditorInitialized(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles gvProducts2.CellEditorInitialized
        If TypeOf e.Column Is Telerik.WinControls.UI.GridViewComboBoxColumn AndAlso e.Column.Name = "AttributeName" Then
        End If
    End Sub
    ''' <summary>
    ''' Removes the header or detail behind a row the user deletes, and tells the levels apart by
    ''' cells as UserAddingRow does. The store is changed only while chkApplyChildChangestoProducts
    ''' is checked. Cancelling the prompt skips only the variant cleanup; the header or detail and
    ''' its mappings are still deleted.
    ''' </summary>
    Private Sub gvProducts2_UserDeletingRow(sender As Object, e As Telerik.WinControls.UI.GridViewRowCancelEventArgs) Handles gvProducts2.UserDeletingRow
        Dim strAttrHeaderId As String

        If ((TryCast(e.Rows(0).Cells("ProductAttributeId"), Telerik.WinControls.UI.GridViewCellInfo)) IsNot Nothing) Then
            'delete quanerex Attr Header for Name="Add Elements"
            Dim RowId As Integer = CInt(e.Rows(0).Cells("Id").Value)
            Dim RowProductAttributeId As Integer = CInt(DirectCast(e.Rows(0), Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells("ProductAttributeId").Value)
            strAttrHeaderId = DirectCast(e.Rows(0), Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(0).Value
            If chkApplyChildChangestoProducts.Checked = True Then
                ' Both prompt texts are looked up by key for the current language, and only OK
                ' runs the variant cleanup below.
                Dim humanDecision As System.Windows.Forms.DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm3", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92", ""), MessageBoxButtons.OKCancel)
                If humanDecision = System.Windows.Forms.DialogResult.OK Then
                    'loop though child and delete all pvav mapping.
                    Dim tmpQuaneRexAttrHeaderProductVariantMapping As List(Of QuaneRexAttrHeader_ProductVariant_Mapping)
                    tmpQuaneRexAttrHeaderProductVariantMapping = svcQuaneRexAttr.GetAllAttrHeader_ProductVariant_Mapping_ByfkQuaneRexAttrHeaderid(strAttrHeaderId)

                    For Each HeaderProductvariantMapping As QuaneRexAttrHeader_ProductVariant_Mapping In tmpQuaneRexAttrHeaderProductVariantMapping
                        Dim VA As Integer = 0
                        Dim tmpPVAVMapByProductAttributeId As List(Of ProductVariant_ProductAttribute_Mapping)
                        ' For each variant this header was applied to, the variant's mapping for
                        ' the row's attribute is found. Its values are deleted first, then the
                        ' mapping they point to.
                        tmpPVAVMapByProductAttributeId = svcAttributes.Get_PVAVMapByProductVariantIdandProductAttributeId(CInt(HeaderProductvariantMapping.fkProductVariantId), RowProductAttributeId)
                        If tmpPVAVMapByProductAttributeId.Count > 0 Then
                            For Each tmpPVAVMap As ProductVariant_ProductAttribute_Mapping In tmpPVAVMapByProductAttributeId
                                VA = tmpPVAVMap.Id
                                'now we can delete the product value attributes
                                svcAttributes.DeleteProductVariantAttributeValuesByProductVariantAttributeId(VA)
                                'also delete the product attribute option.
                                svcAttributes.DeleteProductVariant_ProductAttribute_MappingById(VA)
                            Next
                        End If
                    Next
                End If
                ' RowId is the header row's Id cell. The header is deleted first, then its variant
                ' mappings.
                svcQuaneRexAttr.DeleteAttrHeader(RowId)
                svcQuaneRexAttr.DeleteAttrHeaderProductVariantMapping_By_QuaneRexAttrHeaderId(RowId)
            End If
        End If
        ' For a detail row, the parent header's variants are found through the header-variant
        ' mappings, and each loses the values that carry this detail's name.
        If ((TryCast(e.Rows(0).Cells("Name"), Telerik.WinControls.UI.GridViewCellInfo)) IsNot Nothing) Then
            Dim AttrDetailId As String = CStr(e.Rows(0).Cells("Id").Value)
            Dim AttrDetailName As String = CStr(e.Rows(0).Cells("Name").Value)
            ' The parent header's first cell is taken as the header id, the same cell
            ' UserAddingRow reads.
            strAttrHeaderId = DirectCast(e.Rows(0).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(0).Value
            If chkApplyChildChangestoProducts.Checked = True Then
                Dim humanDecision As System.Windows.Forms.DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm4", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92", ""), MessageBoxButtons.OKCancel)
                If humanDecision = System.Windows.Forms.DialogResult.OK Then
                    Dim tmpQuaneRexAttrHeaderProductVariantMapping As List(Of QuaneRexAttrHeader_ProductVariant_Mapping)
                    tmpQuaneRexAttrHeaderProductVariantMapping = svcQuaneRexAttr.GetAllAttrHeader_ProductVariant_Mapping_ByfkQuaneRexAttrHeaderid(CInt(strAttrHeaderId))
                    For Each HeaderProductvariantMapping As QuaneRexAttrHeader_ProductVariant_Mapping In tmpQuaneRexAttrHeaderProductVariantMapping
                        'Instead of deleting just the text prompt, also remove the PVAV only if the name is different.
                        svcAttributes.DeleteProductVariantAttributeValuesByProductVariantIdandName(CInt(HeaderProductvariantMapping.fkProductVariantId), AttrDetailName)
                    Next
                End If
                ' The detail and its detail-PVAV links are deleted whatever the prompt answer was.
                svcQuaneRexAttr.DeleteAttrDetail(CInt(AttrDetailId))
                svcQuaneRexAttr.DeleteAttrDetailPVAVMapping_By_QuaneRexAttrDetailId(CInt(AttrDetailId))
            End If
        End If
    End Sub
    Private Sub gvProducts2_CellEndEdit(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles gvProducts2.CellEndEdit

    End Sub
    ''' <summary>
    ''' Shows Panel1 when the sender's text is "Add New". If the sender is not a
    ''' RadDropDownListElement, the cast failure is swallowed, CurrentValue stays empty and nothing
    ''' changes.
    ''' </summary>
    Private Sub SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim CurrentValue As String = ""
        Try
            CurrentValue = DirectCast(sender, RadDropDownListElement).Text
        Catch ex As Exception
        End Try

        If CurrentValue = "Add New" Then
            Panel1.Visible = True
        End If
    End Sub
    Private Sub btnLoadGVProducts2_Click(sender As Object, e As EventArgs) Handles btnLoadGVProducts2.Click
        ' Reloads every header and resets lblPVID, so no pending PVAV is linked to the next added
        ' detail.
        BindGVProduct2("All", 0)
        lblPVID.Text = "0"
    End Sub
    Public Sub ClearDatagrid()
        ' Only hides gvProducts; its rows and binding are left as they are.
        gvProducts.Visible = False
    End Sub
    ''' <summary>
    ''' Applies one attribute header to one product variant. It clears the values under the
    ''' variant's mapping for the attribute, then reuses or creates that mapping. Each detail of the
    ''' header becomes a PVAV with a detail-PVAV link, and a header-variant mapping is recorded
    ''' last.
    ''' </summary>
    Public Sub AddAttributetoProductVariantWorker(tmpProductVariantID As Integer, tmpProductAttributeId As Integer, tmpQuaneRexAttrHeaderId As Integer)

        'Insert into ProductVariant2_ProductAttribute
        'prerequsite Collect optional information from product_productattribute
        Dim tmpPVAVMapByProductId As List(Of ProductVariant_ProductAttribute_Mapping)
        tmpPVAVMapByProductId = svcAttributes.Get_PVAVMapByProductVariantIdandProductAttributeId(tmpProductVariantID, tmpProductAttributeId)
        ' Clearing the existing values first means applying a header again replaces the variant's
        ' values for this attribute instead of adding to them. The mapping itself is kept and
        ' reused below.
        If tmpPVAVMapByProductId.Count > 0 Then
            For Each tmpNewPVAM As ProductVariant_ProductAttribute_Mapping In tmpPVAVMapByProductId
                Dim tmpNewProductVariantAttributeId As Integer = tmpNewPVAM.Id
                svcAttributes.DeleteProductVariantAttributeValuesByProductVariantAttributeId(tmpNewProductVariantAttributeId)
            Next
        End If
        Dim IsRequired As Boolean = True
        Dim AttributeControlTypeId As Integer = 1
        Dim DisplayOrder As Integer = 1
        Dim TextPrompt As String = ""

        Dim PVAVMapByProductAttributeId As List(Of ProductVariant_ProductAttribute_Mapping)
        ' The settings come from the last mapping returned for the attribute on any variant. For
        ' example, if two variants already use it with DisplayOrder 3 and then 5 in the returned
        ' order, a new mapping gets 5; with none returned, the defaults above stay.
        PVAVMapByProductAttributeId = svcAttributes.Get_PVAVMapByProductAttributeId(tmpProductAttributeId)

        For Each tmpNewPVAM As ProductVariant_ProductAttribute_Mapping In PVAVMapByProductAttributeId
            TextPrompt = tmpNewPVAM.TextPrompt
            IsRequired = tmpNewPVAM.IsRequired
            AttributeControlTypeId = tmpNewPVAM.AttributeControlTypeId
            DisplayOrder = tmpNewPVAM.DisplayOrder
        Next
        Dim ProductVariantAttributeId As Integer = 0
        Dim PVAVMapByProductId As List(Of ProductVariant_ProductAttribute_Mapping)
        ' The variant is looked up again here; only its values were deleted above, so an existing
        ' mapping is still found and its id reused.
        PVAVMapByProductId = svcAttributes.Get_PVAVMapByProductVariantIdandProductAttributeId(tmpProductVariantID, tmpProductAttributeId)
        If PVAVMapByProductId.Count > 0 Then
            For Each tmpNewPVAM As ProductVariant_ProductAttribute_Mapping In PVAVMapByProductId
                'No need to update ProductVariant_ProductAttributeMapping
                ProductVariantAttributeId = tmpNewPVAM.Id

            Next
        Else
            Dim tmpNew_PVAM As New ProductVariant_ProductAttribute_Mapping
            tmpNew_PVAM.ProductVariantId = tmpProductVariantID
            tmpNew_PVAM.ProductAttributeId = tmpProductAttributeId
            tmpNew_PVAM.TextPrompt = TextPrompt
            tmpNew_PVAM.IsRequired = IsRequired
            tmpNew_PVAM.AttributeControlTypeId = AttributeControlTypeId
            tmpNew_PVAM.DisplayOrder = DisplayOrder
            ProductVariantAttributeId = svcAttributes.InsertProductVariant_ProductAttribute_Mapping(tmpNew_PVAM)
        End If

        'insert all QuaneRexAttrDetail’s for the current QuaneRexAttrHeader_Id into ProductVariantAttributeValue and the mapping of QuaneRexAttrDetail-PVAV for each QuaneRexAttrDetail-QuaneRexAttrHeaderId
        Dim tmpQuaneRexAttrDetail As List(Of QuaneRexAttrDetail)
        ' Each detail stored for the header gives exactly one PVAV, with its display order,
        ' preselection, name and adjustments copied as they are.
        tmpQuaneRexAttrDetail = svcQuaneRexAttr.GetAllAttrDetailByHeaderId(tmpQuaneRexAttrHeaderId)

        For Each OneQuaneRexAttrDetail As QuaneRexAttrDetail In tmpQuaneRexAttrDetail
            Dim tmpNewPVAV As New ProductVariantAttributeValue
            'Now with the Primary ID of the mapping you can add the PVAV 

            tmpNewPVAV.ProductVariantAttributeId = ProductVariantAttributeId
            tmpNewPVAV.DisplayOrder = OneQuaneRexAttrDetail.DisplayOrder
            tmpNewPVAV.IsPreSelected = OneQuaneRexAttrDetail.IsPreSelected
            tmpNewPVAV.Name = OneQuaneRexAttrDetail.Name
            tmpNewPVAV.PriceAdjustment = OneQuaneRexAttrDetail.PriceAdjustment
            tmpNewPVAV.WeightAdjustment = OneQuaneRexAttrDetail.WeightAdjustment
            Dim tmpPVAVid As Integer = svcAttributes.InsertProductVariantAttributeValue(tmpNewPVAV)

            'Now take the newly made PVAV and use it to create the link between the Detail and the PVAV 
            Dim tmpNewDetailPVAVMapping As New QuaneRexAttrDetail_PVAV_Mapping
            tmpNewDetailPVAVMapping.fkPVAVId = tmpPVAVid
            tmpNewDetailPVAVMapping.fkQuaneRexAttrDetailId = OneQuaneRexAttrDetail.Id
            svcQuaneRexAttr.InsertNewAttrDetail_PVAV_Mapping(tmpNewDetailPVAVMapping)
        Next
        'insert the new QuaneRexAttrHeader in quaneRexAttrHeader
        Dim tmpNewAttrHeaderProductVariantMapping As New QuaneRexAttrHeader_ProductVariant_Mapping
        ' This header-variant row is what UserAddingRow and UserDeletingRow read to carry later
        ' detail changes to this variant.
        tmpNewAttrHeaderProductVariantMapping.fkQuaneRexAttrHeaderId = tmpQuaneRexAttrHeaderId
        tmpNewAttrHeaderProductVariantMapping.fkProductVariantId = tmpProductVariantID
        svcQuaneRexAttr.InsertNewAttrHeader_ProductVariant_Mapping(tmpNewAttrHeaderProductVariantMapping)
    End Sub
    ''' <summary>
    ''' Clears every header, detail and mapping. The mapping tables are emptied before the detail
    ''' and header tables they refer to.
    ''' </summary>
    Private Sub DeleteQuaneRexAttrs()
        svcQuaneRexAttr.DeleteAttrDetailPVAVMapping_All()
        svcQuaneRexAttr.DeleteAttrHeaderProductVariantMapping_All()
        svcQuaneRexAttr.DeleteAttrDetailAll()
        svcQuaneRexAttr.DeleteAttrHeaderAll()
    End Sub
    ''' <summary>
    ''' Removes one attribute from one variant: its values first, then the mapping, then the entries
    ''' for the attribute and variant through DeleteQuaneRexTableEntries. Nothing is deleted if the
    ''' variant has no mapping for the attribute.
    ''' </summary>
    Private Sub DeleteMappingForProductandAttributeWorker(tmpProductVariantID As Integer, tmpAttributeId As Integer)
        'Now delete it from the PV DB

        Dim tmpPVAVMapByProductId As List(Of ProductVariant_ProductAttribute_Mapping)
        tmpPVAVMapByProductId = svcAttributes.Get_PVAVMapByProductVariantIdandProductAttributeId(tmpProductVariantID, tmpAttributeId)
        If tmpPVAVMapByProductId.Count > 0 Then
            Dim tmpPVAVId As Integer
            For Each tmpPVAVMap As ProductVariant_ProductAttribute_Mapping In tmpPVAVMapByProductId
                tmpPVAVId = tmpPVAVMap.Id
                svcAttributes.DeleteProductVariantAttributeValuesByProductVariantAttributeId(tmpPVAVId)
                'also delete the product attribute option.
                svcAttributes.DeleteProductVariant_ProductAttribute_MappingById(tmpPVAVId)
                svcQuaneRexAttr.DeleteQuaneRexTableEntries(tmpAttributeId, tmpProductVariantID)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Adds five search options in the current language and selects the first. Items is not cleared
    ''' first, so each call appends five more entries.
    ''' </summary>
    Public Sub PopulateSearchCriteria()
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4", ""))
        cmbSearchBy.Items.Add(ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", ""))
        cmbSearchBy.SelectedIndex = 0
    End Sub
End Class
