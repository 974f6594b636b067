<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_MaintProductsNew
    Inherits frmCommon

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadSplitContainer1 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents Office2007SilverTheme1 As Telerik.WinControls.Themes.Office2007SilverTheme
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents Office2010BlueTheme1 As Telerik.WinControls.Themes.Office2010BlueTheme
    Friend WithEvents chkDeletedOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnGetProducts As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbSearchBy As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearchBy As System.Windows.Forms.TextBox
    Friend WithEvents cmbSearchCriteria As System.Windows.Forms.ComboBox
    Friend WithEvents gvProducts As Telerik.WinControls.UI.RadGridView
    Friend WithEvents GridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate
    Friend WithEvents Nop_ProductBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents conMenuImageDelete2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuitem2delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Nop_ProductVariantBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents OpenFileDownload As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileSampleDownload As System.Windows.Forms.OpenFileDialog
    Friend WithEvents conMenuImageDelete As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents RadSplitContainerHorizontal As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel3 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents pnlProducts As Telerik.WinControls.UI.RadPanel
    Friend WithEvents lblConfirmProduct As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtAddproductImage As System.Windows.Forms.TextBox
    Friend WithEvents btnproductdelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnProductSubmit As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnProductClear As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblRCToDelete As System.Windows.Forms.Label
    Friend WithEvents hdnProductID As Telerik.WinControls.UI.RadLabel
    Friend WithEvents DeletedCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBoxProduct As System.Windows.Forms.PictureBox
    Friend WithEvents ProductPictureIDTextbox As System.Windows.Forms.TextBox
    Friend WithEvents NameTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents AdminCommentTextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ShortDescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents UpdatedOnDateTimePicker As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ShowOnHomePageCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CreatedOnDateTimePicker As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MetaKeywordsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MetaDescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MetaTitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SENameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AllowCustomerReviewsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PublishedCheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents TotalRatingVotesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RatingSumTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SplitPanel4 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents pnlProductVariant As Telerik.WinControls.UI.RadPanel
    Friend WithEvents lblConfirmPV As Telerik.WinControls.UI.RadLabel
    Friend WithEvents btnVarDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents btnVarSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnVarClear As Telerik.WinControls.UI.RadButton
    Friend WithEvents tabVariant As Telerik.WinControls.UI.RadPageView
    Friend WithEvents tabDetail As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents IsFreeShippingCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents IsShipEnabledCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DisableBuyButtonCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents txtAvailableEndDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtAvailableStartDate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DeletedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents cmbTaxCategoryID As System.Windows.Forms.ComboBox
    Friend WithEvents AdditionalShippingChargeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IsTaxExemptCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents chkCallForPrice As System.Windows.Forms.CheckBox
    Friend WithEvents lblRCToDeleteSKU As System.Windows.Forms.Label
    Friend WithEvents ProductCost As System.Windows.Forms.TextBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents tmpSkuPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents txtAddImage As System.Windows.Forms.TextBox
    Friend WithEvents WidthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WeightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents LengthTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DisplayOrderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AdminCommentTextBox As System.Windows.Forms.TextBox
    Friend WithEvents HeightTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PublishedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OldPriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PriceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ManufacturerPartNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SKUTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProductIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ProductVariantIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents WarehouseIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TaxCategoryIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents hdnProductVariantID As Telerik.WinControls.UI.RadLabel
    Friend WithEvents tabInventory As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents hdnBackorders As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents cmbBackorders As System.Windows.Forms.ComboBox
    Friend WithEvents chkDisplayStockQuantity As System.Windows.Forms.CheckBox
    Friend WithEvents hdnManageInventoryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents cmbManageInventory As System.Windows.Forms.ComboBox
    Friend WithEvents chkDisplayStockLevels As System.Windows.Forms.CheckBox
    Friend WithEvents StockQuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MinStockQuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NotifyAdminForQuantityBelowTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OrderMinimumQuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OrderMaximumQuantityTextBox As System.Windows.Forms.TextBox
    Friend WithEvents cmbLowStockActivityID As System.Windows.Forms.ComboBox
    Friend WithEvents LowStockActivityIDTextBox As System.Windows.Forms.TextBox
    Friend WithEvents tabDownload As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents DownloadActivationTypeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents txtSampleDownloadFile As System.Windows.Forms.TextBox
    Friend WithEvents txtDownloadFile As System.Windows.Forms.TextBox
    Friend WithEvents chkIsDownload As System.Windows.Forms.CheckBox
    Friend WithEvents lblhdnDownloadID As System.Windows.Forms.Label
    Friend WithEvents lblhdnSampleDownloadID As System.Windows.Forms.Label
    Friend WithEvents btnUploadSample As System.Windows.Forms.Button
    Friend WithEvents btnUpload As System.Windows.Forms.Button
    Friend WithEvents btnBrowseSampleDownload As System.Windows.Forms.Button
    Friend WithEvents btnBrowseDownload As System.Windows.Forms.Button
    Friend WithEvents btnRemoveSampleDownload As System.Windows.Forms.Button
    Friend WithEvents lblSampleDownloadFile As System.Windows.Forms.Label
    Friend WithEvents btnRemoveDownload As System.Windows.Forms.Button
    Friend WithEvents lblDownloadFile As System.Windows.Forms.Label
    Friend WithEvents txtSampleDownloadURL As System.Windows.Forms.TextBox
    Friend WithEvents txtDownloadURL As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxDownloads As System.Windows.Forms.TextBox
    Friend WithEvents chkUseSampleDownloadURL As System.Windows.Forms.CheckBox
    Friend WithEvents chkHasSampleDownload As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnlimitedDownloads As System.Windows.Forms.CheckBox
    Friend WithEvents chkUseDownloadURL As System.Windows.Forms.CheckBox
    Friend WithEvents chkHasUserAgreement As System.Windows.Forms.CheckBox
    Friend WithEvents txtDownloadExpirationDays As System.Windows.Forms.TextBox
    Friend WithEvents txtUserAgreement As System.Windows.Forms.TextBox
    Friend WithEvents cmbDownloadActivationType As System.Windows.Forms.ComboBox
    Friend WithEvents tabMisc As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents hdnGiftCardType As System.Windows.Forms.TextBox
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents cmbGiftCardType As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents chkIsGiftCard As System.Windows.Forms.CheckBox
    Friend WithEvents txtMaximumCustomerEnteredPrice As System.Windows.Forms.TextBox
    Friend WithEvents txtMinimumCustomerEnteredPrice As System.Windows.Forms.TextBox
    Friend WithEvents chkCustomerEntersPrice As System.Windows.Forms.CheckBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents txtTotalCycles As System.Windows.Forms.TextBox
    Friend WithEvents chkIsRecurring As System.Windows.Forms.CheckBox
    Friend WithEvents txtCycleLength As System.Windows.Forms.TextBox
    Friend WithEvents txtCyclePeriod As System.Windows.Forms.TextBox
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlMultiple As Telerik.WinControls.UI.RadPanel
    Friend WithEvents cmbTemplate As System.Windows.Forms.ComboBox
    Friend WithEvents ddLanguage As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents ShortDescriptionLabel As System.Windows.Forms.Label
    Friend WithEvents NameLabel1 As System.Windows.Forms.Label
    Friend WithEvents AdminCommentLabel1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents NameLabel As System.Windows.Forms.Label
    Friend WithEvents txtGTIN As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkPreOrder As System.Windows.Forms.CheckBox
    Friend WithEvents txtAllowedQuantities As System.Windows.Forms.TextBox
    Friend WithEvents chkACL As System.Windows.Forms.CheckBox

    Private gblMediaStoreInDb As Boolean
End Class
