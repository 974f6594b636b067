' Event handlers for a product-variant attribute screen. They drive a search bar, a panel for
' adding attributes, a hierarchical product grid with deletion, a panel for attribute control
' settings, and a bulk copy of existing product attribute data into header/detail records. All
' reads and writes go through the service objects (svcProduct, svcAttributes, svcQuaneRexAttr,
' svcCategory, svcLookup), and the grids are rebuilt afterwards through BindGVProduct or
' BindGVProduct2. Hidden labels carry state between handlers: lblPVID holds the current variant id
' as text, and lblProductAttributeId names the attribute whose settings the element panel loads
' and saves. btnManageElements fills that panel from the first mapping found, and
' btnManageElementsSave then writes the edited values to every mapping of the attribute.
Imports QuaneRex.DAL
Imports System.Windows.Forms
Imports QuaneRex.BAL
Imports Telerik.WinControls.UI

Partial Public Class frmVariants
    Inherits frmCommon

    ''' <summary>
    ''' Switches the search input to match the chosen option. The selection is compared against
    ''' localized texts from ClsLanguages, so the match follows the current frmMDI.LanguageCode.
    ''' Options 1 to 3 use the free-text box. Options 4 and 5 hide it and fill cmbSearchCriteria
    ''' with selectable items.
    ''' </summary>
    Private Sub cmbSearchBy_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbSearchBy.SelectedIndexChanged
        ' Clears the old search text and resets both inputs to a white background before the new
        ' option's controls are shown.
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
            ' Category option: the criteria list is cleared first so repeated selections do not
            ' add duplicate items.
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            Dim myGroupCats As List(Of Category) = svcCategory.GetDataOrderByActiveOnly()
            Dim strName As Object
            For Each n As Category In myGroupCats
                ' A category with a parent is shown with the parent in brackets, e.g. Name
                ' "Shirts" with parent "Clothing" gives "Shirts (Clothing)". The item value is the
                ' category Id as text.
                If Not n.ParentCategoryName = "" Then
                    strName = n.Name + " (" + n.ParentCategoryName + ")"
                Else
                    strName = n.Name
                End If
                cmbSearchCriteria.Items.Add(New ComboBoxItem(CStr(strName), CStr(n.Id)))
            Next n
            ' Each ComboBoxItem exposes Display and Value, so the list shows the name and keeps
            ' the Id as the value.
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.LanguageCode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            ' Manufacturer option: only active manufacturers are listed, showing the name with the
            ' Id as the value.
            Dim myGroupCats As List(Of Manufacturer) = svcLookup.GetManufacturerActiveOnly()
            For Each n As Manufacturer In myGroupCats
                cmbSearchCriteria.Items.Add(New ComboBoxItem(n.Name, CStr(n.Id)))
            Next n
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        End If
    End Sub

    ''' <summary>
    ''' Saves the attribute typed in the add panel, closes the panel, and puts the new object at
    ''' index 0 of bsAttributes so it appears first without reloading the list.
    ''' </summary>
    Private Sub btnAddAttrSave_Click(sender As System.Object, e As System.EventArgs) Handles btnAddAttrSave.Click

        Dim pa As New ProductAttribute
        pa.Name = txtAddNewAttribute.Text
        pa.Description = txtAddNewAttributeDesc.Text
        svcAttributes.InsertAttribute(pa)

        Panel1.Visible = False
        bsAttributes.Insert(0, pa)
    End Sub

    Private Sub btnAddAttrClose_Click(sender As System.Object, e As System.EventArgs) Handles btnAddAttrClose.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Rebinds the product grid in "Normal" mode without clearing it first, unlike btnGetProducts.
    ''' </summary>
    Private Sub btnGvProductsRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btnGvProductsRefresh.Click
        BindGVProduct("Normal")
    End Sub

    ''' <summary>
    ''' Rebuilds all header/detail attribute records from the current product data, after
    ''' confirmation. lblPVID is reset to "0" even if the user cancels.
    ''' </summary>
    Private Sub btnLoadExisting_Click_1(sender As System.Object, e As System.EventArgs) Handles btnLoadExisting.Click
        Me.lblPVID.Text = "0"
        Dim dlgConfirm As System.Windows.Forms.DialogResult
        dlgConfirm = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm5", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92", ""), MessageBoxButtons.OKCancel)
        If dlgConfirm = System.Windows.Forms.DialogResult.OK Then
            ' Existing records are removed before the copy so that each run starts empty and does
            ' not add a second set of headers.
            DeleteQuaneRexAttrs()
            Dim pc As List(Of Product) = svcProduct.GetProductNameandSkuOnlyWithAttributes(False, " ")
            For Each p As Product In pc
                ' One header is created for each attribute mapping of each product variant.
                Dim pvam As List(Of ProductVariant_ProductAttribute_Mapping) = svcAttributes.Get_PVAVMapByProductVariantId(p.ProductVariantId)
                For Each pvaM1 As ProductVariant_ProductAttribute_Mapping In pvam
                    Dim pa As List(Of ProductAttribute) = svcAttributes.GetAttributesById(pvaM1.ProductAttributeId)
                    Dim attrName As String
                    attrName = ""
                    ' If several attributes come back, the name of the last one is used; if none
                    ' do, attrName stays empty.
                    For Each P1 As ProductAttribute In pa
                        attrName = P1.Name
                    Next P1
                    Dim h As New QuaneRex.DAL.QuaneRexAttrHeader
                    h.ProductAttributeId = pvaM1.ProductAttributeId
                    ' Example: product "Mug", Sku "M-01", attribute "Color" gives the group name
                    ' "Mug (M-01)(Color)".
                    h.GroupName = p.Name + " (" + p.Sku + ")(" + attrName + ")"
                    h.crdate = Now
                    Dim fkQuaneRexAttrHeaderId As Integer
                    ' The returned header id links the variant mapping and every detail row below,
                    ' so the header must be inserted first.
                    fkQuaneRexAttrHeaderId = svcQuaneRexAttr.InsertNewAttrHeader(h)

                    Dim hpvM As New QuaneRexAttrHeader_ProductVariant_Mapping
                    hpvM.fkProductVariantId = p.ProductVariantId
                    hpvM.fkQuaneRexAttrHeaderId = fkQuaneRexAttrHeaderId
                    svcQuaneRexAttr.InsertNewAttrHeader_ProductVariant_Mapping(hpvM)


                    ' Each attribute value under this mapping becomes one detail row, copying
                    ' name, order, preselection and the price and weight adjustments.
                    Dim pvavc As List(Of ProductVariantAttributeValue) = svcAttributes.Get_ProductVariantAttributeValueByProductVariantAttributeId(pvaM1.Id)

                    For Each pvav As ProductVariantAttributeValue In pvavc
                        Dim ad As New QuaneRexAttrDetail
                        ad.fkQuaneRexAttrHeaderId = fkQuaneRexAttrHeaderId
                        ad.Name = pvav.Name
                        ad.DisplayOrder = pvav.DisplayOrder
                        ad.IsPreSelected = pvav.IsPreSelected
                        ad.PriceAdjustment = pvav.PriceAdjustment
                        ad.WeightAdjustment = pvav.WeightAdjustment
                        Dim addetailId As Integer
                        ' The new detail id is what links the detail back to its source attribute
                        ' value in the mapping inserted next.
                        addetailId = svcQuaneRexAttr.InsertNewAttrDetail(ad)


                        Dim admapPvav As New QuaneRexAttrDetail_PVAV_Mapping
                        admapPvav.fkQuaneRexAttrDetailId = addetailId
                        admapPvav.fkPVAVId = pvav.Id
                        svcQuaneRexAttr.InsertNewAttrDetail_PVAV_Mapping(admapPvav)
                    Next pvav
                Next pvaM1
            Next p
            ' After the copy, all groups are shown and no variant is selected.
            BindGVProduct2("All", 0)
        End If
    End Sub

    ''' <summary>
    ''' Deletes all header/detail attribute records after confirmation, then shows the now-empty
    ''' group list and clears the selected variant.
    ''' </summary>
    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        Dim dlgConfirm As System.Windows.Forms.DialogResult
        dlgConfirm = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm6", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92", ""), MessageBoxButtons.OKCancel)
        If dlgConfirm = System.Windows.Forms.DialogResult.OK Then
            DeleteQuaneRexAttrs()
            BindGVProduct2("All", 0)
            Me.lblPVID.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Performs the same copy as btnLoadExisting_Click_1, but with no confirmation, no prior
    ''' deletion and no grid rebind afterwards.
    ''' </summary>
    Private Sub btnLoadExisting_Click(sender As System.Object, e As System.EventArgs)
        Dim pc As List(Of Product) = svcProduct.GetProductNameandSkuOnlyWithAttributes(False, " ")
        For Each p As Product In pc
            Dim pvam As List(Of ProductVariant_ProductAttribute_Mapping) = svcAttributes.Get_PVAVMapByProductVariantId(p.ProductVariantId)
            For Each pvaM1 As ProductVariant_ProductAttribute_Mapping In pvam
                Dim pa As List(Of ProductAttribute) = svcAttributes.GetAttributesById(pvaM1.ProductAttributeId)
                Dim attrName As String
                attrName = ""
                For Each P1 As ProductAttribute In pa
                    attrName = P1.Name
                Next P1
                Dim h As New QuaneRex.DAL.QuaneRexAttrHeader
                h.ProductAttributeId = pvaM1.ProductAttributeId
                h.GroupName = p.Name + " (" + p.Sku + ")(" + attrName + ")"
                h.crdate = Now
                Dim fkQuaneRexAttrHeaderId As Integer
                fkQuaneRexAttrHeaderId = svcQuaneRexAttr.InsertNewAttrHeader(h)

                Dim hpvM As New QuaneRexAttrHeader_ProductVariant_Mapping
                hpvM.fkProductVariantId = p.ProductVariantId
                hpvM.fkQuaneRexAttrHeaderId = fkQuaneRexAttrHeaderId
                svcQuaneRexAttr.InsertNewAttrHeader_ProductVariant_Mapping(hpvM)


                Dim pvavc As List(Of ProductVariantAttributeValue) = svcAttributes.Get_ProductVariantAttributeValueByProductVariantAttributeId(pvaM1.Id)

                For Each pvav As ProductVariantAttributeValue In pvavc
                    Dim ad As New QuaneRexAttrDetail
                    ad.fkQuaneRexAttrHeaderId = fkQuaneRexAttrHeaderId
                    ad.Name = pvav.Name
                    ad.DisplayOrder = pvav.DisplayOrder
                    ad.IsPreSelected = pvav.IsPreSelected
                    ad.PriceAdjustment = pvav.PriceAdjustment
                    ad.WeightAdjustment = pvav.WeightAdjustment
                    Dim addetailId As Integer
                    addetailId = svcQuaneRexAttr.InsertNewAttrDetail(ad)


                    Dim admapPvav As New QuaneRexAttrDetail_PVAV_Mapping
                    admapPvav.fkQuaneRexAttrDetailId = addetailId
                    admapPvav.fkPVAVId = pvav.Id
                    svcQuaneRexAttr.InsertNewAttrDetail_PVAV_Mapping(admapPvav)
                Next pvav
            Next pvaM1
        Next p
    End Sub

    ''' <summary>
    ''' Clears the product grid before rebinding it, so old rows do not stay visible.
    ''' </summary>
    Private Sub btnGetProducts_Click(sender As System.Object, e As System.EventArgs) Handles btnGetProducts.Click
        ClearDatagrid()
        BindGVProduct("Normal")
    End Sub

    ''' <summary>
    ''' Lists groups that match the current search and clears the selected variant id.
    ''' </summary>
    Private Sub btnGetGroups_Click(sender As System.Object, e As System.EventArgs) Handles btnGetGroups.Click
        Me.lblPVID.Text = "0"
        BindGVProduct2("BySearch", 0)
    End Sub

    ''' <summary>
    ''' Lists every group and clears the selected variant id.
    ''' </summary>
    Private Sub RadButton1_Click(sender As System.Object, e As System.EventArgs) Handles RadButton1.Click
        BindGVProduct2("All", 0)
        Me.lblPVID.Text = "0"
    End Sub

    ''' <summary>
    ''' Deletes attribute mappings for each selected grid row, and the action depends on the row's
    ''' hierarchy level. Variant rows (level 2) and detail rows (level 4) only show a message. The
    ''' grid is rebound once at the end, and only if something was deleted.
    ''' </summary>
    Private Sub btnGvProductsDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnGvProductsDelete.Click
        Dim VariantId As Integer = 0
        Dim boolRefreshGrid As Boolean = False
        Dim boolConfirmDelete As Boolean = False
        For Each row As GridViewRowInfo In gvProducts.SelectedRows
            If row.HierarchyLevel = 1 Then 'Product selected
                ' Confirmation is asked once, at the first product row. Cancelling leaves the
                ' handler at once, so rows already handled in this loop are not followed by a
                ' refresh.
                If Not boolConfirmDelete Then
                    Dim dlgConfirm As System.Windows.Forms.DialogResult
                    dlgConfirm = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm7", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92", ""), MessageBoxButtons.OKCancel)
                    If dlgConfirm = System.Windows.Forms.DialogResult.OK Then
                        boolConfirmDelete = True
                    Else
                        Exit Sub
                    End If
                End If
                Dim attributeIdx As Integer = 0
                Dim productVariantIdx As Integer = 0
                ' A product row removes every variant/attribute pairing reached through the
                ' product's variants, their header mappings and the headers' ProductAttributeId
                ' values.
                Dim variants As List(Of ProductVariant) = svcProduct.GetAllVariantsByProductID(CType(row, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells("Id").Value())
                For Each pvar As ProductVariant In variants
                    productVariantIdx = pvar.Id
                    Dim adminattrheaderspvms As List(Of QuaneRexAttrHeader_ProductVariant_Mapping) = svcQuaneRexAttr.GetAllAttrHeader_ProductVariant_Mapping_ByfkProductVariantId(productVariantIdx)
                    For Each ahpvm As QuaneRexAttrHeader_ProductVariant_Mapping In adminattrheaderspvms
                        Dim adminattrheaders As List(Of QuaneRexAttrHeader) = svcQuaneRexAttr.GetAllAttrHeaderById(ahpvm.fkQuaneRexAttrHeaderId)
                        For Each ahd As QuaneRexAttrHeader In adminattrheaders
                            attributeIdx = ahd.ProductAttributeId
                            DeleteMappingForProductandAttributeWorker(productVariantIdx, attributeIdx)
                        Next ahd
                    Next ahpvm
                Next pvar
                boolRefreshGrid = True
            ElseIf row.HierarchyLevel = 2 Then
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm8", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92", ""))
            ElseIf row.HierarchyLevel = 3 Then 'Attribute
                ' An attribute row gets its variant id from its parent variant row and its
                ' attribute id from its own attrId cell. The id passes through
                ' lblProductGridSelectedAttributeId before it is converted to an Integer.
                VariantId = CType(CType(row, Telerik.WinControls.UI.GridViewHierarchyRowInfo).Parent(), Telerik.WinControls.UI.GridViewHierarchyRowInfo).Cells("ProductVariantId").Value()
                Me.lblProductGridSelectedAttributeId.Text = row.Cells("attrId").Value()
                DeleteMappingForProductandAttributeWorker(VariantId, CInt(Me.lblProductGridSelectedAttributeId.Text))
                boolRefreshGrid = True
            ElseIf row.HierarchyLevel = 4 Then 'Attribute Detail
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm9", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "attrm92", ""))
            End If
            ' The variant id of the last attribute row handled is stored. If no attribute row was
            ' handled it stays 0.
            Me.lblPVID.Text = VariantId
        Next
        If boolRefreshGrid Then
            BindGVProduct("Normal")
        End If
    End Sub

    ''' <summary>
    ''' Opens the element-settings panel for the attribute in lblProductAttributeId and fills it
    ''' from the attribute's existing mappings.
    ''' </summary>
    Private Sub btnManageElements_Click(sender As System.Object, e As System.EventArgs) Handles btnManageElements.Click

        lblSelectCT.Visible = False

        Dim txtpr As String = ""
        Dim rqr As Boolean = True
        Dim cTypeId As Integer = 0
        Dim displayOrder As Integer = 1

        Me.lblConfirmManageElements.Visible = False
        ' The success text is set in advance but hidden until a save succeeds.
        Me.lblConfirmManageElements.Text = "Your Settings Were Saved Successfully"

        Dim pvams As List(Of ProductVariant_ProductAttribute_Mapping) = svcAttributes.Get_PVAVMapByProductAttributeId(CInt(lblProductAttributeId.Text))
        ' Only the first mapping is read, so its settings stand for all of them. With no mappings
        ' the panel shows defaults: empty prompt, required checked, display order 1 and control
        ' type None.
        If pvams.Count <> 0 Then
            For Each pvam1 As ProductVariant_ProductAttribute_Mapping In pvams
                txtpr = pvam1.TextPrompt
                rqr = pvam1.IsRequired
                cTypeId = pvam1.AttributeControlTypeId
                displayOrder = pvam1.DisplayOrder
                Exit For
            Next
        End If

        Me.txtTextPrompt.Text = txtpr
        Me.txtDisplayOrder.Text = displayOrder
        Me.chkIsRequired.Checked = rqr
        ' Maps the stored control type id to its list entry: 1 dropdown, 2 radio list, 3 checkbox
        ' list, 4 text box, 10 multiline, 20 date picker, and 0 selects the first entry (None).
        ' Any other id leaves the current selection unchanged.
        If cTypeId = "1" Then
            Me.ddControlType.SelectedValue = "DropDown List"
        ElseIf cTypeId = "2" Then
            Me.ddControlType.SelectedValue = "Radio Button List"
        ElseIf cTypeId = "3" Then
            Me.ddControlType.SelectedValue = "Checkbox List"
        ElseIf cTypeId = "4" Then
            Me.ddControlType.SelectedValue = "Text Box"
        ElseIf cTypeId = "10" Then
            Me.ddControlType.SelectedValue = "MultiLine Textbox"
        ElseIf cTypeId = "20" Then
            Me.ddControlType.SelectedValue = "Date Picker"
        ElseIf cTypeId = "0" Then
            Me.ddControlType.SelectedIndex = 0 'None
        End If
        Me.pnlAttributeElements.Visible = True
    End Sub

    ''' <summary>
    ''' Writes the panel's prompt, required flag, control type and display order to every mapping of
    ''' the current attribute. The list index 0 (None) is refused and lblSelectCT is shown instead.
    ''' </summary>
    Private Sub btnManageElementsSave_Click(sender As System.Object, e As System.EventArgs) Handles btnManageElementsSave.Click

        Dim ctId As Integer
        If Not ddControlType.SelectedIndex = 0 Then
            lblSelectCT.Visible = False
            Dim varPAVMs As List(Of ProductVariant_ProductAttribute_Mapping) = svcAttributes.Get_PVAVMapByProductAttributeId(CInt(Me.lblProductAttributeId.Text))
            ' An attribute with no product mappings has nothing to update, so the user is told to
            ' relate it to a product first.
            If varPAVMs.Count > 0 Then
                For Each itm As ProductVariant_ProductAttribute_Mapping In varPAVMs
                    ' Converts the chosen list text back to the control type id, the reverse of
                    ' the mapping used when the panel was loaded.
                    If ddControlType.SelectedItem.Text = "DropDown List" Then
                        ctId = CType("1", Integer) 'Dropdownlist
                    ElseIf ddControlType.SelectedItem.Text = "Radio Button List" Then
                        ctId = CType("2", Integer) 'Radiobuttonlist
                    ElseIf ddControlType.SelectedItem.Text = "Checkbox List" Then
                        ctId = CType("3", Integer) 'Checkboxlist
                    ElseIf ddControlType.SelectedItem.Text = "Text Box" Then
                        ctId = CType("4", Integer) 'Textbox
                    ElseIf ddControlType.SelectedItem.Text = "MultiLine Textbox" Then
                        ctId = CType("10", Integer) 'Multilinetextbox
                    ElseIf ddControlType.SelectedItem.Text = "Date Picker" Then
                        ctId = CType("20", Integer) 'Datepicker
                    ElseIf ddControlType.SelectedIndex = 0 Then 'None
                        lblSelectCT.Visible = True
                    End If
                    If Not Me.lblSelectCT.Visible Then
                        ' A non-numeric display order makes CInt throw. The catch shows the
                        ' exception text, and later iterations can overwrite it, so the label
                        ' reflects the last mapping processed.
                        Try
                            svcAttributes.UpdateProductVariant_ProductAttribute_Mapping(itm.ProductVariantId, itm.ProductAttributeId, Me.txtTextPrompt.Text, Me.chkIsRequired.Checked, ctId, CInt(Me.txtDisplayOrder.Text))
                            Me.lblConfirmManageElements.Text = "Your Settings Were Saved Successfully"
                            Me.lblConfirmManageElements.Visible = True
                            Me.lblSelectCT.Visible = False
                        Catch ex As Exception
                            Me.lblConfirmManageElements.Visible = True
                            Me.lblConfirmManageElements.Text = ex.Message
                        End Try
                    End If
                Next
            Else
                Me.lblConfirmManageElements.Text = "Please relate this attribute to a product first"
                Me.lblConfirmManageElements.Visible = True
            End If
        Else
            lblSelectCT.Visible = True
            Me.lblConfirmManageElements.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Resets the panel fields to their defaults (empty texts, unchecked, None) before hiding it,
    ''' so the next opening does not show stale values.
    ''' </summary>
    Private Sub btnManageElementsClose_Click(sender As System.Object, e As System.EventArgs) Handles btnManageElementsClose.Click
        Me.txtTextPrompt.Text = ""
        Me.txtDisplayOrder.Text = ""
        Me.chkIsRequired.Checked = False
        Me.ddControlType.SelectedIndex = 0 'None
        Me.pnlAttributeElements.Visible = False
    End Sub

    ''' <summary>
    ''' Keeps the two checkboxes mutually exclusive. Unchecking the other box fires its handler, but
    ''' that handler acts only when its box is checked, so no loop occurs.
    ''' </summary>
    Private Sub chkShowProductsThatUseAttribute_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkShowProductsThatUseAttribute.CheckedChanged
        If Me.chkShowProductsThatUseAttribute.Checked Then
            If Me.chkSelectEachAttrGroup.Checked Then
                Me.chkSelectEachAttrGroup.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above: checking this box clears chkShowProductsThatUseAttribute.
    ''' </summary>
    Private Sub chkSelectEachAttrGroup_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSelectEachAttrGroup.CheckedChanged
        If Me.chkSelectEachAttrGroup.Checked Then
            If Me.chkShowProductsThatUseAttribute.Checked Then
                Me.chkShowProductsThatUseAttribute.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the fixed web address with the system's default handler through Process.Start.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        System.Diagnostics.Process.Start("http://www.youtube.com/exampleproductvideos/")
    End Sub

End Class
