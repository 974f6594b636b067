Imports QuaneRex.DAL
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Drawing.Printing
Imports Telerik.WinControls.UI

Partial Public Class frmVariants
    Inherits frmCommon

    ''' <summary>
    ''' The grid raises this when a group row needs its children. The group Id comes from the
    ''' parent's bound QuaneRexAttrHeader, and its values are fetched and copied cell by cell into
    ''' new rows of the child template. The column names used here must exist in that template.
    ''' </summary>
    Private Sub gvProducts2_RowSourceNeeded(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.GridViewRowSourceNeededEventArgs) Handles gvProducts2.RowSourceNeeded

        Dim source2 As New BindingSource

        Dim ParentRowId As Integer = CType(e.ParentRow.DataBoundItem, QuaneRexAttrHeader).Id

        source2.DataSource = svcQuaneRexAttr.GetAllAttrDetailByHeaderId(ParentRowId)
        Dim Products As List(Of QuaneRexAttrDetail) = source2.DataSource

        ' Clears rows left in the shared child template before this group's rows are added to the
        ' source collection below.
        e.Template.Rows.Clear()

        For Each prod As QuaneRexAttrDetail In Products
            Dim productrow As Telerik.WinControls.UI.GridViewRowInfo = e.Template.Rows.NewRow()
            productrow.Cells("Id").Value = prod.Id
            productrow.Cells("fkQuaneRexAttrHeaderId").Value = prod.fkQuaneRexAttrHeaderId
            productrow.Cells("Name").Value = prod.Name
            productrow.Cells("WeightAdjustment").Value = prod.WeightAdjustment
            productrow.Cells("PriceAdjustment").Value = prod.PriceAdjustment
            ' If the colour value cannot be stored in the cell, an empty string is used, so one
            ' bad value does not stop the rest of the group loading.
            Try
                productrow.Cells("ColorSquaresRgb").Value = prod.ColorSquaresRgb
            Catch ex As Exception
                productrow.Cells("ColorSquaresRgb").Value = ""
            End Try
            productrow.Cells("IsPreSelected").Value = prod.IsPreSelected
            productrow.Cells("DisplayOrder").Value = prod.DisplayOrder

            ' Rows added to SourceCollection are the ones the grid shows under this parent group.
            e.SourceCollection.Add(productrow)
        Next

    End Sub

    Private Sub GetAttributeValuesChildRows()


    End Sub
    Private Sub gvProducts2_CellValidating(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.CellValidatingEventArgs) Handles gvProducts2.CellValidating
        If TypeOf e.Column Is GridViewComboBoxColumn AndAlso CType(e.Column, Telerik.WinControls.UI.GridViewComboBoxColumn).Name = "AttributeName" Then
            Try
                Dim combo As Telerik.WinControls.UI.GridViewComboBoxColumn = CType(e.Column, Telerik.WinControls.UI.GridViewComboBoxColumn)

            Catch ex As Exception
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Pressing a row starts a drag that carries its group Id, then updates the labels, the manage
    ''' button and, optionally, the product grid from the selection. Any exception is swallowed, so
    ''' a failed cast or lookup just ends the handler.
    ''' </summary>
    Private Sub gvProducts2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gvProducts2.MouseDown

        Try


            Dim row As Telerik.WinControls.UI.GridViewDataRowInfo = CType(gvProducts2.CurrentRow, GridViewDataRowInfo)
            Dim quaneRexAttrHeaderId As Integer = 0
            ' A group row with values reports HasChildRows, so its first cell is the group Id.
            ' Otherwise the row is taken as a value row and the Id is read from its parent group.
            If row.HasChildRows Then
                quaneRexAttrHeaderId = row.Cells(0).Value
            Else
                Dim rowParent As Telerik.WinControls.UI.GridViewDataRowInfo = CType(row.Parent, GridViewDataRowInfo)
                quaneRexAttrHeaderId = rowParent.Cells(0).Value
            End If


            Dim AttributeId As Integer = 0

            lblQuaneRexHeaderId.Text = quaneRexAttrHeaderId

            ' Each pass overwrites the label and AttributeId, so with several selected rows the
            ' last one wins. At level 1 the cells always come from the first selected row, not
            ' from sr.
            For Each sr As Telerik.WinControls.UI.GridViewRowInfo In gvProducts2.SelectedRows
                If sr.HierarchyLevel = 1 Then
                    lblProductAttributeId.Text = gvProducts2.SelectedRows(0).Cells(1).Value
                    AttributeId = gvProducts2.SelectedRows(0).Cells("AttributeName").Value
                ElseIf sr.HierarchyLevel = 2 Then

                    lblProductAttributeId.Text = CType(CType(sr, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(1).Value
                    AttributeId = CType(CType(sr, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(1).Value
                End If

            Next

            ' The drop handler runs inside DoDragDrop and reads the labels set above. DoDragDrop
            ' returns only when the drag ends, so the button below is updated after the drop or
            ' cancel. The payload is the group Id as an Integer with the Copy effect.
            gvProducts2.DoDragDrop(quaneRexAttrHeaderId, DragDropEffects.Copy)

            ' Only a single selection enables the button. The text comes from the last attribute
            ' the lookup returns, and if it returns none the button keeps its previous text and
            ' state.
            If gvProducts2.SelectedRows.Count = 1 Then
                Dim Attributes As List(Of ProductAttribute) = svcAttributes.GetAttributesById(AttributeId)
                For Each item As ProductAttribute In Attributes
                    btnManageElements.Text = "Manage " & item.Name
                    btnManageElements.Enabled = True

                Next
            Else
                btnManageElements.Text = "Manage"
                btnManageElements.Enabled = False

            End If

            ' Reloads the product grid filtered by attribute, so it follows the row just pressed.
            If chkShowProductsThatUseAttribute.Checked Then
                Me.BindGVProduct("ByAttributeId")
            End If

        Catch ex As Exception
            'continue
        End Try
    End Sub
    Private Sub gvProducts2_CurrentRowChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.CurrentRowChangedEventArgs) Handles gvProducts2.CurrentRowChanged


    End Sub
    ''' <summary>
    ''' Handles new rows at both levels. A row counts as a group when its template has a
    ''' ProductAttributeId column and as a value when it has a Name column. This relies on the cell
    ''' lookup by name returning Nothing when the column is absent.
    ''' </summary>
    Private Sub gvProducts2_UserAddingRow(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.GridViewRowCancelEventArgs) Handles gvProducts2.UserAddingRow

        If e.Rows(0).Cells("ProductAttributeId") IsNot Nothing Then
            ' The attribute chosen in the row's Attribute column (its value is the attribute Id).
            Dim fkProductAttributeId As Integer = e.Rows(0).Cells("AttributeName").Value
            Dim GroupName As String = e.Rows(0).Cells("GroupName").Value

            Dim ObjInsertNewAttrHeader As New QuaneRexAttrHeader
            ObjInsertNewAttrHeader.ProductAttributeId = fkProductAttributeId
            ObjInsertNewAttrHeader.GroupName = GroupName
            ObjInsertNewAttrHeader.crdate = Now

            ' The database Id is written back into the new row, because the delete handler reads
            ' it from the Id cell.
            Dim NewAttrHeaderId As Integer = svcQuaneRexAttr.InsertNewAttrHeader(ObjInsertNewAttrHeader)
            e.Rows(0).Cells("Id").Value = NewAttrHeaderId


        End If

        ' Values are kept as strings with defaults, e.g. weight and price "0", display order "1",
        ' preselected "False", and converted when assigned to the entity and product value below.
        If e.Rows(0).Cells("Name") IsNot Nothing Then


            Dim AttributeName As String = ""
            Dim ColorSquaresRgb As String = ""
            Dim WeightAdjustment As String = "0"
            Dim PriceAdjustment As String = "0"
            Dim DisplayOrder As String = 1
            Dim IsPreSelected As String = "False"

            Dim fkQuaneRexAttrHeaderId As String = ""
            Dim NewAttrDetailId As Integer
            Dim Fkdetail As Integer = 0

            ' Each cell is read in its own Try, so an unreadable or unconvertible cell falls back
            ' to its default without affecting the others.
            Try
                AttributeName = e.Rows(0).Cells("Name").Value

            Catch ex As Exception
                AttributeName = ""
            End Try
            Try
                ColorSquaresRgb = e.Rows(0).Cells("ColorSquaresRgb").Value
            Catch ex As Exception
                ColorSquaresRgb = ""
            End Try

            Try
                WeightAdjustment = e.Rows(0).Cells("WeightAdjustment").Value

            Catch ex As Exception
                WeightAdjustment = 0
            End Try

            Try
                PriceAdjustment = e.Rows(0).Cells("PriceAdjustment").Value

            Catch ex As Exception
                PriceAdjustment = 0
            End Try


            Try
                DisplayOrder = e.Rows(0).Cells("DisplayOrder").Value


            Catch ex As Exception
                DisplayOrder = 1
            End Try


            Try
                IsPreSelected = e.Rows(0).Cells("IsPreSelected").Value
            Catch ex As Exception
                IsPreSelected = "False"
            End Try


            ' In VB a String equals Nothing when it is Nothing or "", so a blank cell also gets
            ' its default. For example, an empty price cell gives "" and then "0", which becomes 0
            ' on the entity.
            If WeightAdjustment = Nothing Then
                WeightAdjustment = 0
            End If

            If PriceAdjustment = Nothing Then
                PriceAdjustment = 0
            End If

            If DisplayOrder = Nothing Then
                DisplayOrder = 1
            End If

            If IsPreSelected = Nothing Then
                IsPreSelected = "False"
            End If

            ' The parent group row supplies the group Id from its first cell. Its third cell is
            ' used as the catalogue attribute Id for the linked-product step below.
            fkQuaneRexAttrHeaderId = CType(e.Rows(0).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(0).Value
            Fkdetail = CType(e.Rows(0).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(2).Value


            Dim ObjInsertNewAttrDetail As New QuaneRexAttrDetail
            ObjInsertNewAttrDetail.DisplayOrder = DisplayOrder
            ObjInsertNewAttrDetail.IsPreSelected = IsPreSelected
            ObjInsertNewAttrDetail.Name = AttributeName
            ObjInsertNewAttrDetail.PriceAdjustment = PriceAdjustment
            ObjInsertNewAttrDetail.WeightAdjustment = WeightAdjustment
            ObjInsertNewAttrDetail.ColorSquaresRgb = ColorSquaresRgb
            ObjInsertNewAttrDetail.fkQuaneRexAttrHeaderId = Convert.ToInt32(fkQuaneRexAttrHeaderId)

            ' The returned Id of the new value links it to a pending product value and to every
            ' product value created below.
            NewAttrDetailId = svcQuaneRexAttr.InsertNewAttrDetail(ObjInsertNewAttrDetail)
            e.Rows(0).Cells("Id").Value = NewAttrDetailId
            e.Rows(0).Cells("fkQuaneRexAttrHeaderId").Value = ObjInsertNewAttrDetail.fkQuaneRexAttrHeaderId


            ' A pending product value Id is linked to this new value once and then reset to "0",
            ' so the next value added is not linked to the same Id.
            If lblPVID.Text <> "0" And lblPVID.Text.ToLower <> "lblpvid" Then
                Dim a1 As New QuaneRexAttrDetail_PVAV_Mapping
                a1.fkPVAVId = lblPVID.Text
                a1.fkQuaneRexAttrDetailId = NewAttrDetailId

                Dim NewAttrDetail_PVAV_Mapping As Integer
                NewAttrDetail_PVAV_Mapping = svcQuaneRexAttr.InsertNewAttrDetail_PVAV_Mapping(a1)

                lblPVID.Text = 0
            End If

            If chkApplyChildChangestoProducts.Checked Then

                ' Each product variant mapped to this group gets its own copy of the new value.
                Dim AttrHeader_PV_Map As List(Of QuaneRexAttrHeader_ProductVariant_Mapping) = svcQuaneRexAttr.GetAllAttrHeader_ProductVariant_Mapping_ByfkQuaneRexAttrHeaderid(fkQuaneRexAttrHeaderId)

                '1.loop to each productvariantId mapped to this group
                For Each r As QuaneRexAttrHeader_ProductVariant_Mapping In AttrHeader_PV_Map

                    Dim fkProductId As Integer = r.fkProductVariantId

                    Dim fkProductAttributeMappingId As Integer

                    'check to see if attribute add to product

                    Dim TextPrompt As String = ""
                    Dim IsRequired As Boolean = True
                    Dim AttributeControlTypeId As Integer = 1
                    Dim MappingDisplayOrder As Integer = 1
                    Dim DefaultValue As String = ""

                    ' Settings for a new product mapping are copied from the last existing mapping
                    ' of this attribute. The lookup does not depend on the current product. With
                    ' no existing mapping, the defaults above apply: empty prompt, required,
                    ' control type 1, order 1.
                    Dim Product_ProductAttributeMapping As List(Of Product_ProductAttribute_Mapping) = svcAttributes.Get_PVAVMapByProductAttributeId(Fkdetail)

                    For Each l1 As Product_ProductAttribute_Mapping In Product_ProductAttributeMapping
                        TextPrompt = l1.TextPrompt
                        IsRequired = l1.IsRequired
                        AttributeControlTypeId = l1.AttributeControlTypeId
                        MappingDisplayOrder = l1.DisplayOrder
                        DefaultValue = l1.DefaultValue
                    Next

                    fkProductAttributeMappingId = 0

                    ' An existing mapping for this product and attribute is reused, and if several
                    ' come back the last Id wins. Otherwise a mapping is created with the copied
                    ' settings and its new Id is used.
                    Dim Product_ProductAttributeMappingByProductId_ProductAttributeId As List(Of Product_ProductAttribute_Mapping) = svcAttributes.Get_PVAVMapByProductIdandProductAttributeId(fkProductId, Fkdetail)

                    If Product_ProductAttributeMappingByProductId_ProductAttributeId.Count > 0 Then
                        For Each l1 As Product_ProductAttribute_Mapping In Product_ProductAttributeMappingByProductId_ProductAttributeId
                            fkProductAttributeMappingId = l1.Id
                        Next
                    Else
                        Dim ProductAttribute_ProductAttributeMapping As New Product_ProductAttribute_Mapping
                        ProductAttribute_ProductAttributeMapping.ProductId = fkProductId
                        ProductAttribute_ProductAttributeMapping.ProductAttributeId = Fkdetail
                        ProductAttribute_ProductAttributeMapping.TextPrompt = TextPrompt
                        ProductAttribute_ProductAttributeMapping.IsRequired = IsRequired
                        ProductAttribute_ProductAttributeMapping.AttributeControlTypeId = AttributeControlTypeId
                        ProductAttribute_ProductAttributeMapping.DisplayOrder = MappingDisplayOrder
                        ProductAttribute_ProductAttributeMapping.DefaultValue = DefaultValue

                        fkProductAttributeMappingId = svcAttributes.InsertProduct_ProductAttribute_Mapping(ProductAttribute_ProductAttributeMapping)

                    End If
                    Dim td As New ProductAttributeValue
                    td.ProductAttributeMappingId = fkProductAttributeMappingId
                    td.DisplayOrder = DisplayOrder
                    td.IsPreSelected = IsPreSelected
                    td.Name = AttributeName
                    td.PriceAdjustment = PriceAdjustment
                    td.ColorSquaresRgb = ColorSquaresRgb
                    td.WeightAdjustment = WeightAdjustment
                    Dim newProductAttributeValueId As Integer = svcAttributes.InsertProductAttributeValue(td)

                    ' Records which product value was created from this group value.
                    Dim a1 As New QuaneRexAttrDetail_PVAV_Mapping
                    a1.fkPVAVId = newProductAttributeValueId
                    a1.fkQuaneRexAttrDetailId = NewAttrDetailId

                    Dim NewAttrDetail_PVAV_Mapping As Integer = svcQuaneRexAttr.InsertNewAttrDetail_PVAV_Mapping(a1)

                    ' Writes the normalised values back into the row, so blanks show their
                    ' defaults. This happens only when at least one product is linked.
                    e.Rows(0).Cells("Name").Value = AttributeName
                    e.Rows(0).Cells("WeightAdjustment").Value = WeightAdjustment
                    e.Rows(0).Cells("PriceAdjustment").Value = PriceAdjustment
                    e.Rows(0).Cells("ColorSquaresRgb").Value = ColorSquaresRgb
                    e.Rows(0).Cells("IsPreSelected").Value = IsPreSelected
                    e.Rows(0).Cells("DisplayOrder").Value = DisplayOrder

                Next

            End If

        End If


    End Sub
    ''' <summary>
    ''' Refreshes the first child template after a row is committed, so the Ids and values written
    ''' while adding are redrawn.
    ''' </summary>
    Private Sub gvProducts2_UserAddedRow(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.GridViewRowEventArgs) Handles gvProducts2.UserAddedRow

        Dim template As Telerik.WinControls.UI.GridViewTemplate = gvProducts2.Templates(0)
        template.Refresh()

    End Sub
    Private Sub gvProducts2_CellEditorInitialized(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles gvProducts2.CellEditorInitialized

        If TypeOf e.Column Is GridViewComboBoxColumn AndAlso CType(e.Column, Telerik.WinControls.UI.GridViewComboBoxColumn).Name = "AttributeName" Then
            Dim editorElement As RadDropDownListEditorElement = CType(CType(e.ActiveEditor, RadDropDownListEditor).EditorElement, RadDropDownListEditorElement)
            RemoveHandler editorElement.SelectedIndexChanged, AddressOf SelectedIndexChanged
            AddHandler editorElement.SelectedIndexChanged, AddressOf SelectedIndexChanged
        End If

    End Sub
    ''' <summary>
    ''' Uses the same column-name test as adding to tell a deleted group row from a deleted value
    ''' row. The deletion itself is never cancelled here.
    ''' </summary>
    Private Sub gvProducts2_UserDeletingRow(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.GridViewRowCancelEventArgs) Handles gvProducts2.UserDeletingRow

        If e.Rows(0).Cells("ProductAttributeId") IsNot Nothing Then

            Dim Id As Integer
            Dim fkProductAttributeId As Integer

            Id = e.Rows(0).Cells("Id").Value

            ' The group row's ProductAttributeId selects which product mappings to remove. Its
            ' first cell is the group Id used to find the linked product variants.
            fkProductAttributeId = CType(e.Rows(0), Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells("ProductAttributeId").Value
            Dim fkQuaneRexAttrHeaderId As String = CType(e.Rows(0), Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(0).Value

            If chkApplyChildChangestoProducts.Checked Then
                ' Title and message text are looked up by key for the current language. Cancel
                ' skips only the product cleanup, and the group is still deleted below.
                Dim m1 As DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm3", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92", ""), MessageBoxButtons.OKCancel)
                If m1 = DialogResult.OK Then
                    Dim AttrHeader_PV_Map As List(Of QuaneRexAttrHeader_ProductVariant_Mapping) = svcQuaneRexAttr.GetAllAttrHeader_ProductVariant_Mapping_ByfkQuaneRexAttrHeaderid(fkQuaneRexAttrHeaderId)

                    '1.loop to each product on this category and this specific attributestring
                    For Each r As QuaneRexAttrHeader_ProductVariant_Mapping In AttrHeader_PV_Map

                        Dim fkProductId As Integer = r.fkProductVariantId
                        Dim fkProductAttributeMappingId As Integer


                        fkProductAttributeMappingId = 0

                        ' For each linked product, its values under this attribute are deleted
                        ' first, then the mapping they belong to.
                        Dim Product_ProductAttributeMappingByProductId_ProductAttributeId As List(Of Product_ProductAttribute_Mapping) = svcAttributes.Get_PVAVMapByProductIdandProductAttributeId(fkProductId, fkProductAttributeId)

                        If Product_ProductAttributeMappingByProductId_ProductAttributeId.Count > 0 Then
                            For Each l1 As Product_ProductAttribute_Mapping In Product_ProductAttributeMappingByProductId_ProductAttributeId
                                fkProductAttributeMappingId = l1.Id
                                'delete
                                svcAttributes.DeleteProductAttributeValuesByProductAttributeMappingId(fkProductAttributeMappingId)
                                svcAttributes.DeleteProduct_ProductAttribute_MappingById(fkProductAttributeMappingId)

                            Next
                        End If


                    Next
                End If

            End If

            ' Runs whether or not products were cleaned up, removing the group and then its
            ' product-variant links by the same Id.
            svcQuaneRexAttr.DeleteAttrHeader(Id)
            svcQuaneRexAttr.DeleteAttrHeaderProductVariantMapping_By_QuaneRexAttrHeaderId(Id)

        End If

        ' A value row is deleted by its Id, while its name is the key used to find matching values
        ' on linked products.
        If e.Rows(0).Cells("Name") IsNot Nothing Then

            Dim LineItem As Integer
            Dim NameSearchGroupName As String

            Dim fkQuaneRexAttrHeaderId As String

            LineItem = e.Rows(0).Cells("Id").Value
            NameSearchGroupName = e.Rows(0).Cells("Name").Value
            fkQuaneRexAttrHeaderId = CType(e.Rows(0).Parent, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells(0).Value

            If chkApplyChildChangestoProducts.Checked Then
                Dim m1 As DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm4", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92", ""), MessageBoxButtons.OKCancel)
                If m1 = DialogResult.OK Then

                    Dim AttrHeader_PV_Map As List(Of QuaneRexAttrHeader_ProductVariant_Mapping) = svcQuaneRexAttr.GetAllAttrHeader_ProductVariant_Mapping_ByfkQuaneRexAttrHeaderid(fkQuaneRexAttrHeaderId)

                    '1.loop to each product on this category and this specific attributestring
                    For Each r As QuaneRexAttrHeader_ProductVariant_Mapping In AttrHeader_PV_Map

                        Dim fkProductId As Integer = r.fkProductVariantId

                        'delete all avav with the group name matching the attribute value PVAV Id
                        svcAttributes.DeleteProductAttributeValuesByProductVariantIdandName(fkProductId, NameSearchGroupName)

                    Next
                End If

            End If

            ' Runs whatever the dialog answer, removing the value and then the product-value links
            ' recorded for it.
            svcQuaneRexAttr.DeleteAttrDetail(LineItem)
            svcQuaneRexAttr.DeleteAttrDetailPVAVMapping_By_QuaneRexAttrDetailId(LineItem)


        End If


    End Sub
    ''' <summary>
    ''' Saves an edited cell of a saved row at once, by the row's Id and the column's name: a group
    ''' row (it has a GroupName column) through UpdateAttrHeaderSingleField, a value row through
    ''' UpdateAttrDetailSingleField, which also copies the value to the products' values when
    ''' "apply to products" is ticked. A new row has no Id yet; UserAddingRow saves it.
    ''' </summary>
    Private Sub gvProducts2_CellValueChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles gvProducts2.CellValueChanged
        If e.Row.Cells("Id") Is Nothing OrElse e.Row.Cells("Id").Value Is Nothing Then Exit Sub
        If e.Row.Cells("GroupName") IsNot Nothing Then
            svcQuaneRexAttr.UpdateAttrHeaderSingleField(CInt(e.Row.Cells("Id").Value), e.Column.Name, CStr(e.Value))
        Else
            svcQuaneRexAttr.UpdateAttrDetailSingleField(CInt(e.Row.Cells("Id").Value), e.Column.Name, CStr(e.Value), chkApplyChildChangestoProducts.Checked)
        End If
    End Sub
    Private Sub gvProducts2_CellEndEdit(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles gvProducts2.CellEndEdit

    End Sub
    ''' <summary>
    ''' Shows Panel1 when a drop-down element reports the exact text "Add New". If sender is not a
    ''' RadDropDownListElement, the text stays empty and nothing happens.
    ''' </summary>
    Private Sub SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)

        Dim SelectedNode As String = ""
        Try
            SelectedNode = CType(sender, Telerik.WinControls.UI.RadDropDownListElement).Text
        Catch ex As Exception
            'continue
        End Try

        If SelectedNode = "Add New" Then
            Me.Panel1.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Reloads all groups and clears any pending product value Id, so a value added afterwards is
    ''' not linked to a stale Id.
    ''' </summary>
    Private Sub btnLoadGVProducts2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadGVProducts2.Click
        Me.BindGVProduct2("All", 0)
        lblPVID.Text = "0"
    End Sub

    ''' <summary>
    ''' Only hides the product grid; its rows stay in place.
    ''' </summary>
    Public Sub ClearDatagrid()
        gvProducts.Visible = False
    End Sub


End Class
