Imports System.Windows.Forms
Imports QuaneRex.DAL
Imports QuaneRex.BAL
Imports System.IO
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Data
Imports Telerik.WinControls
Imports Telerik.WinControls.Themes
Imports System.Data.SqlClient
Imports Telerik.WinControls.UI.Export
Imports System.ServiceModel
Imports System.ServiceModel.Description

Partial Public Class noP_MaintProductsQuickEntry
    Inherits frmCommon

#Region "Attributes"
    ''' <summary>
    ''' The column names set here are the keys that gvatt_CellEndEdit and gvatt_UserDeletingRow use
    ''' to read cells, so renaming a column means changing those lookups too. Any exception is
    ''' swallowed, which leaves the grid with only the columns added before the failure.
    ''' </summary>
    Public Sub AddGvattColumns(ByVal gv As RadGridView)
        Try
            ' A hidden column that receives the selected attribute id once a new value has been
            ' inserted for the row.
            Dim colAtId As GridViewTextBoxColumn = New GridViewTextBoxColumn("colAtId", "colAtId")
            colAtId.HeaderText = "AttributeId"
            colAtId.IsVisible = False
            gv.Columns.Add(colAtId)

            ' The cell value is the attribute Id while the grid shows its Name. gvatt_CellEndEdit
            ' compares this value across rows to find all values that belong to the same
            ' attribute.
            Dim cmbattr As GridViewComboBoxColumn = New GridViewComboBoxColumn("cmbattr", "cmbattr")
            ' The attribute list is read once, here, so the combo offers the attributes that exist
            ' when the columns are built.
            cmbattr.DataSource = svcAttributes.GetAttributes()
            cmbattr.ValueMember = "Id"
            cmbattr.DisplayMember = "Name"
            cmbattr.HeaderText = "Name"
            cmbattr.Width = "30"
            gv.Columns.Add(cmbattr)

            Dim colValue As GridViewTextBoxColumn = New GridViewTextBoxColumn("colValue", "colValue")
            colValue.HeaderText = "Value"
            gv.Columns.Add(colValue)

            Dim colColorSquaresRGB As GridViewTextBoxColumn = New GridViewTextBoxColumn("colColorSquaresRGB", "colColorSquaresRGB")
            colColorSquaresRGB.HeaderText = "Color Squares RGB"
            gv.Columns.Add(colColorSquaresRGB)

            Dim colPriceAdj As GridViewTextBoxColumn = New GridViewTextBoxColumn("colPriceAdj", "colPriceAdj")
            colPriceAdj.HeaderText = "Price Adj"
            gv.Columns.Add(colPriceAdj)

            Dim colWeightAdj As GridViewTextBoxColumn = New GridViewTextBoxColumn("colWeightAdj", "colWeightAdj")
            colWeightAdj.HeaderText = "Weight Adj"
            gv.Columns.Add(colWeightAdj)

            Dim colCost As GridViewTextBoxColumn = New GridViewTextBoxColumn("colCost", "colCost")
            colCost.HeaderText = "Cost"
            gv.Columns.Add(colCost)

            Dim colQty As GridViewTextBoxColumn = New GridViewTextBoxColumn("colQty", "colQty")
            colQty.HeaderText = "Qty"
            gv.Columns.Add(colQty)

            Dim colDisplayOrder As GridViewTextBoxColumn = New GridViewTextBoxColumn("colDisplayOrder", "colDisplayOrder")
            colDisplayOrder.HeaderText = "Disp Order"
            gv.Columns.Add(colDisplayOrder)

            Dim colPreSelected As GridViewCheckBoxColumn = New GridViewCheckBoxColumn("colPreSelected", "colPreSelected")
            colPreSelected.HeaderText = "Pre Select?"
            gv.Columns.Add(colPreSelected)

            Dim colAssociatedProductId As GridViewTextBoxColumn = New GridViewTextBoxColumn("colAssociatedProductId", "colAssociatedProductId")
            colAssociatedProductId.HeaderText = "Assoc Prod Id"
            gv.Columns.Add(colAssociatedProductId)

            ' These display texts must match the Select Case strings in gvatt_CellEndEdit exactly,
            ' because that is where they become control type ids. Any text not listed there is
            ' saved as 0.
            Dim colAttributeControlTypeId As GridViewComboBoxColumn = New GridViewComboBoxColumn("colType", "colType")
            colAttributeControlTypeId.DataSource = {"Dropdown List", "Radio Button List", "Checkbox List", "Textbox", "MultiLine Textbox", "Date Picker", "File Upload", "Color Squares"}
            colAttributeControlTypeId.FieldName = "colType"
            colAttributeControlTypeId.HeaderText = "Type"
            gv.Columns.Add(colAttributeControlTypeId)

            Dim colValidationMinLength As GridViewTextBoxColumn = New GridViewTextBoxColumn("colValidationMinLength", "colValidationMinLength")
            colValidationMinLength.HeaderText = "ValidationMinLength"
            gv.Columns.Add(colValidationMinLength)

            Dim colValidationMaxLength As GridViewTextBoxColumn = New GridViewTextBoxColumn("colValidationMaxLength", "colValidationMaxLength")
            colValidationMaxLength.HeaderText = "ValidationMaxLength"
            gv.Columns.Add(colValidationMaxLength)

            Dim colValidationFileAllowedExtensions As GridViewTextBoxColumn = New GridViewTextBoxColumn("colValidationFileAllowedExtensions", "colValidationFileAllowedExtensions")
            colValidationFileAllowedExtensions.HeaderText = "ValidationFileAllowedExtensions"
            gv.Columns.Add(colValidationFileAllowedExtensions)

            Dim colValidationFileMaximumSize As GridViewTextBoxColumn = New GridViewTextBoxColumn("colValidationFileMaximumSize", "colValidationFileMaximumSize")
            colValidationFileMaximumSize.HeaderText = "ValidationFileMaximumSize"
            gv.Columns.Add(colValidationFileMaximumSize)

            Dim colDefaultValue As GridViewTextBoxColumn = New GridViewTextBoxColumn("colDefaultValue", "colDefaultValue")
            colDefaultValue.HeaderText = "Default Value"
            gv.Columns.Add(colDefaultValue)

            ' A hidden column whose emptiness decides the path taken in gvatt_CellEndEdit: empty
            ' means insert a new value, filled means update the value with that id. It is filled
            ' right after an insert, so the next edit of the same row updates instead of inserting
            ' again.
            Dim colAttrValueId As GridViewTextBoxColumn = New GridViewTextBoxColumn("colAttrValueId", "colAttrValueId")
            colAttrValueId.HeaderText = "Attribute Value Id"
            colAttrValueId.IsVisible = False
            gv.Columns.Add(colAttrValueId)

            ' A hidden column holding the mapping id that the update path in gvatt_CellEndEdit
            ' reads and rewrites.
            Dim colPVMapId As GridViewTextBoxColumn = New GridViewTextBoxColumn("colPVMapId", "colPVMapId")
            colPVMapId.HeaderText = "colPVMapId"
            colPVMapId.IsVisible = False
            gv.Columns.Add(colPVMapId)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Runs after each cell edit and writes the whole row straight away, not just the edited cell.
    ''' It first reads every cell, then converts the Type text to an id, then either updates the
    ''' existing value and its mapping or inserts a mapping (only if none exists) followed by a
    ''' value.
    ''' </summary>
    Private Sub gvatt_CellEndEdit(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles gvatt.CellEndEdit

        ' The form-level save runs before the row is written, and only when the product already
        ' has an id.
        If hdnProductID.Text <> "" Then
            DoSave()
        End If

        Dim colValue As Object
        Dim colAttrValueId As Object
        Dim cmbattr As Object
        Dim colPVMapId As Object
        Dim colColorSquaresRGB As Object
        Dim colPriceAdj As Object
        Dim colWeightAdj As Object
        Dim colQty As Object
        Dim colCost As Object
        Dim colDisplayOrder As Object
        Dim colPreSelected As Object
        Dim colAssociatedProductId As Object
        Dim colValidationMinLength As Double
        Dim colValidationMaxLength As Double
        Dim colValidationFileAllowedExtensions As Object
        Dim colValidationFileMaximumSize As Double
        Dim colDefaultValue As Object

        colValue = e.Row.Cells("colValue").Value
        colAttrValueId = e.Row.Cells("colAttrValueId").Value
        cmbattr = e.Row.Cells("cmbattr").Value
        colPVMapId = e.Row.Cells("colPVMapId").Value
        colColorSquaresRGB = e.Row.Cells("colColorSquaresRGB").Value
        colPriceAdj = e.Row.Cells("colPriceAdj").Value
        colWeightAdj = e.Row.Cells("colWeightAdj").Value
        colQty = e.Row.Cells("colQty").Value
        colCost = e.Row.Cells("colCost").Value
        colDisplayOrder = e.Row.Cells("colDisplayOrder").Value
        colPreSelected = e.Row.Cells("colPreSelected").Value
        colAssociatedProductId = e.Row.Cells("colAssociatedProductId").Value
        ' Unlike the value fields above, which are kept as raw cell objects, the validation and
        ' default fields are passed through helpers before they are used.
        colValidationMinLength = a.DefaultTo0(e.Row.Cells("colValidationMinLength").Value)
        colValidationMaxLength = a.DefaultTo0(e.Row.Cells("colValidationMaxLength").Value)
        colValidationFileAllowedExtensions = a.replNulls(e.Row.Cells("colValidationFileAllowedExtensions").Value)
        colValidationFileMaximumSize = a.DefaultTo0(e.Row.Cells("colValidationFileMaximumSize").Value)
        colDefaultValue = a.replNulls(e.Row.Cells("colDefaultValue").Value)

        ' Every database write below depends on the product id, the same check made before DoSave.
        If hdnProductID.Text <> "" Then
            'save attrib to db
            Dim colType As String = CStr(e.Row.Cells("colType").Value)
            ' The ids are not consecutive, and the mapping is fixed here. For example "Textbox"
            ' gives 4, "Date Picker" gives 20 and "Color Squares" gives 40, while a blank or
            ' unknown Type gives 0.
            Dim attributeControlTypeId As Integer = 0
            Select Case colType
                Case Is = "Dropdown List"
                    attributeControlTypeId = 1

                Case Is = "Radio Button List"
                    attributeControlTypeId = 2

                Case Is = "Checkbox List"
                    attributeControlTypeId = 3

                Case Is = "Textbox"
                    attributeControlTypeId = 4

                Case Is = "MultiLine Textbox"
                    attributeControlTypeId = 10

                Case Is = "Date Picker"
                    attributeControlTypeId = 20

                Case Is = "File Upload"
                    attributeControlTypeId = 30

                Case Is = "Color Squares"
                    attributeControlTypeId = 40

                Case Else

                    attributeControlTypeId = 0
            End Select

            'update the attributevalue
            If Not (e.Row.Cells("colAttrValueId").Value = Nothing) Then
                ' Update path: the row already has a value id, so the value's own fields are
                ' overwritten by id from the raw cell contents.
                svcAttributes.UpdateProductAttributeValue_Name_ById(colAttrValueId, colValue, colColorSquaresRGB, colPriceAdj, colWeightAdj, colQty, colCost, colDisplayOrder, colPreSelected, colAssociatedProductId)
                'now get product_productattributemapping record by pvmapid, and update the attributecontroltype, and other fields 
                Dim pvm As List(Of DAL.Product_ProductAttribute_Mapping)
                ' The mapping is read by the row's map id. Each record returned is rewritten with
                ' its stored text prompt, required flag and display order kept, while the control
                ' type and the validation and default fields are replaced with the row's values.
                pvm = svcAttributes.Get_PVAVMapById(colPVMapId)
                For Each item In pvm
                    svcAttributes.UpdateProduct_ProductAttribute_MappingById(colPVMapId, item.TextPrompt, item.IsRequired, attributeControlTypeId, item.DisplayOrder, colValidationMinLength, colValidationMaxLength, colValidationFileAllowedExtensions, colValidationFileMaximumSize, colDefaultValue)

                    ' The control type and validation settings belong to the mapping, which every
                    ' value of the same attribute shares. So every row with the same attribute in
                    ' cmbattr is given the new settings. For example, with rows Color/Red and
                    ' Color/Blue, changing Red's Type to "Radio Button List" shows on Blue as
                    ' well.
                    For Each row2 As GridViewRowInfo In Me.gvatt.Rows
                        If row2.Cells("cmbattr").Value = cmbattr Then
                            row2.Cells("colType").Value = colType
                            row2.Cells("colDefaultValue").Value = colDefaultValue
                            row2.Cells("colValidationMinLength").Value = colValidationMinLength
                            row2.Cells("colValidationMaxLength").Value = colValidationMaxLength
                            row2.Cells("colValidationFileAllowedExtensions").Value = colValidationFileAllowedExtensions
                            row2.Cells("colValidationFileMaximumSize").Value = colValidationFileMaximumSize
                        End If
                    Next
                    gvatt.Refresh()
                Next

            Else 'Insert into attributevalue
                ' Insert path: nothing is written until an attribute has been chosen in the Name
                ' column.
                If Not (e.Row.Cells("cmbattr").Value = Nothing) Then

                    Dim colValueVal As String
                    Dim prodAttribMap As Integer
                    ' The new value's name comes from the row's Value cell, whichever cell's
                    ' edit just ended.
                    colValueVal = colValue
                    prodAttribMap = 0

                    Dim listPA As List(Of DAL.Product_ProductAttribute_Mapping)
                    ' Looks for an existing mapping for this product and attribute. If more than
                    ' one is returned, the loop leaves the Id of the last one in prodAttribMap.
                    listPA = svcAttributes.Get_PVAVMapByProductIdandProductAttributeId(hdnProductID.Text, cmbattr)

                    If listPA.Count > 0 Then
                        For Each pam In listPA
                            prodAttribMap = pam.Id
                        Next

                    Else
                        'insert pam
                        Dim pam As New DAL.Product_ProductAttribute_Mapping
                        ' A new mapping always gets display order 1 and is not required, and it
                        ' takes the row's control type, validation limits and default value.
                        pam.AttributeControlTypeId = attributeControlTypeId
                        pam.DefaultValue = colDefaultValue
                        pam.DisplayOrder = 1
                        pam.IsRequired = False
                        pam.ProductId = hdnProductID.Text
                        pam.ProductAttributeId = cmbattr
                        pam.ValidationFileAllowedExtensions = colValidationFileAllowedExtensions
                        pam.ValidationFileMaximumSize = colValidationFileMaximumSize
                        pam.ValidationMaxLength = colValidationMaxLength
                        pam.ValidationMinLength = colValidationMinLength

                        Try
                            ' The insert returns the new mapping id. If it throws, the error is
                            ' swallowed and prodAttribMap stays 0, so the value insert below is
                            ' skipped.
                            prodAttribMap = svcAttributes.InsertProduct_ProductAttribute_Mapping(pam)

                            For Each row2 As GridViewRowInfo In Me.gvatt.Rows
                                If row2.Cells("cmbattr").Value = cmbattr Then
                                    row2.Cells("colType").Value = colType
                                End If
                            Next
                            gvatt.Refresh()
                        Catch ex As Exception

                        End Try

                    End If

                    ' The value is built from the raw cell objects, and its AttributeValueTypeId
                    ' is set to the same control type id as the mapping.
                    Dim pav As New DAL.ProductAttributeValue
                    pav.ProductAttributeMappingId = prodAttribMap
                    pav.Name = colValueVal
                    pav.ColorSquaresRgb = colColorSquaresRGB
                    pav.PriceAdjustment = colPriceAdj
                    pav.WeightAdjustment = colWeightAdj
                    pav.IsPreSelected = colPreSelected
                    pav.DisplayOrder = colDisplayOrder
                    pav.AssociatedProductId = colAssociatedProductId
                    pav.AttributeValueTypeId = attributeControlTypeId
                    pav.Cost = colCost
                    pav.Quantity = colQty

                    Dim pavid As Integer

                    ' A value is inserted only when a mapping id is known. The row then receives
                    ' the new value id, the attribute id and the mapping id, which moves its next
                    ' edit onto the update path.
                    If prodAttribMap <> 0 Then
                        pavid = svcAttributes.InsertProductAttributeValue(pav)
                        e.Row.Cells("colAttrValueId").Value = pavid
                        e.Row.Cells("colAtId").Value = cmbattr
                        e.Row.Cells("colPVMapId").Value = prodAttribMap

                    End If

                End If

            End If

        End If

    End Sub

    Private Sub gvatt_UserAddingRow(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewRowCancelEventArgs) Handles gvatt.UserAddingRow
    End Sub

    ''' <summary>
    ''' Deletes only the attribute value whose id is in the first row of e.Rows; the mapping record
    ''' is left in place. A failed delete is swallowed and the event is not cancelled, so the row
    ''' still leaves the grid.
    ''' </summary>
    Private Sub gvatt_UserDeletingRow(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.GridViewRowCancelEventArgs) Handles gvatt.UserDeletingRow

        Dim colAtId As Integer = e.Rows(0).Cells("colAtId").Value
        Dim colAttrValueId As Integer = e.Rows(0).Cells("colAttrValueId").Value

        Try
            svcAttributes.DeleteProductAttributeValuesById(colAttrValueId)
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Download"

    ''' <summary>
    ''' Shows the download page when the box is checked and hides it when unchecked.
    ''' toggleDownloadTab does the actual work.
    ''' </summary>
    Private Sub chkIsDownload_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsDownload.CheckedChanged
        Try
            If chkIsDownload.Checked Then
                toggleDownloadTab("show")
            Else
                toggleDownloadTab("hide")
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' func is expected to be "show" or "hide". Any other string only clears the file names and
    ''' URLs and changes no visibility. Clearing first means a lookup that finds nothing leaves the
    ''' fields blank rather than showing earlier values.
    ''' </summary>
    Public Sub toggleDownloadTab(ByVal func As String)

        ' The ids are read from the hidden labels, which this method never clears, so they carry
        ' over between calls.
        Dim download1 As String = lblhdnDownloadID.Text
        Dim download2 As String = lblhdnSampleDownloadID.Text
        lblSampleDownloadFile.Text = ""
        txtSampleDownloadURL.Text = ""
        lblDownloadFile.Text = ""
        txtDownloadURL.Text = ""
        If func = "show" Then
            ' Every control on the page is made visible, and then the hidden id labels and the
            ' activation-type box are hidden again.
            For Each ctl As Control In Me.pgDownload.Controls
                ctl.Visible = True
            Next

            lblhdnSampleDownloadID.Visible = False
            lblhdnDownloadID.Visible = False
            DownloadActivationTypeTextBox.Visible = False

            Try
                Dim list As List(Of Download)
                ' If several downloads are returned, the last one's name and URL are what remain.
                ' Errors are swallowed and leave the fields blank. A separate Try block loads the
                ' sample download, so a failure here does not stop it.
                list = svcProduct.GetAllDownloadByID(download1)
                If list.Count > 0 Then
                    For Each item In list
                        ' The shown file name is Filename and Extension joined with nothing added
                        ' between them.
                        lblDownloadFile.Text = item.Filename & item.Extension
                        txtDownloadURL.Text = item.DownloadUrl
                    Next
                End If

            Catch ex As Exception
            End Try

            Try
                Dim list As List(Of Download)
                list = svcProduct.GetAllDownloadByID(download2)
                If list.Count > 0 Then
                    For Each item In list
                        lblSampleDownloadFile.Text = item.Filename & item.Extension
                        txtSampleDownloadURL.Text = item.DownloadUrl
                    Next
                End If
            Catch ex As Exception

            End Try

        ElseIf func = "hide" Then

            ' Hiding clears the whole page, then the label below and the checkbox are shown again
            ' so the user can re-enable downloads.
            For Each ctl As Control In Me.pgDownload.Controls
                ctl.Visible = False
            Next
            'All Downloabled products have digital file, and must have downloadid set in productedit form, so we must show the checkbox below for backward compatibility...
            Dim ctl1 As Label
            ' The label is looked up by the name "Label33DL" in the page's controls and cast to
            ' Label.
            ctl1 = Me.pgDownload.Controls("Label33DL")
            ctl1.Visible = True

            chkIsDownload.Visible = True
        End If

    End Sub

#End Region

#Region "Recurring"

    ''' <summary>
    ''' The three cycle fields are enabled exactly when the box is checked. Their text is kept when
    ''' they are disabled.
    ''' </summary>
    Private Sub chkIsRecurring_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsRecurring.CheckedChanged
        Try
            If chkIsRecurring.Checked Then
                txtCyclePeriod.Enabled = True
                txtCycleLength.Enabled = True
                txtTotalCycles.Enabled = True
            Else
                txtCyclePeriod.Enabled = False
                txtCycleLength.Enabled = False
                txtTotalCycles.Enabled = False
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

End Class
