Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Data
Imports System.Windows.Forms
Imports QuaneRex.DAL
Imports System.Diagnostics.Process

Partial Public Class frmVariants
    Inherits frmCommon

    Private a As clsCommon
    Private clscommon As New clsCommon

    ''' <summary>
    ''' Fills the settings panel from the first mapping found for the attribute, then shows the
    ''' panel. Saving writes the same values to every mapping, so the first one stands for all of
    ''' them.
    ''' </summary>
    Private Sub btnManageElements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageElements.Click
        Me.lblSelectCT.Visible = False
        Dim ddAt As Integer
        ' These defaults show when the attribute has no mappings: required checked, empty prompt,
        ' display order 1, and zeros for the limits. ddAt stays 0, which selects the placeholder
        ' item below.
        Dim isReq As Boolean = True
        Dim tp As String = ""
        Dim int_DisplayOrder As Integer = 1
        Dim intValFileMaxSize As Integer
        Dim intValMaxLength As Integer
        Dim intValMinLength As Integer

        Dim strAllowedFileExt As String
        Me.lblConfirmManageElements.Visible = False
        ' The text is set here but the label stays hidden; the save handler shows it after each
        ' update.
        Me.lblConfirmManageElements.Text = "Your Settings Were Saved Successfully"

        Dim strDefaultValue As String = ""


        Dim tblAttributes = svcAttributes.Get_PVAVMapByProductAttributeId(CInt(Me.lblProductAttributeId.Text))
        If tblAttributes.Count <> 0 Then
            ' Exit For at the end of the body means only the first mapping is read.
            For Each pm In tblAttributes
                tp = pm.TextPrompt
                isReq = pm.IsRequired
                ddAt = pm.AttributeControlTypeId
                int_DisplayOrder = clscommon.DefaultTo1(pm.DisplayOrder)
                strAllowedFileExt = clscommon.replNulls(pm.ValidationFileAllowedExtensions)
                intValFileMaxSize = clscommon.DefaultTo0(pm.ValidationFileMaximumSize)
                intValMaxLength = clscommon.DefaultTo0(pm.ValidationMaxLength)
                intValMinLength = clscommon.DefaultTo0(pm.ValidationMinLength)
                strDefaultValue = pm.DefaultValue
                Exit For
            Next
        End If

        'Set Values
        txtDefaultValue.Text = strDefaultValue
        txtTextPrompt.Text = tp
        ' Integers are converted to text when assigned, so a display order of 1 shows as "1".
        txtDisplayOrder.Text = int_DisplayOrder
        txtValidationAllowedFileExtensions.Text = strAllowedFileExt
        txtValidationMaxFileSize.Text = intValFileMaxSize
        txtValidationMaxLength.Text = intValMaxLength
        txtValidationMinLength.Text = intValMinLength


        chkIsRequired.Checked = isReq
        ' Turns the stored control type code into the drop-down value, for example 10 selects
        ' "MultiLine Textbox". Code 0 selects the placeholder at index 0, and any other code
        ' leaves the current selection as it is.
        If ddAt = "1" Then
            ddControlType.SelectedValue = "DropDown List"
        ElseIf ddAt = "2" Then
            ddControlType.SelectedValue = "Radio Button List"
        ElseIf ddAt = "3" Then
            ddControlType.SelectedValue = "Checkbox List"
        ElseIf ddAt = "4" Then
            ddControlType.SelectedValue = "Text Box"
        ElseIf ddAt = "10" Then
            ddControlType.SelectedValue = "MultiLine Textbox"
        ElseIf ddAt = "20" Then
            ddControlType.SelectedValue = "Date Picker"
        ElseIf ddAt = "30" Then
            ddControlType.SelectedValue = "File Upload"
        ElseIf ddAt = "40" Then
            ddControlType.SelectedValue = "Color Squares"
        ElseIf ddAt = "0" Then
            ddControlType.SelectedIndex = 0
        End If

        ' The panel appears only after its fields are filled, so it never shows values from a
        ' previous attribute.
        pnlAttributeElements.Visible = True
    End Sub

    ''' <summary>
    ''' Writes the panel's settings to every product mapped to the attribute, one service call per
    ''' product.
    ''' </summary>
    Private Sub btnManageElementsSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageElementsSave.Click

        Dim ddAt As Integer
        Dim strDefaultValue As String = ""
        Dim int_DisplayOrder As Integer
        Dim strAllowedFileExt As String
        Dim intValFileMaxSize As Integer
        Dim intValMaxLength As Integer
        Dim intValMinLength As Integer

        ' Index 0 is the placeholder, so nothing is saved and the "select a control type" label is
        ' shown instead.
        If ddControlType.SelectedIndex <> 0 Then
            Me.lblSelectCT.Visible = False

            Dim tblAttributes = svcAttributes.Get_PVAVMapByProductAttributeId(CInt(Me.lblProductAttributeId.Text))

            If tblAttributes.Count > 0 Then


                ' Every mapping gets the same values. The confirmation label ends up showing the
                ' result of the last product processed.
                For Each pm In tblAttributes

                    ' Reverses the mapping used when loading, for example "Date Picker" becomes 20
                    ' and "Color Squares" becomes 40.
                    If ddControlType.SelectedItem.Text = "DropDown List" Then
                        ddAt = "1"
                    ElseIf ddControlType.SelectedItem.Text = "Radio Button List" Then
                        ddAt = "2"
                    ElseIf ddControlType.SelectedItem.Text = "Checkbox List" Then
                        ddAt = "3"
                    ElseIf ddControlType.SelectedItem.Text = "Text Box" Then
                        ddAt = "4"
                    ElseIf ddControlType.SelectedItem.Text = "MultiLine Textbox" Then
                        ddAt = "10"
                    ElseIf ddControlType.SelectedItem.Text = "Date Picker" Then
                        ddAt = "20"
                    ElseIf ddControlType.SelectedItem.Text = "File Upload" Then
                        ddAt = "30"
                    ElseIf ddControlType.SelectedItem.Text = "Color Squares" Then
                        ddAt = "40"
                    ElseIf ddControlType.SelectedIndex = 0 Then
                        Me.lblSelectCT.Visible = True
                    End If

                    int_DisplayOrder = clscommon.DefaultTo1(txtDisplayOrder.Text)
                    strAllowedFileExt = clscommon.replNulls(txtValidationAllowedFileExtensions.Text)
                    strDefaultValue = clscommon.replNulls(txtDefaultValue.Text)
                    intValFileMaxSize = clscommon.DefaultTo0(txtValidationMaxFileSize.Text)
                    intValMaxLength = clscommon.DefaultTo0(txtValidationMaxLength.Text)
                    intValMinLength = clscommon.DefaultTo0(txtValidationMinLength.Text)


                    ' The update runs only while the "select a control type" prompt is hidden.
                    If Not lblSelectCT.Visible Then
                        Try

                            ' Arguments follow the service's order: product, attribute, prompt,
                            ' required, control type code, display order, min length, max length,
                            ' extensions, max file size, default value.
                            svcAttributes.UpdateProduct_ProductAttribute_Mapping(pm.ProductId, pm.ProductAttributeId, txtTextPrompt.Text, chkIsRequired.Checked, ddAt, int_DisplayOrder, intValMinLength, intValMaxLength, strAllowedFileExt, intValFileMaxSize, strDefaultValue)
                            Me.lblConfirmManageElements.Text = "Your Settings Were Saved Successfully"
                            Me.lblConfirmManageElements.Visible = True
                            Me.lblSelectCT.Visible = False
                        Catch ex As Exception
                            Me.lblConfirmManageElements.Visible = True
                            Me.lblConfirmManageElements.Text = ex.Message
                        End Try
                    End If
                Next pm
            Else
                ' With no mappings there is nothing to update, so the user is told to link the
                ' attribute to a product first.
                Me.lblConfirmManageElements.Text = "Please relate this attribute to a product first"
                Me.lblConfirmManageElements.Visible = True
            End If
        Else
            Me.lblSelectCT.Visible = True
            Me.lblConfirmManageElements.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Clears the inputs, resets the drop-down to the placeholder and hides the panel.
    ''' txtDefaultValue is left as it is, but the next load overwrites it.
    ''' </summary>
    Private Sub btnManageElementsClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManageElementsClose.Click

        txtTextPrompt.Text = ""
        txtDisplayOrder.Text = ""
        chkIsRequired.Checked = False
        txtValidationAllowedFileExtensions.Text = ""
        txtValidationMaxFileSize.Text = ""
        txtValidationMaxLength.Text = ""
        txtValidationMinLength.Text = ""
        ddControlType.SelectedIndex = 0

        pnlAttributeElements.Visible = False

    End Sub


    ''' <summary>
    ''' Keeps this checkbox and chkSelectEachAttrGroup from both being checked. Clearing the other
    ''' box raises its handler, which does nothing because that box is now unchecked, so the two
    ''' handlers do not call each other in a loop.
    ''' </summary>
    Private Sub chkShowProductsThatUseAttribute_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowProductsThatUseAttribute.CheckedChanged
        If Me.chkShowProductsThatUseAttribute.Checked = True Then
            If Me.chkSelectEachAttrGroup.Checked = True Then
                Me.chkSelectEachAttrGroup.Checked = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the handler above. Unchecking either box never changes the other.
    ''' </summary>
    Private Sub chkSelectEachAttrGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectEachAttrGroup.CheckedChanged
        If Me.chkSelectEachAttrGroup.Checked = True Then
            If Me.chkShowProductsThatUseAttribute.Checked = True Then
                Me.chkShowProductsThatUseAttribute.Checked = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Start comes from the imported Process class, so the address opens in whatever program the
    ''' system has registered for it.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Start("http://www.video-channel.example/")
    End Sub

End Class

''' <summary>
''' Row behavior that starts the grid's drag-and-drop service when a data row is pressed with the
''' left button, which is what lets rows be dragged to reorder them.
''' </summary>
Public Class MyGridDataRowBehavior
    Inherits GridDataRowBehavior
    Protected Overrides Function OnMouseDownLeft(e As System.Windows.Forms.MouseEventArgs) As Boolean
        ' TryCast returns Nothing for header or other non-data elements, so only data rows start a
        ' drag.
        Dim row = TryCast(Me.GetRowAtPoint(e.Location), GridDataRowElement)
        If row IsNot Nothing Then
            ' The drag service comes from the grid view element and is started with the pressed
            ' row as the item being dragged.
            Dim dragService = Me.GridViewElement.GetService(Of RadGridViewDragDropService)()
            dragService.Start(row)
        End If
        ' The base handler still runs, so normal selection and current-row handling go on
        ' alongside the drag.
        Return MyBase.OnMouseDownLeft(e)
    End Function
End Class
