Imports QuaneRex.BAL
Imports QuaneRex.DAL
Imports System
Imports System.Data
Imports System.Windows.Forms
Imports Telerik.WinControls.UI
Partial Public Class frmVariants
    Inherits frmCommon
    ''' <summary>
    ''' Applies group tmpQuaneRexAttrHeaderId to product tmpProductID under attribute
    ''' tmpProductAttributeId. The product's existing values for that attribute are deleted first,
    ''' so the group's details replace them rather than add to them, and an existing mapping row is
    ''' reused. The caller must pass a header whose details belong to that attribute, because the
    ''' header's own ProductAttributeId is never read here.
    ''' </summary>
    Public Sub AddAttributetoProductWorker(ByVal tmpProductID As Integer, ByVal tmpProductAttributeId As Integer, ByVal tmpQuaneRexAttrHeaderId As Integer)
        'insert new mapping for the product and attributeid
        Dim tmpProductAttributeMappings As List(Of DAL.Product_ProductAttribute_Mapping)
        ' Gets this product's mappings for the attribute, usually zero or one row, so their values
        ' can be removed by mapping Id.
        tmpProductAttributeMappings = svcAttributes.Get_PVAVMapByProductIdandProductAttributeId(tmpProductID, tmpProductAttributeId)
        Dim tmpQuaneRexAttrHeader_ProductVariant_Mapping As DAL.QuaneRexAttrHeader_ProductVariant_Mapping
        Dim tmpQuaneRexAttrDetails As List(Of DAL.QuaneRexAttrDetail)
        For Each tmpProductAttrMap In tmpProductAttributeMappings
            'delete the mapping first because of fk constraint to productattribute productid
            'if we want to rename the product there isn't a problem because the fk constraint is with ProductAttributemappingID
            Dim tmpPAMID = tmpProductAttrMap.Id
            ' Only the values are deleted here. The mapping row stays so its Id can be reused
            ' further down.
            svcAttributes.DeleteProductAttributeValuesByProductAttributeMappingId(tmpPAMID)
        Next
        'get the the data for a product attribute
        Dim tmpProduct_Attribute = svcAttributes.Get_PVAVMapByProductAttributeId(tmpProductAttributeId)
        ' These defaults are used when no product has a mapping for this attribute: an empty
        ' prompt, required, control type 1, display order 1 and an empty default value.
        Dim tmpAttributeTextPrompt As String = ""
        Dim tmpAttributeIsRequired As Boolean = True
        Dim tmpAttributeControlTypeId As Integer = 1
        Dim tmpAttributeDisplayOrder As Integer = 1
        Dim tmpAttributeDefaultValue As String = ""
        ' The rows can belong to any product that uses this attribute. The last row overwrites
        ' earlier ones, so a new mapping copies its prompt, required flag, control type, order and
        ' default value from that last product.
        For Each tmpProductAttribute In tmpProduct_Attribute
            tmpAttributeTextPrompt = tmpProductAttribute.TextPrompt
            tmpAttributeIsRequired = tmpProductAttribute.IsRequired
            tmpAttributeControlTypeId = tmpProductAttribute.AttributeControlTypeId
            tmpAttributeDisplayOrder = tmpProductAttribute.DisplayOrder
            tmpAttributeDefaultValue = tmpProductAttribute.DefaultValue
        Next
        Dim tmpProduct_ProductVariantMapping As List(Of DAL.Product_ProductAttribute_Mapping)
        ' This is queried again after the value deletes. Only values were removed, so the same
        ' mappings come back, and with several rows the last Id is the one used.
        tmpProduct_ProductVariantMapping = svcAttributes.Get_PVAVMapByProductIdandProductAttributeId(tmpProductID, tmpProductAttributeId)
        Dim tmpSavedPAMID As Integer = 0
        If tmpProduct_ProductVariantMapping.Count > 0 Then
            'if we have a mapping then we want of that id...because we deleted it
            For Each tmpPVMap In tmpProduct_ProductVariantMapping
                tmpSavedPAMID = tmpPVMap.Id
            Next
        Else
            ' This is the first use of the attribute on this product, so a mapping is built from
            ' the copied settings, and the insert returns its new Id.
            Dim tmpNewPVMap As New DAL.Product_ProductAttribute_Mapping
            With tmpNewPVMap
                .ProductId = tmpProductID
                .ProductAttributeId = tmpProductAttributeId
                .TextPrompt = tmpAttributeTextPrompt
                .IsRequired = tmpAttributeIsRequired
                .AttributeControlTypeId = tmpAttributeControlTypeId
                .DisplayOrder = tmpAttributeDisplayOrder
                .DefaultValue = tmpAttributeDefaultValue
            End With
            tmpSavedPAMID = svcAttributes.InsertProduct_ProductAttribute_Mapping(tmpNewPVMap)
        End If
        'create new mapping for all ofthe nopattrdetails
        tmpQuaneRexAttrDetails = svcQuaneRexAttr.GetAllAttrDetailByHeaderId(tmpQuaneRexAttrHeaderId)
        ' Creates one value per group detail in the order the details come back. A group with no
        ' details leaves the mapping with no values. Each new value is linked to its source detail
        ' so group deletes can find it later.
        For Each tmpNopAttrDetail In tmpQuaneRexAttrDetails
            Dim newPAV As New DAL.ProductAttributeValue
            newPAV.ProductAttributeMappingId = tmpSavedPAMID
            newPAV.DisplayOrder = tmpNopAttrDetail.DisplayOrder
            newPAV.IsPreSelected = tmpNopAttrDetail.IsPreSelected
            newPAV.Name = tmpNopAttrDetail.Name
            newPAV.PriceAdjustment = tmpNopAttrDetail.PriceAdjustment
            newPAV.WeightAdjustment = tmpNopAttrDetail.WeightAdjustment
            newPAV.ColorSquaresRgb = tmpNopAttrDetail.ColorSquaresRgb
            ' The new value Id is needed for the detail-to-value link row written next.
            Dim tmpSavedPAVId As Integer = svcAttributes.InsertProductAttributeValue(newPAV)
            Dim QuaneRexAttrDetail_PVAV_Mapping As New DAL.QuaneRexAttrDetail_PVAV_Mapping
            QuaneRexAttrDetail_PVAV_Mapping.fkPVAVId = tmpSavedPAVId
            QuaneRexAttrDetail_PVAV_Mapping.fkQuaneRexAttrDetailId = tmpNopAttrDetail.Id
            svcQuaneRexAttr.InsertNewAttrDetail_PVAV_Mapping(QuaneRexAttrDetail_PVAV_Mapping)
        Next
        'create a quanerexattrheader_productvariant_mapping
        tmpQuaneRexAttrHeader_ProductVariant_Mapping = New DAL.QuaneRexAttrHeader_ProductVariant_Mapping
        ' fkProductVariantId holds the product Id, the same convention the import uses. Each call
        ' adds a new link row without looking for an existing one.
        tmpQuaneRexAttrHeader_ProductVariant_Mapping.fkQuaneRexAttrHeaderId = tmpQuaneRexAttrHeaderId
        tmpQuaneRexAttrHeader_ProductVariant_Mapping.fkProductVariantId = tmpProductID
        svcQuaneRexAttr.InsertNewAttrHeader_ProductVariant_Mapping(tmpQuaneRexAttrHeader_ProductVariant_Mapping)

    End Sub
    ''' <summary>
    ''' Empties all four group tables in this order: detail-to-value links, header-to-product links,
    ''' details, then headers. Rows that point at a detail or header go before what they point at.
    ''' Product mappings and values are not touched.
    ''' </summary>
    Private Sub DeleteQuaneRexAttrs()
        svcQuaneRexAttr.DeleteAttrDetailPVAVMapping_All()
        svcQuaneRexAttr.DeleteAttrHeaderProductVariantMapping_All()
        svcQuaneRexAttr.DeleteAttrDetailAll()
        svcQuaneRexAttr.DeleteAttrHeaderAll()
    End Sub
    ''' <summary>
    ''' Removes attribute tmpAttributeId from a product: for each matching mapping, first its
    ''' values, then the mapping, then the group link rows through DeleteQuaneRexTableEntries. If
    ''' there is no mapping, nothing is deleted, and that includes the group rows.
    ''' </summary>
    Private Sub DeleteMappingForProductandAttributeWorker(ByVal tmpProductID As Integer, ByVal tmpAttributeId As Integer)
        Dim tmpProductAttributeMappings As List(Of DAL.Product_ProductAttribute_Mapping)
        tmpProductAttributeMappings = svcAttributes.Get_PVAVMapByProductIdandProductAttributeId(tmpProductID, tmpAttributeId)
        If tmpProductAttributeMappings.Count > 0 Then
            Dim tmpProductAttributeMappingId As Integer
            For Each tmpProductAttrMap In tmpProductAttributeMappings
                tmpProductAttributeMappingId = tmpProductAttrMap.Id
                'delete the attrvalues with the this productattributemappingid
                svcAttributes.DeleteProductAttributeValuesByProductAttributeMappingId(tmpProductAttributeMappingId)

                ' The mapping is removed only after its values, because the values refer to it by
                ' ProductAttributeMappingId.
                svcAttributes.DeleteProduct_ProductAttribute_MappingById(tmpProductAttributeMappingId)
                'we need to delete them all tables also
                svcQuaneRexAttr.DeleteQuaneRexTableEntries(tmpAttributeId, tmpProductID)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Fills the search mode list with five localised texts for frmMDI.LanguageCode. Their order
    ''' matches the branches in cmbSearchBy_SelectedIndexChanged, which compares the selected text
    ''' with the same lookups. Setting SelectedIndex to 0 raises SelectedIndexChanged, so the first
    ''' mode's controls are set up at once.
    ''' </summary>
    Public Sub PopulateSearchCriteria()
        cmbSearchBy.Items.Add(QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1"))
        cmbSearchBy.Items.Add(QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2"))
        cmbSearchBy.Items.Add(QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3"))
        cmbSearchBy.Items.Add(QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4"))
        cmbSearchBy.Items.Add(QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5"))
        cmbSearchBy.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' The first three modes show the free-text box. Category and manufacturer show a pick list
    ''' instead. The choice is made by comparing texts, so if two lookups return the same text, the
    ''' earlier branch always wins. The search text and both background colours are reset on every
    ''' change.
    ''' </summary>
    Private Sub cmbSearchBy_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSearchBy.SelectedIndexChanged
        txtSearchBy.Text = ""
        cmbSearchCriteria.BackColor = Color.White
        txtSearchBy.BackColor = Color.White
        If cmbSearchBy.SelectedItem = QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby1") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby2") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby3") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby4") Then
            'category
            cmbSearchCriteria.Items.Clear()
            ' Clears any text left in the list from the previous mode before it is rebuilt.
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            Dim tmpCategories As List(Of DAL.Category)
            ' Only active categories are offered, in the order the service returns them.
            tmpCategories = svcCategory.GetDataOrderByActiveOnly
            Dim tmpName As Object
            For Each tmpCategory In tmpCategories
                ' VB treats a Nothing string as equal to "", so top-level categories with a null
                ' or empty parent show their bare name. Others show something like "Shirts (Men)".
                If tmpCategory.ParentCategoryName = "" Then
                    tmpName = tmpCategory.Name
                Else
                    tmpName = tmpCategory.Name & " (" & tmpCategory.ParentCategoryName & ")"
                End If
                ' Each entry carries the category Id together with its display text.
                cmbSearchCriteria.Items.Add(New ComboBoxItem(tmpName, tmpCategory.Id))
            Next
            'bind it with the combobox
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        ElseIf cmbSearchBy.SelectedItem = QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5") Then
            'manufacturer
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            Dim tmpManuf As List(Of DAL.Manufacturer)
            ' Only active manufacturers are listed, each with its Id, in the same way as
            ' categories.
            tmpManuf = svcLookup.GetManufacturerActiveOnly

            For Each tmpMan In tmpManuf
                cmbSearchCriteria.Items.Add(New ComboBoxItem(tmpMan.Name, tmpMan.Id))
            Next
            'bind it with the combobox
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        End If
    End Sub

    ''' <summary>
    ''' Inserts a new attribute using the name and description text boxes. The same object is then
    ''' put at the top of bsAttributes, so it appears first without reloading the list.
    ''' </summary>
    Private Sub btnAddAttrSave_Click(sender As Object, e As EventArgs) Handles btnAddAttrSave.Click
        'add to ProductAttribute table
        Dim newProductAttribute As New DAL.ProductAttribute
        newProductAttribute.Name = txtAddNewAttribute.Text
        newProductAttribute.Description = txtAddNewAttributeDesc.Text
        svcAttributes.InsertAttribute(newProductAttribute)
        'add to bsAttributes
        Panel1.Visible = False
        bsAttributes.Insert(0, newProductAttribute)
    End Sub
    Private Sub btnAddAttrClose_Click(sender As Object, e As EventArgs) Handles btnAddAttrClose.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Runs the "Normal" product search again without clearing the grid first, unlike
    ''' btnGetProducts_Click.
    ''' </summary>
    Private Sub btnGvProductsRefresh_Click(sender As Object, e As EventArgs) Handles btnGvProductsRefresh.Click
        BindGVProduct("Normal")
    End Sub

    ''' <summary>
    ''' Imports every product's current options as groups. lblPVID is reset before the prompt, so it
    ''' reads "0" even when the user cancels. On OK, all existing group data is wiped first, so each
    ''' run rebuilds the groups from scratch rather than adding to them.
    ''' </summary>
    Private Sub btnLoadExisting_Click_1(sender As Object, e As EventArgs) Handles btnLoadExisting.Click
        lblPVID.Text = "0"
        Dim result As DialogResult = MessageBox.Show(QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm5"), QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92"), MessageBoxButtons.OKCancel)
        If (result = DialogResult.OK) Then
            DeleteQuaneRexAttrs()

            Dim tmpProducts As List(Of DAL.Product)

            ' Gets products that have attributes. The arguments False and " " are passed as they
            ' stand.
            tmpProducts = svcProduct.GetProductNameandSkuOnlyWithAttributes(False, " ")
            Dim tmpProduct_ProductAttributes As List(Of DAL.Product_ProductAttribute_Mapping)
            Dim tmpNewQuaneRexAttrHeader As DAL.QuaneRexAttrHeader
            Dim tmpNewQuaneRexAttrHeader_ProductVariant_Mapping As DAL.QuaneRexAttrHeader_ProductVariant_Mapping
            Dim newQuaneRexHeaderID As Integer
            Dim tmpProduct_productAttributeNames As List(Of DAL.ProductAttribute)
            For Each tmpProduct In tmpProducts
                ' Each attribute mapping of the product becomes its own group.
                tmpProduct_ProductAttributes = svcAttributes.Get_PVAVMapByProductId(tmpProduct.Id)
                For Each tmpPVMap In tmpProduct_ProductAttributes
                    tmpProduct_productAttributeNames = svcAttributes.GetAttributesById(tmpPVMap.ProductAttributeId)
                    Dim tmpAttributeName As String = ""
                    ' If several rows come back, the last name wins. If none do, the name stays
                    ' empty and the group name ends in "()".
                    For Each tmpPAName In tmpProduct_productAttributeNames
                        tmpAttributeName = tmpPAName.Name
                    Next
                    'insert a new quanerexattrheader
                    tmpNewQuaneRexAttrHeader = New DAL.QuaneRexAttrHeader
                    tmpNewQuaneRexAttrHeader.ProductAttributeId = tmpPVMap.ProductAttributeId
                    ' For product "Tee", Sku "T1" and attribute "Size", this gives the group name
                    ' "Tee (T1)(Size)".
                    tmpNewQuaneRexAttrHeader.GroupName = tmpProduct.Name & " (" & tmpProduct.Sku & ")(" & tmpAttributeName & ")"
                    tmpNewQuaneRexAttrHeader.crdate = Now
                    ' The returned header Id is used by both the header-to-product link and every
                    ' detail below.
                    newQuaneRexHeaderID = svcQuaneRexAttr.InsertNewAttrHeader(tmpNewQuaneRexAttrHeader)
                    'insert a new mapping of quanerexattrheader to productvariant
                    tmpNewQuaneRexAttrHeader_ProductVariant_Mapping = New DAL.QuaneRexAttrHeader_ProductVariant_Mapping
                    tmpNewQuaneRexAttrHeader_ProductVariant_Mapping.fkProductVariantId = tmpProduct.Id
                    tmpNewQuaneRexAttrHeader_ProductVariant_Mapping.fkQuaneRexAttrHeaderId = newQuaneRexHeaderID
                    svcQuaneRexAttr.InsertNewAttrHeader_ProductVariant_Mapping(tmpNewQuaneRexAttrHeader_ProductVariant_Mapping)
                    'now add quanerexdetails
                    Dim tmpAttributeValues As List(Of DAL.ProductAttributeValue)
                    ' The mapping's values become the group's details. Each detail is linked back
                    ' to the value it was copied from through fkPVAVId, so the group and the
                    ' product start out tied together.
                    tmpAttributeValues = svcAttributes.Get_ProductAttributeValueByProductAttributeMappingId(tmpPVMap.Id)
                    Dim tmpNewQuaneRexDetail As DAL.QuaneRexAttrDetail
                    Dim tmpNewAttrdetail_PVAV_Mapping As DAL.QuaneRexAttrDetail_PVAV_Mapping
                    Dim tmpNewAttrDetailId As Integer
                    For Each tmpAttrValue In tmpAttributeValues
                        tmpNewQuaneRexDetail = New DAL.QuaneRexAttrDetail
                        tmpNewQuaneRexDetail.fkQuaneRexAttrHeaderId = newQuaneRexHeaderID
                        tmpNewQuaneRexDetail.Name = tmpAttrValue.Name
                        tmpNewQuaneRexDetail.DisplayOrder = tmpAttrValue.DisplayOrder
                        tmpNewQuaneRexDetail.IsPreSelected = tmpAttrValue.IsPreSelected
                        tmpNewQuaneRexDetail.PriceAdjustment = tmpAttrValue.PriceAdjustment
                        tmpNewQuaneRexDetail.WeightAdjustment = tmpAttrValue.WeightAdjustment
                        tmpNewQuaneRexDetail.ColorSquaresRgb = tmpAttrValue.ColorSquaresRgb
                        tmpNewAttrDetailId = svcQuaneRexAttr.InsertNewAttrDetail(tmpNewQuaneRexDetail)
                        tmpNewAttrdetail_PVAV_Mapping = New DAL.QuaneRexAttrDetail_PVAV_Mapping
                        tmpNewAttrdetail_PVAV_Mapping.fkQuaneRexAttrDetailId = tmpNewAttrDetailId
                        tmpNewAttrdetail_PVAV_Mapping.fkPVAVId = tmpAttrValue.Id
                        svcQuaneRexAttr.InsertNewAttrDetail_PVAV_Mapping(tmpNewAttrdetail_PVAV_Mapping)
                    Next
                Next
            Next
            ' Shows all groups after the import.
            BindGVProduct2("All", 0)
        End If
    End Sub
    ''' <summary>
    ''' Wipes only the group tables after confirmation, then lists all groups (now none). Products
    ''' keep their attribute mappings and values.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim result As DialogResult = MessageBox.Show(QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm6"), QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92"), MessageBoxButtons.OKCancel)
        If (result = DialogResult.OK) Then
            'this is so we have a way to delete out data that was loaded before the fix
            DeleteQuaneRexAttrs()
            BindGVProduct2("All", 0)
            lblPVID.Text = "0"
        End If
    End Sub
    ''' <summary>
    ''' Does the same import as btnLoadExisting_Click_1 but with no prompt, no wipe of existing
    ''' groups and no grid refresh. Running it over existing groups adds another header per mapping.
    ''' It carries no Handles clause.
    ''' </summary>
    Private Sub btnLoadExisting_Click(sender As Object, e As EventArgs)

        Dim tmpProducts As List(Of DAL.Product)

        tmpProducts = svcProduct.GetProductNameandSkuOnlyWithAttributes(False, " ")
        Dim tmpProduct_ProductAttributes As List(Of DAL.Product_ProductAttribute_Mapping)
        Dim tmpNewQuaneRexAttrHeader As DAL.QuaneRexAttrHeader
        Dim tmpNewQuaneRexAttrHeader_ProductVariant_Mapping As DAL.QuaneRexAttrHeader_ProductVariant_Mapping
        Dim newQuaneRexHeaderID As Integer
        Dim tmpProduct_productAttributeNames As List(Of DAL.ProductAttribute)
        For Each tmpProduct In tmpProducts
            tmpProduct_ProductAttributes = svcAttributes.Get_PVAVMapByProductId(tmpProduct.Id)
            For Each tmpPVMap In tmpProduct_ProductAttributes
                tmpProduct_productAttributeNames = svcAttributes.GetAttributesById(tmpPVMap.ProductAttributeId)
                Dim tmpAttributeName As String = ""
                For Each tmpPAName In tmpProduct_productAttributeNames
                    tmpAttributeName = tmpPAName.Name
                Next
                'insert a new quanerexattrheader
                tmpNewQuaneRexAttrHeader = New DAL.QuaneRexAttrHeader
                tmpNewQuaneRexAttrHeader.ProductAttributeId = tmpPVMap.ProductAttributeId
                tmpNewQuaneRexAttrHeader.GroupName = tmpProduct.Name & " (" & tmpProduct.Sku & ")(" & tmpAttributeName & ")"
                tmpNewQuaneRexAttrHeader.crdate = Now
                newQuaneRexHeaderID = svcQuaneRexAttr.InsertNewAttrHeader(tmpNewQuaneRexAttrHeader)
                'insert a new mapping of quanerexattrheader to productvariant
                tmpNewQuaneRexAttrHeader_ProductVariant_Mapping = New DAL.QuaneRexAttrHeader_ProductVariant_Mapping
                tmpNewQuaneRexAttrHeader_ProductVariant_Mapping.fkProductVariantId = tmpProduct.Id
                tmpNewQuaneRexAttrHeader_ProductVariant_Mapping.fkQuaneRexAttrHeaderId = newQuaneRexHeaderID
                svcQuaneRexAttr.InsertNewAttrHeader_ProductVariant_Mapping(tmpNewQuaneRexAttrHeader_ProductVariant_Mapping)
                'now add quanerexdetails
                Dim tmpAttributeValues As List(Of DAL.ProductAttributeValue)
                tmpAttributeValues = svcAttributes.Get_ProductAttributeValueByProductAttributeMappingId(tmpPVMap.Id)
                Dim tmpNewQuaneRexDetail As DAL.QuaneRexAttrDetail
                Dim tmpNewAttrdetail_PVAV_Mapping As DAL.QuaneRexAttrDetail_PVAV_Mapping
                Dim tmpNewAttrDetailId As Integer
                For Each tmpAttrValue In tmpAttributeValues
                    tmpNewQuaneRexDetail = New DAL.QuaneRexAttrDetail
                    tmpNewQuaneRexDetail.fkQuaneRexAttrHeaderId = newQuaneRexHeaderID
                    tmpNewQuaneRexDetail.Name = tmpAttrValue.Name
                    tmpNewQuaneRexDetail.DisplayOrder = tmpAttrValue.DisplayOrder
                    tmpNewQuaneRexDetail.IsPreSelected = tmpAttrValue.IsPreSelected
                    tmpNewQuaneRexDetail.PriceAdjustment = tmpAttrValue.PriceAdjustment
                    tmpNewQuaneRexDetail.WeightAdjustment = tmpAttrValue.WeightAdjustment
                    tmpNewQuaneRexDetail.ColorSquaresRgb = tmpAttrValue.ColorSquaresRgb
                    tmpNewAttrDetailId = svcQuaneRexAttr.InsertNewAttrDetail(tmpNewQuaneRexDetail)
                    tmpNewAttrdetail_PVAV_Mapping = New DAL.QuaneRexAttrDetail_PVAV_Mapping
                    tmpNewAttrdetail_PVAV_Mapping.fkQuaneRexAttrDetailId = tmpNewAttrDetailId
                    tmpNewAttrdetail_PVAV_Mapping.fkPVAVId = tmpAttrValue.Id
                    svcQuaneRexAttr.InsertNewAttrDetail_PVAV_Mapping(tmpNewAttrdetail_PVAV_Mapping)
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' Clears the grid before running the "Normal" product search.
    ''' </summary>
    Private Sub btnGetProducts_Click(sender As Object, e As EventArgs) Handles btnGetProducts.Click
        ClearDatagrid()
        BindGVProduct("Normal")
    End Sub

    ''' <summary>
    ''' Lists the groups that match the search ("BySearch") and resets lblPVID.
    ''' </summary>
    Private Sub btnGetGroups_Click(sender As Object, e As EventArgs) Handles btnGetGroups.Click
        lblPVID.Text = "0"

        BindGVProduct2("BySearch", 0)
    End Sub
    ''' <summary>
    ''' Lists every group and resets lblPVID.
    ''' </summary>
    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        BindGVProduct2("All", 0)
        lblPVID.Text = "0"
    End Sub

    ''' <summary>
    ''' Deletes by the level of each selected row. Level 1 (a product) removes every attribute that
    ''' any of its linked groups refers to. Level 2 removes one attribute from its parent product.
    ''' Level 4 only shows a message. The confirmation appears only when the first level 1 row is
    ''' reached, so level 2 rows handled before it are already deleted without asking. Cancelling
    ''' stops the rest of the loop.
    ''' </summary>
    Private Sub btnGvProductsDelete_Click(sender As Object, e As EventArgs) Handles btnGvProductsDelete.Click
        Dim tmpproductId As Integer = 0
        Dim tmpNameChanged As Boolean = False
        Dim tmpClickedOnOK As Boolean = False

        ' tmpClickedOnOK keeps the prompt to at most one per click, however many product rows are
        ' selected.
        For Each RadGridViewRowInfo In Me.gvProducts.SelectedRows
            If RadGridViewRowInfo.HierarchyLevel = 1 Then
                If tmpClickedOnOK = False Then
                    Dim result As DialogResult = MessageBox.Show(QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm7"), QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92"), MessageBoxButtons.OKCancel)
                    If (result = DialogResult.OK) Then
                        tmpClickedOnOK = True
                    Else
                        Exit For
                    End If
                End If
                Dim tmpAttrHeaderId As Integer = 0
                Dim tmpSelectedProductID As Integer = 0
                ' Looks up the product from the row's Id cell. The result is a list, so no match
                ' removes nothing and several matches are each processed.
                Dim tmpProducts = svcProduct.GetProductDataById(DirectCast(RadGridViewRowInfo, GridViewHierarchyRowInfo).Cells("Id").Value)
                For Each tmpProduct In tmpProducts
                    Dim tmpProductId2 As Integer = tmpProduct.Id
                    Dim tmpQuanerexattrheader_productvariant_mapping = svcQuaneRexAttr.GetAllAttrHeader_ProductVariant_Mapping_ByfkProductVariantId(tmpProductId2)
                    For Each tmpHeader_ProductVariant In tmpQuanerexattrheader_productvariant_mapping
                        Dim tmpQuaneRexAttrHeaderId As Integer = tmpHeader_ProductVariant.fkQuaneRexAttrHeaderId
                        Dim tmpquanerexattrheaders = svcQuaneRexAttr.GetAllAttrHeaderById(tmpQuaneRexAttrHeaderId)
                        For Each tmpQuaneRexAttrHeader In tmpquanerexattrheaders
                            ' Each linked group names the attribute to strip from the product, so
                            ' a product carrying two groups loses both attributes.
                            Dim tmpProductHeaderAttributeId As Integer = tmpQuaneRexAttrHeader.ProductAttributeId
                            DeleteMappingForProductandAttributeWorker(tmpProductId2, tmpProductHeaderAttributeId)
                        Next
                    Next
                Next
                tmpNameChanged = True
            ElseIf RadGridViewRowInfo.HierarchyLevel = 2 Then
                ' The parent of a level 2 row is the product row, and its Id cell gives the
                ' product.
                tmpproductId = DirectCast(DirectCast(RadGridViewRowInfo, GridViewHierarchyRowInfo).Parent, GridViewHierarchyRowInfo).Cells("Id").Value
                ' The attribute Id passes through the label's Text and is converted back to
                ' Integer when passed on. A non-numeric cell would fail that conversion.
                lblProductGridSelectedAttributeId.Text = RadGridViewRowInfo.Cells("attrId").Value
                DeleteMappingForProductandAttributeWorker(tmpproductId, lblProductGridSelectedAttributeId.Text)
                tmpNameChanged = True
            ElseIf RadGridViewRowInfo.HierarchyLevel = 4 Then

                MessageBox.Show(QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm9"), QuaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92"))
            End If
            ' Runs for every selected row. Level 1 and level 4 rows leave it at 0 or at the
            ' product of an earlier level 2 row.
            lblPVID.Text = tmpproductId
        Next
        ' The product grid is reloaded only when at least one row caused a delete.
        If tmpNameChanged = True Then
            BindGVProduct("Normal")
        End If
    End Sub
End Class
