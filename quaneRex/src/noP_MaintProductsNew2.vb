' Keeps the product maintenance form's inputs in step with its check boxes and with the chosen
' language. Each check box handler fetches a page of tabVariant and enables or disables the
' related inputs, looking each one up by its string key. A language change first decides which
' fields may be edited, then reloads the localizable text fields. For position 0 it reads product
' and variant rows from svcProduct; for other languages it reads key/value rows from svcLanguage.
' The check box handlers swallow every exception, so a failed lookup leaves a page only partly
' toggled.
Imports QuaneRex.DAL
Imports Telerik.WinControls.UI

Partial Public Class noP_MaintProductsNew
    Inherits frmCommon

#Region " Download Contrls Functions"
    ''' <summary>
    ''' Checked means the file is given as a URL, so only the URL box stays editable and the
    ''' local-file controls are disabled; unchecked reverses every one of these states.
    ''' </summary>
    Private Sub chkUseDownloadURL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim tmppage As New RadPageViewPage
            ' The Controls string indexer returns Nothing for an unknown key, so a renamed control
            ' makes the next member access throw; the empty Catch then hides it, and any lines
            ' already run keep their new state.
            tmppage = tabVariant.Pages("tabDownload")
            If DirectCast(tmppage.Controls("chkUseDownloadURL"), CheckBox).Checked = True Then
                tmppage.Controls("txtDownloadURL").Enabled = True
                tmppage.Controls("txtDownloadFile").Enabled = False
                tmppage.Controls("btnBrowseDownload").Enabled = False
                tmppage.Controls("btnupload").Enabled = False
                tmppage.Controls("btnRemoveDownload").Enabled = False
                tmppage.Controls("lblDownloadFile").Visible = False
            Else
                tmppage.Controls("txtDownloadURL").Enabled = False
                tmppage.Controls("txtDownloadFile").Enabled = True
                tmppage.Controls("btnBrowseDownload").Enabled = True
                tmppage.Controls("btnupload").Enabled = True
                tmppage.Controls("btnRemoveDownload").Enabled = True
                tmppage.Controls("lblDownloadFile").Visible = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the main download handler, applied to the sample-download set of controls on
    ''' the same page.
    ''' </summary>
    Private Sub chkUseSampleDownloadURL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim tmppage As New RadPageViewPage
            tmppage = tabVariant.Pages("tabDownload")
            If DirectCast(tmppage.Controls("chkUseSampleDownloadURL"), CheckBox).Checked = True Then
                tmppage.Controls("txtSampleDownloadURL").Enabled = True
                tmppage.Controls("txtSampleDownloadFile").Enabled = False
                tmppage.Controls("btnBrowseSampleDownload").Enabled = False
                tmppage.Controls("btnuploadSample").Enabled = False
                tmppage.Controls("btnRemoveSampleDownload").Enabled = False
                tmppage.Controls("lblSampleDownloadFile").Visible = False
            Else
                tmppage.Controls("txtSampleDownloadURL").Enabled = False
                tmppage.Controls("txtSampleDownloadFile").Enabled = True
                tmppage.Controls("btnBrowseSampleDownload").Enabled = True
                tmppage.Controls("btnuploadSample").Enabled = True
                tmppage.Controls("btnRemoveSampleDownload").Enabled = True
                tmppage.Controls("lblSampleDownloadFile").Visible = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The agreement text box is editable only while the check box is ticked.
    ''' </summary>
    Private Sub chkHasUserAgreement_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHasUserAgreement.CheckedChanged
        Try
            Dim tmppage As New RadPageViewPage
            tmppage = tabVariant.Pages("tabDownload")
            If DirectCast(tmppage.Controls("chkHasUserAgreement"), CheckBox).Checked = True Then
                tmppage.Controls("txtUserAgreement").Enabled = True
            Else
                tmppage.Controls("txtUserAgreement").Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkUnlimitedDownloads_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUnlimitedDownloads.CheckedChanged
        Try
            Dim tmppage As New RadPageViewPage
            tmppage = tabVariant.Pages("tabDownload")
            ' The key is spelled with a lower-case u, but the Controls key lookup ignores case, so
            ' it still finds chkUnlimitedDownloads.
            If DirectCast(tmppage.Controls("chkunlimitedDownloads"), CheckBox).Checked = True Then
                ' With unlimited downloads there is no expiry period or download count to enter,
                ' so both limits are locked.
                tmppage.Controls("txtDownloadExpirationDays").Enabled = False
                tmppage.Controls("txtMaxdownloads").Enabled = False
            Else
                tmppage.Controls("txtDownloadExpirationDays").Enabled = True
                tmppage.Controls("txtMaxdownloads").Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkIsDownload_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsDownload.CheckedChanged
        Try
            Dim tmppage As New RadPageViewPage
            tmppage = tabVariant.Pages("tabDownload")
            ' The tab's visibility is driven by the literal strings "show" and "hide", so these
            ' must match what toggleDownloadTab compares against.
            If DirectCast(tmppage.Controls("chkIsDownload"), CheckBox).Checked = True Then
                toggleDownloadTab("show")
            Else
                toggleDownloadTab("hide")
            End If
        Catch ex As Exception

        End Try
    End Sub


#End Region

#Region "Miscl Controls Functions"

    Private Sub chkIsRecurring_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIsRecurring.CheckedChanged
        Try
            Dim tmppage As New RadPageViewPage
            tmppage = tabVariant.Pages("tabMisc")
            ' The three cycle fields are only meaningful for a recurring item, so they follow the
            ' check box together.
            If DirectCast(tmppage.Controls("chkIsRecurring"), CheckBox).Checked = True Then
                tmppage.Controls("txtCyclePeriod").Enabled = True
                tmppage.Controls("txtCycleLength").Enabled = True
                tmppage.Controls("txtTotalCycles").Enabled = True
            Else
                tmppage.Controls("txtCyclePeriod").Enabled = False
                tmppage.Controls("txtCycleLength").Enabled = False
                tmppage.Controls("txtTotalCycles").Enabled = False
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub chkCustomerEntersPrice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCustomerEntersPrice.CheckedChanged
        Try
            Dim tmppage As New RadPageViewPage
            tmppage = tabVariant.Pages("tabMisc")
            ' The minimum and maximum entered-price boxes are enabled as a pair, only when the
            ' customer sets the price.
            If DirectCast(tmppage.Controls("chkCustomerEntersPrice"), CheckBox).Checked = True Then
                tmppage.Controls("txtMinimumCustomerEnteredPrice").Enabled = True
                tmppage.Controls("txtMaximumCustomerEnteredPrice").Enabled = True
            Else
                tmppage.Controls("txtMinimumCustomerEnteredPrice").Enabled = False
                tmppage.Controls("txtMaximumCustomerEnteredPrice").Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

    ''' <summary>
    ''' This overload is told apart from the CheckedChanged handler above only by its PaintEventArgs
    ''' parameter; it is bound to Paint and its body is empty.
    ''' </summary>
    Private Sub chkUseSampleDownloadURL_CheckedChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles chkUseSampleDownloadURL.Paint

    End Sub

    Private Sub chkUseDownloadURL_CheckedChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles chkUseDownloadURL.Paint

    End Sub

#Region " Language Selection Functions"

    ''' <summary>
    ''' SetFieldState runs before LanguageChangeHandler, so editability is set before the fields are
    ''' cleared and refilled; e.Position is the new index, and 0 means the default language.
    ''' </summary>
    Private Sub ddLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles ddLanguage.SelectedIndexChanged
        SetFieldState(e.Position)
        LanguageChangeHandler(e.Position)
    End Sub

    ''' <summary>
    ''' Position 0 enables everything. Any other position disables the whole panel and tab, then
    ''' re-enables only the localizable text fields, their labels, the language list and the action
    ''' buttons. Disabling must come first, or the selective enables would be overwritten.
    ''' </summary>
    Public Sub SetFieldState(ByVal ddLanguagePosition As Integer)
        If ddLanguagePosition = 0 Then ' default language
            For Each ctr As Control In pnlProducts.Controls
                ctr.Enabled = True
            Next

            For Each ctr2 As Control In tabVariant.Controls
                ctr2.Enabled = True
            Next
            ddLanguage.Enabled = True
            tabVariant.Pages(0).Enabled = True

            ' Page 0's own child controls are re-enabled one by one, because the non-default
            ' branch disables them individually.
            For Each ctr As Control In tabVariant.Pages(0).Controls
                ctr.Enabled = True
            Next

        Else ' non-default language
            For Each ctr As Control In pnlProducts.Controls
                ctr.Enabled = False
            Next
            For Each ctr As Control In tabVariant.Controls
                ctr.Enabled = False
            Next
            lblConfirmProduct.Enabled = True
            lblConfirmPV.Enabled = True

            NameTextBox1.Enabled = True
            ShortDescriptionTextBox.Enabled = True
            fck1.Enabled = True
            'full Description
            MetaTitleTextBox.Enabled = True
            MetaKeywordsTextBox.Enabled = True
            MetaDescriptionTextBox.Enabled = True
            SENameTextBox.Enabled = True

            NameTextBox.Enabled = True
            fck2.Enabled = True
            'Description
            tabVariant.Pages(0).Focus()
            ' Page 0 itself stays enabled, so the two controls re-enabled below remain usable
            ' while its other children are off.
            tabVariant.Pages(0).Enabled = True
            For Each ctr As Control In tabVariant.Pages(0).Controls
                ctr.Enabled = False
            Next
            ' NameTextBox and fck2 are found by key, so renaming either control in the designer
            ' breaks this silently at run time.
            tabVariant.Pages(0).Controls("NameTextBox").Enabled = True
            tabVariant.Pages(0).Controls("fck2").Enabled = True

            'buttons enabled
            btnVarSave.Enabled = True
            btnProductSubmit.Enabled = True
            btnProductClear.Enabled = True
            btnproductdelete.Enabled = True


            ddLanguage.Enabled = True
            NameLabel1.Enabled = True
            ShortDescriptionLabel.Enabled = True
            Label1.Enabled = True
            Label7.Enabled = True
            Label8.Enabled = True
            Label10.Enabled = True
            NameLabel.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the product and variant IDs from hidden text boxes and the language from the dropdown.
    ''' Every localizable field is blanked first, so a value missing for the new language shows as
    ''' empty instead of keeping the previous language's text.
    ''' </summary>
    Public Sub LanguageChangeHandler(ByVal ddLanguagePosition As Integer)

        Dim productID As String = hdnProductID.Text
        Dim productvariantID As String = hdnProductVariantID.Text
        Dim LanguageID As Object = ddLanguage.SelectedValue

        lblConfirmProduct.Text = ""
        lblConfirmPV.Text = ""

        NameTextBox1.Text = ""
        ShortDescriptionTextBox.Text = ""
        fck1.HtmlContent = ""
        'full Description
        MetaTitleTextBox.Text = ""
        MetaKeywordsTextBox.Text = ""
        MetaDescriptionTextBox.Text = ""
        SENameTextBox.Text = ""
        NameTextBox.Text = ""
        fck2.HtmlContent = ""
        'Description
        If productID <> "hdnProductID" And productID <> "" Then
            If ddLanguagePosition = 0 Then ' default language
                ' Each row overwrites the fields, so if several rows come back the last one wins,
                ' and an empty list leaves the fields blank.
                Dim ProductData As List(Of Product) = svcProduct.GetProductDataByProductID(productID)
                For Each prodRow As Product In ProductData
                    NameTextBox1.Text = prodRow.Name
                    ShortDescriptionTextBox.Text = prodRow.ShortDescription
                    fck1.HtmlContent = prodRow.FullDescription
                    'full Description
                    MetaTitleTextBox.Text = prodRow.MetaTitle
                    MetaKeywordsTextBox.Text = prodRow.MetaKeywords
                    MetaDescriptionTextBox.Text = prodRow.MetaDescription
                Next
                ' The slug is fetched separately, with language 0 and entity "Product"; CInt
                ' throws here if the hidden ID text is not numeric, and nothing in this method
                ' catches it.
                SENameTextBox.Text = svcProduct.GetSlugByEntID_EntName_Language(CInt(productID), 0, "Product")
                ' Variant text comes from the variant ID alone; as with products, the last row
                ' returned fills the name and description.
                Dim VariantData As List(Of ProductVariant) = svcProduct.GetAllVariantsByProductVariantID(productvariantID)
                For Each varRow As ProductVariant In VariantData
                    NameTextBox.Text = varRow.Name
                    fck2.HtmlContent = varRow.Description
                Next

            Else ' non-default languages
                ' The same lookup serves products and variants, told apart by the entity name.
                ' Each row is one key/value pair routed to a field by its key, and keys not listed
                ' are ignored. For example, rows Name="Chair" and SeName="chair" fill only
                ' NameTextBox1 and SENameTextBox, and the other fields stay blank.
                Dim ProductLocalizedProperties As List(Of LocalizedProperty) = svcLanguage.GetLocalizedPropertiesForProductIDandLanguageID(LanguageID, productID, "Product")
                For Each prodRow As LocalizedProperty In ProductLocalizedProperties
                    Select Case prodRow.LocaleKey
                        Case "Name"
                            NameTextBox1.Text = prodRow.LocaleValue
                        Case "ShortDescription"
                            ShortDescriptionTextBox.Text = prodRow.LocaleValue
                        Case "FullDescription"
                            fck1.HtmlContent = prodRow.LocaleValue
                        Case "MetaTitle"
                            MetaTitleTextBox.Text = prodRow.LocaleValue
                        Case "MetaKeywords"
                            MetaKeywordsTextBox.Text = prodRow.LocaleValue
                        Case "MetaDescription"
                            MetaDescriptionTextBox.Text = prodRow.LocaleValue
                        Case "SeName"
                            SENameTextBox.Text = prodRow.LocaleValue
                    End Select
                Next
                ' The variant ID is passed in the product-ID argument with entity
                ' "ProductVariant", and only the Name and Description keys are used.
                Dim ProductVariantLocalizedProperties As List(Of LocalizedProperty) = svcLanguage.GetLocalizedPropertiesForProductIDandLanguageID(LanguageID, productvariantID, "ProductVariant")
                For Each varRow As LocalizedProperty In ProductVariantLocalizedProperties
                    Select Case varRow.LocaleKey
                        Case "Name"
                            NameTextBox.Text = varRow.LocaleValue
                        Case "Description"
                            fck2.HtmlContent = varRow.LocaleValue
                    End Select
                Next

            End If
        End If
    End Sub


#End Region

End Class
