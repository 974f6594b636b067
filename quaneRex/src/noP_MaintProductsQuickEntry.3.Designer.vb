Partial Class noP_MaintProductsQuickEntry
    Inherits quaneRex.frmCommon

    'Recreated layout: the other designer parts of this class declare these controls but held no
    ' InitializeComponent. Controls the code finds by name are direct children of those containers.
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim colImg As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim ProductCostLabel As System.Windows.Forms.Label
        Dim TaxCategoryLabel As System.Windows.Forms.Label
        Dim DisplayOrderLabel As System.Windows.Forms.Label
        Dim VendorLabel As System.Windows.Forms.Label
        Dim ParentProductIdLabel As System.Windows.Forms.Label
        Dim WeightLabel As System.Windows.Forms.Label
        Dim LengthLabel As System.Windows.Forms.Label
        Dim HeightLabel As System.Windows.Forms.Label
        Dim MetaDescriptionLabel As System.Windows.Forms.Label
        Dim ManageInventoryLabel As System.Windows.Forms.Label
        Dim StockQuantityLabel As System.Windows.Forms.Label
        Dim MinStockQuantityLabel As System.Windows.Forms.Label
        Dim NotifyAdminLabel As System.Windows.Forms.Label
        Dim BackordersLabel As System.Windows.Forms.Label
        Dim OrderMinimumQuantityLabel As System.Windows.Forms.Label
        Dim OrderMaximumQuantityLabel As System.Windows.Forms.Label
        Dim AllowedQuantitiesLabel As System.Windows.Forms.Label
        Dim WarehouseLabel As System.Windows.Forms.Label
        Dim DeliveryDateLabel As System.Windows.Forms.Label
        Dim PreOrderStartLabel As System.Windows.Forms.Label
        Dim Label33DL As System.Windows.Forms.Label
        Dim MaxDownloadsLabel As System.Windows.Forms.Label
        Dim DownloadExpirationDaysLabel As System.Windows.Forms.Label
        Dim DownloadActivationTypeLabel As System.Windows.Forms.Label
        Dim DownloadFileLabel As System.Windows.Forms.Label
        Dim SampleDownloadFileLabel As System.Windows.Forms.Label
        Dim AdditionalShippingChargeLabel As System.Windows.Forms.Label
        Dim MinimumCustomerEnteredPriceLabel As System.Windows.Forms.Label
        Dim MaximumCustomerEnteredPriceLabel As System.Windows.Forms.Label
        Dim SpecialPriceLabel As System.Windows.Forms.Label
        Dim SpecialPriceBeginLabel As System.Windows.Forms.Label
        Dim SpecialPriceEndLabel As System.Windows.Forms.Label
        Dim BasePriceLabel As System.Windows.Forms.Label
        Dim BasePriceUnitLabel As System.Windows.Forms.Label
        Dim BasePriceBaseAmountLabel As System.Windows.Forms.Label
        Dim BasePriceBaseUnitLabel As System.Windows.Forms.Label
        Dim GiftCardTypeLabel As System.Windows.Forms.Label
        Dim CycleLengthLabel As System.Windows.Forms.Label
        Dim TotalCyclesLabel As System.Windows.Forms.Label
        Me.Office2010BlueTheme1 = New Telerik.WinControls.Themes.Office2010BlueTheme()
        Me.conMenuImageDelete2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuitem2delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.conMenuImageDelete = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDownload = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileSampleDownload = New System.Windows.Forms.OpenFileDialog()
        Me.gvAttr = New Telerik.WinControls.UI.MasterGridViewTemplate()
        Me.gvAttrTemplate = New Telerik.WinControls.UI.MasterGridViewTemplate()
        Me.ItemTemplate = New Microsoft.VisualBasic.PowerPacks.DataRepeaterItem()
        Me.RadSplitContainerHorizontal = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbSearchBy = New System.Windows.Forms.ComboBox()
        Me.txtSearchBy = New System.Windows.Forms.TextBox()
        Me.cmbSearchCriteria = New System.Windows.Forms.ComboBox()
        Me.btnGetProducts = New System.Windows.Forms.Button()
        Me.chkDeletedOnly = New System.Windows.Forms.CheckBox()
        Me.gvProducts = New Telerik.WinControls.UI.RadGridView()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel3 = New Telerik.WinControls.UI.SplitPanel()
        Me.pnlProducts = New Telerik.WinControls.UI.RadPanel()
        Me.ddLanguage = New Telerik.WinControls.UI.RadDropDownList()
        Me.btnProductSubmit = New Telerik.WinControls.UI.RadButton()
        Me.btnProductClear = New Telerik.WinControls.UI.RadButton()
        Me.btnproductdelete = New Telerik.WinControls.UI.RadButton()
        Me.lblConfirmProduct = New Telerik.WinControls.UI.RadLabel()
        Me.hdnProductID = New Telerik.WinControls.UI.RadLabel()
        Me.NameLabel1 = New System.Windows.Forms.Label()
        Me.NameTextBox1 = New System.Windows.Forms.TextBox()
        Me.ShortDescriptionLabel = New System.Windows.Forms.Label()
        Me.ShortDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.pg = New Telerik.WinControls.UI.RadPageView()
        Me.btnImgBrowse = New Telerik.WinControls.UI.RadButton()
        Me.btnDeletePicture = New Telerik.WinControls.UI.RadButton()
        Me.txtAddproductImage = New System.Windows.Forms.TextBox()
        Me.ProductPictureIDTextbox = New System.Windows.Forms.TextBox()
        Me.lcPic = New Telerik.WinControls.UI.RadListControl()
        Me.pgProduct = New Telerik.WinControls.UI.RadPageViewPage()
        Me.pgLongDesc = New Telerik.WinControls.UI.RadPageViewPage()
        Me.pgInventory = New Telerik.WinControls.UI.RadPageViewPage()
        Me.pgDownload = New Telerik.WinControls.UI.RadPageViewPage()
        Me.pgMisc = New Telerik.WinControls.UI.RadPageViewPage()
        Me.pgSpecs = New Telerik.WinControls.UI.RadPageViewPage()
        Me.pgAttr = New Telerik.WinControls.UI.RadPageViewPage()
        Me.pgCat = New Telerik.WinControls.UI.RadPageViewPage()
        Me.pgFile = New Telerik.WinControls.UI.RadPageViewPage()
        Me.RadPageViewPage1 = New Telerik.WinControls.UI.RadPageViewPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SKUTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ManufacturerPartNumberTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtGTIN = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PriceTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.OldPriceTextBox = New System.Windows.Forms.TextBox()
        ProductCostLabel = New System.Windows.Forms.Label()
        Me.ProductCost = New System.Windows.Forms.TextBox()
        TaxCategoryLabel = New System.Windows.Forms.Label()
        Me.cmbTaxCategoryID = New System.Windows.Forms.ComboBox()
        Me.IsTaxExemptCheckBox = New System.Windows.Forms.CheckBox()
        Me.chkCallForPrice = New System.Windows.Forms.CheckBox()
        Me.DisableBuyButtonCheckBox = New System.Windows.Forms.CheckBox()
        DisplayOrderLabel = New System.Windows.Forms.Label()
        Me.DisplayOrderTextBox = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmbTemplate = New System.Windows.Forms.ComboBox()
        VendorLabel = New System.Windows.Forms.Label()
        Me.cmbVendor = New System.Windows.Forms.ComboBox()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.MaskedTextBox2 = New System.Windows.Forms.MaskedTextBox()
        Me.PublishedCheckBox = New System.Windows.Forms.CheckBox()
        Me.chkShowOnHomePage = New System.Windows.Forms.CheckBox()
        Me.chkAllowCustomerReviews = New System.Windows.Forms.CheckBox()
        Me.chkACL = New System.Windows.Forms.CheckBox()
        Me.DeletedCheckBox = New System.Windows.Forms.CheckBox()
        Me.lblLimitedToStores = New System.Windows.Forms.Label()
        Me.chkLimitedToStores = New System.Windows.Forms.CheckBox()
        Me.RadGroupBox6 = New Telerik.WinControls.UI.RadGroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbProductType = New System.Windows.Forms.ComboBox()
        ParentProductIdLabel = New System.Windows.Forms.Label()
        Me.txtParentProductid = New System.Windows.Forms.TextBox()
        Me.chkShowIndividually = New System.Windows.Forms.CheckBox()
        WeightLabel = New System.Windows.Forms.Label()
        Me.WeightTextBox = New System.Windows.Forms.TextBox()
        LengthLabel = New System.Windows.Forms.Label()
        Me.LengthTextBox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.WidthTextBox = New System.Windows.Forms.TextBox()
        HeightLabel = New System.Windows.Forms.Label()
        Me.HeightTextBox = New System.Windows.Forms.TextBox()
        Me.AdminCommentLabel1 = New System.Windows.Forms.Label()
        Me.AdminCommentTextBox = New System.Windows.Forms.TextBox()
        Me.btnReloadLongDesc = New Telerik.WinControls.UI.RadButton()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.MetaTitleTextBox = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.MetaKeywordsTextBox = New System.Windows.Forms.TextBox()
        MetaDescriptionLabel = New System.Windows.Forms.Label()
        Me.MetaDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.lblSEOName = New System.Windows.Forms.Label()
        Me.txtSEOName = New System.Windows.Forms.TextBox()
        Me.lbl_hdnSeoId = New System.Windows.Forms.Label()
        ManageInventoryLabel = New System.Windows.Forms.Label()
        Me.cmbManageInventory = New System.Windows.Forms.ComboBox()
        StockQuantityLabel = New System.Windows.Forms.Label()
        Me.StockQuantityTextBox = New System.Windows.Forms.TextBox()
        MinStockQuantityLabel = New System.Windows.Forms.Label()
        Me.MinStockQuantityTextBox = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.cmbLowStockActivityID = New System.Windows.Forms.ComboBox()
        NotifyAdminLabel = New System.Windows.Forms.Label()
        Me.NotifyAdminForQuantityBelowTextBox = New System.Windows.Forms.TextBox()
        BackordersLabel = New System.Windows.Forms.Label()
        Me.cmbBackorders = New System.Windows.Forms.ComboBox()
        OrderMinimumQuantityLabel = New System.Windows.Forms.Label()
        Me.OrderMinimumQuantityTextBox = New System.Windows.Forms.TextBox()
        OrderMaximumQuantityLabel = New System.Windows.Forms.Label()
        Me.OrderMaximumQuantityTextBox = New System.Windows.Forms.TextBox()
        AllowedQuantitiesLabel = New System.Windows.Forms.Label()
        Me.txtAllowedQuantities = New System.Windows.Forms.TextBox()
        Me.chkDisplayStockLevels = New System.Windows.Forms.CheckBox()
        Me.chkDisplayStockQuantity = New System.Windows.Forms.CheckBox()
        Me.chkOnlyAddExistingAttrCombos = New System.Windows.Forms.CheckBox()
        WarehouseLabel = New System.Windows.Forms.Label()
        Me.cmbWarehouse = New System.Windows.Forms.ComboBox()
        Me.chkUseMultipleWarehouses = New System.Windows.Forms.CheckBox()
        DeliveryDateLabel = New System.Windows.Forms.Label()
        Me.cmbDeliveryDate = New System.Windows.Forms.ComboBox()
        Me.RadGroupBox5 = New Telerik.WinControls.UI.RadGroupBox()
        Me.chkPreOrder = New System.Windows.Forms.CheckBox()
        PreOrderStartLabel = New System.Windows.Forms.Label()
        Me.dtPreOrder = New Telerik.WinControls.UI.RadDateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAvailableStartDate = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAvailableEndDate = New System.Windows.Forms.MaskedTextBox()
        Label33DL = New System.Windows.Forms.Label()
        Me.chkIsDownload = New System.Windows.Forms.CheckBox()
        Me.chkUnlimitedDownloads = New System.Windows.Forms.CheckBox()
        MaxDownloadsLabel = New System.Windows.Forms.Label()
        Me.txtMaxDownloads = New System.Windows.Forms.TextBox()
        DownloadExpirationDaysLabel = New System.Windows.Forms.Label()
        Me.txtDownloadExpirationDays = New System.Windows.Forms.TextBox()
        DownloadActivationTypeLabel = New System.Windows.Forms.Label()
        Me.cmbDownloadActivationType = New System.Windows.Forms.ComboBox()
        Me.DownloadActivationTypeTextBox = New System.Windows.Forms.TextBox()
        DownloadFileLabel = New System.Windows.Forms.Label()
        Me.txtDownloadFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseDownload = New System.Windows.Forms.Button()
        Me.btnUpload = New System.Windows.Forms.Button()
        Me.lblDownloadFile = New System.Windows.Forms.Label()
        Me.btnRemoveDownload = New System.Windows.Forms.Button()
        Me.lblhdnDownloadID = New System.Windows.Forms.Label()
        Me.chkUseDownloadURL = New System.Windows.Forms.CheckBox()
        Me.txtDownloadURL = New System.Windows.Forms.TextBox()
        Me.chkHasSampleDownload = New System.Windows.Forms.CheckBox()
        SampleDownloadFileLabel = New System.Windows.Forms.Label()
        Me.txtSampleDownloadFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseSampleDownload = New System.Windows.Forms.Button()
        Me.btnUploadSample = New System.Windows.Forms.Button()
        Me.lblSampleDownloadFile = New System.Windows.Forms.Label()
        Me.btnRemoveSampleDownload = New System.Windows.Forms.Button()
        Me.lblhdnSampleDownloadID = New System.Windows.Forms.Label()
        Me.chkUseSampleDownloadURL = New System.Windows.Forms.CheckBox()
        Me.txtSampleDownloadURL = New System.Windows.Forms.TextBox()
        Me.chkHasUserAgreement = New System.Windows.Forms.CheckBox()
        Me.txtUserAgreement = New System.Windows.Forms.TextBox()
        Me.RadGroupBox1 = New Telerik.WinControls.UI.RadGroupBox()
        Me.IsShipEnabledCheckBox = New System.Windows.Forms.CheckBox()
        Me.IsFreeShippingCheckBox = New System.Windows.Forms.CheckBox()
        Me.chkShipSeparately = New System.Windows.Forms.CheckBox()
        AdditionalShippingChargeLabel = New System.Windows.Forms.Label()
        Me.AdditionalShippingChargeTextBox = New System.Windows.Forms.TextBox()
        Me.RadGroupBox4 = New Telerik.WinControls.UI.RadGroupBox()
        Me.chkCustomerEntersPrice = New System.Windows.Forms.CheckBox()
        MinimumCustomerEnteredPriceLabel = New System.Windows.Forms.Label()
        Me.txtMinimumCustomerEnteredPrice = New System.Windows.Forms.TextBox()
        MaximumCustomerEnteredPriceLabel = New System.Windows.Forms.Label()
        Me.txtMaximumCustomerEnteredPrice = New System.Windows.Forms.TextBox()
        Me.RadGroupBox8 = New Telerik.WinControls.UI.RadGroupBox()
        SpecialPriceLabel = New System.Windows.Forms.Label()
        Me.txtSpecialPrice = New System.Windows.Forms.TextBox()
        SpecialPriceBeginLabel = New System.Windows.Forms.Label()
        Me.dtSpecialPriceBegin = New Telerik.WinControls.UI.RadDateTimePicker()
        SpecialPriceEndLabel = New System.Windows.Forms.Label()
        Me.dtSpecialPriceEnd = New Telerik.WinControls.UI.RadDateTimePicker()
        Me.RadGroupBox10 = New Telerik.WinControls.UI.RadGroupBox()
        Me.chkIsBasePriceEnabled = New System.Windows.Forms.CheckBox()
        BasePriceLabel = New System.Windows.Forms.Label()
        Me.txtBasePrice = New System.Windows.Forms.TextBox()
        BasePriceUnitLabel = New System.Windows.Forms.Label()
        Me.ddBasePriceUnit = New System.Windows.Forms.ComboBox()
        BasePriceBaseAmountLabel = New System.Windows.Forms.Label()
        Me.txtBasePriceBaseAmount = New System.Windows.Forms.TextBox()
        BasePriceBaseUnitLabel = New System.Windows.Forms.Label()
        Me.ddBasePriceBaseUnit = New System.Windows.Forms.ComboBox()
        Me.chkIsService = New System.Windows.Forms.CheckBox()
        Me.RadGroupBox2 = New Telerik.WinControls.UI.RadGroupBox()
        Me.chkIsGiftCard = New System.Windows.Forms.CheckBox()
        GiftCardTypeLabel = New System.Windows.Forms.Label()
        Me.cmbGiftCardType = New System.Windows.Forms.ComboBox()
        Me.lblOverrideAmt = New System.Windows.Forms.Label()
        Me.txtOverrideGiftCardAmt = New System.Windows.Forms.TextBox()
        Me.RadGroupBox3 = New Telerik.WinControls.UI.RadGroupBox()
        Me.chkIsRecurring = New System.Windows.Forms.CheckBox()
        CycleLengthLabel = New System.Windows.Forms.Label()
        Me.txtCycleLength = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtCyclePeriod = New System.Windows.Forms.TextBox()
        TotalCyclesLabel = New System.Windows.Forms.Label()
        Me.txtTotalCycles = New System.Windows.Forms.TextBox()
        Me.RadGroupBox7 = New Telerik.WinControls.UI.RadGroupBox()
        Me.chkIsRental = New System.Windows.Forms.CheckBox()
        Me.lblRentalPeriodLength = New System.Windows.Forms.Label()
        Me.txtRentalPeriodLength = New Telerik.WinControls.UI.RadSpinEditor()
        Me.lblRentalPeriodType = New System.Windows.Forms.Label()
        Me.cmbRentalPeriodType = New System.Windows.Forms.ComboBox()
        Me.RadGroupBox9 = New Telerik.WinControls.UI.RadGroupBox()
        Me.chkMarkAsNew = New Telerik.WinControls.UI.RadCheckBox()
        Me.lblMarkAsNewStart = New System.Windows.Forms.Label()
        Me.dtMarkAsNewStart = New Telerik.WinControls.UI.RadDateTimePicker()
        Me.lblMarkAsNewEnd = New System.Windows.Forms.Label()
        Me.dtMarkAsNewEnd = New Telerik.WinControls.UI.RadDateTimePicker()
        Me.gvspecs = New Telerik.WinControls.UI.RadGridView()
        Me.drSpec = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.lblSpec = New System.Windows.Forms.Label()
        Me.lblspecId = New System.Windows.Forms.Label()
        Me.lblSpecValId = New System.Windows.Forms.Label()
        Me.ddSpecVal = New System.Windows.Forms.ComboBox()
        Me.txtSpecVal = New System.Windows.Forms.TextBox()
        Me.lblSpecValName = New System.Windows.Forms.Label()
        Me.gvatt = New Telerik.WinControls.UI.RadGridView()
        Me.listCat = New System.Windows.Forms.CheckedListBox()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.txtPicFolderMonitor = New Telerik.WinControls.UI.RadBrowseEditor()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.txtPicFolderBackup = New Telerik.WinControls.UI.RadBrowseEditor()
        Me.btnStorePictures = New Telerik.WinControls.UI.RadButton()
        Me.btnPrint = New Telerik.WinControls.UI.RadButton()
        CType(Me.gvProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvProducts.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvspecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvspecs.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvatt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvatt.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.conMenuImageDelete2.SuspendLayout()
        Me.conMenuImageDelete.SuspendLayout()
        Me.RadSplitContainerHorizontal.SuspendLayout()
        Me.SplitPanel1.SuspendLayout()
        Me.SplitPanel2.SuspendLayout()
        Me.RadSplitContainer1.SuspendLayout()
        Me.SplitPanel3.SuspendLayout()
        Me.pnlProducts.SuspendLayout()
        Me.pg.SuspendLayout()
        Me.pgProduct.SuspendLayout()
        Me.pgLongDesc.SuspendLayout()
        Me.pgInventory.SuspendLayout()
        Me.pgDownload.SuspendLayout()
        Me.pgMisc.SuspendLayout()
        Me.pgSpecs.SuspendLayout()
        Me.pgAttr.SuspendLayout()
        Me.pgCat.SuspendLayout()
        Me.pgFile.SuspendLayout()
        Me.RadGroupBox6.SuspendLayout()
        Me.RadGroupBox5.SuspendLayout()
        Me.RadGroupBox1.SuspendLayout()
        Me.RadGroupBox4.SuspendLayout()
        Me.RadGroupBox8.SuspendLayout()
        Me.RadGroupBox10.SuspendLayout()
        Me.RadGroupBox2.SuspendLayout()
        Me.RadGroupBox3.SuspendLayout()
        Me.RadGroupBox7.SuspendLayout()
        Me.RadGroupBox9.SuspendLayout()
        Me.drSpec.ItemTemplate.SuspendLayout()
        Me.drSpec.SuspendLayout()
        Me.SuspendLayout()
        '
        'Office2010BlueTheme1
        '
        '
        'conMenuImageDelete2
        '
        Me.conMenuImageDelete2.Name = "conMenuImageDelete2"
        Me.conMenuImageDelete2.Size = New System.Drawing.Size(108, 26)
        Me.conMenuImageDelete2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menuitem2delete})
        '
        'menuitem2delete
        '
        Me.menuitem2delete.Name = "menuitem2delete"
        Me.menuitem2delete.Size = New System.Drawing.Size(107, 22)
        Me.menuitem2delete.Text = "Delete"
        '
        'conMenuImageDelete
        '
        Me.conMenuImageDelete.Name = "conMenuImageDelete"
        Me.conMenuImageDelete.Size = New System.Drawing.Size(108, 26)
        Me.conMenuImageDelete.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolDelete})
        '
        'ToolDelete
        '
        Me.ToolDelete.Name = "ToolDelete"
        Me.ToolDelete.Size = New System.Drawing.Size(107, 22)
        Me.ToolDelete.Text = "Delete"
        '
        'OpenFileDownload
        '
        Me.OpenFileDownload.Title = "Select Download File"
        '
        'OpenFileSampleDownload
        '
        Me.OpenFileSampleDownload.Title = "Select Sample Download File"
        '
        'gvAttr
        '
        '
        'gvAttrTemplate
        '
        '
        'ItemTemplate
        '
        Me.ItemTemplate.Name = "ItemTemplate"
        Me.ItemTemplate.Size = New System.Drawing.Size(300, 30)
        '
        'RadSplitContainerHorizontal
        '
        Me.RadSplitContainerHorizontal.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainerHorizontal.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainerHorizontal.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainerHorizontal.Location = New System.Drawing.Point(0, 0)
        Me.RadSplitContainerHorizontal.Name = "RadSplitContainerHorizontal"
        Me.RadSplitContainerHorizontal.Size = New System.Drawing.Size(1300, 760)
        Me.RadSplitContainerHorizontal.TabIndex = 0
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.Label5)
        Me.SplitPanel1.Controls.Add(Me.PictureBox1)
        Me.SplitPanel1.Controls.Add(Me.Label6)
        Me.SplitPanel1.Controls.Add(Me.cmbSearchBy)
        Me.SplitPanel1.Controls.Add(Me.txtSearchBy)
        Me.SplitPanel1.Controls.Add(Me.cmbSearchCriteria)
        Me.SplitPanel1.Controls.Add(Me.btnGetProducts)
        Me.SplitPanel1.Controls.Add(Me.chkDeletedOnly)
        Me.SplitPanel1.Controls.Add(Me.gvProducts)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        Me.SplitPanel1.Size = New System.Drawing.Size(360, 760)
        Me.SplitPanel1.TabIndex = 0
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.RadSplitContainer1)
        Me.SplitPanel2.Location = New System.Drawing.Point(364, 0)
        Me.SplitPanel2.Name = "SplitPanel2"
        Me.SplitPanel2.Size = New System.Drawing.Size(936, 760)
        Me.SplitPanel2.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(300, 26)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Product Quick Entry"
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(312, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 26)
        Me.PictureBox1.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Search By"
        '
        'cmbSearchBy
        '
        Me.cmbSearchBy.Location = New System.Drawing.Point(70, 38)
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.cmbSearchBy.Size = New System.Drawing.Size(180, 21)
        Me.cmbSearchBy.TabIndex = 3
        Me.cmbSearchBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'txtSearchBy
        '
        Me.txtSearchBy.Location = New System.Drawing.Point(70, 64)
        Me.txtSearchBy.Name = "txtSearchBy"
        Me.txtSearchBy.Size = New System.Drawing.Size(180, 20)
        Me.txtSearchBy.TabIndex = 4
        '
        'cmbSearchCriteria
        '
        Me.cmbSearchCriteria.Location = New System.Drawing.Point(70, 64)
        Me.cmbSearchCriteria.Name = "cmbSearchCriteria"
        Me.cmbSearchCriteria.Size = New System.Drawing.Size(180, 21)
        Me.cmbSearchCriteria.TabIndex = 5
        Me.cmbSearchCriteria.Visible = False
        Me.cmbSearchCriteria.DropDownWidth = 300
        '
        'btnGetProducts
        '
        Me.btnGetProducts.Location = New System.Drawing.Point(258, 62)
        Me.btnGetProducts.Name = "btnGetProducts"
        Me.btnGetProducts.Size = New System.Drawing.Size(94, 24)
        Me.btnGetProducts.TabIndex = 6
        Me.btnGetProducts.Text = "Get Products"
        '
        'chkDeletedOnly
        '
        Me.chkDeletedOnly.Location = New System.Drawing.Point(70, 90)
        Me.chkDeletedOnly.Name = "chkDeletedOnly"
        Me.chkDeletedOnly.Size = New System.Drawing.Size(180, 20)
        Me.chkDeletedOnly.TabIndex = 7
        Me.chkDeletedOnly.Text = "Deleted products only"
        '
        'gvProducts
        '
        Me.gvProducts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvProducts.MasterTemplate.AllowAddNewRow = False
        Me.gvProducts.MasterTemplate.AllowDeleteRow = False
        Me.gvProducts.MasterTemplate.AllowEditRow = False
        colImg.HeaderText = "Img"
        colImg.Name = "Img"
        colImg.Width = 50
        Me.gvProducts.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {colImg})
        Me.gvProducts.Location = New System.Drawing.Point(4, 116)
        Me.gvProducts.Name = "gvProducts"
        Me.gvProducts.Size = New System.Drawing.Size(352, 640)
        Me.gvProducts.TabIndex = 8
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel3)
        Me.RadSplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        Me.RadSplitContainer1.Size = New System.Drawing.Size(936, 760)
        Me.RadSplitContainer1.TabIndex = 0
        '
        'SplitPanel3
        '
        Me.SplitPanel3.Controls.Add(Me.pnlProducts)
        Me.SplitPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel3.Name = "SplitPanel3"
        Me.SplitPanel3.Size = New System.Drawing.Size(936, 760)
        Me.SplitPanel3.TabIndex = 0
        '
        'pnlProducts
        '
        Me.pnlProducts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlProducts.Controls.Add(Me.ddLanguage)
        Me.pnlProducts.Controls.Add(Me.btnProductSubmit)
        Me.pnlProducts.Controls.Add(Me.btnProductClear)
        Me.pnlProducts.Controls.Add(Me.btnproductdelete)
        Me.pnlProducts.Controls.Add(Me.lblConfirmProduct)
        Me.pnlProducts.Controls.Add(Me.hdnProductID)
        Me.pnlProducts.Controls.Add(Me.NameLabel1)
        Me.pnlProducts.Controls.Add(Me.NameTextBox1)
        Me.pnlProducts.Controls.Add(Me.ShortDescriptionLabel)
        Me.pnlProducts.Controls.Add(Me.ShortDescriptionTextBox)
        Me.pnlProducts.Controls.Add(Me.pg)
        Me.pnlProducts.Controls.Add(Me.btnImgBrowse)
        Me.pnlProducts.Controls.Add(Me.btnDeletePicture)
        Me.pnlProducts.Controls.Add(Me.txtAddproductImage)
        Me.pnlProducts.Controls.Add(Me.ProductPictureIDTextbox)
        Me.pnlProducts.Controls.Add(Me.lcPic)
        Me.pnlProducts.Location = New System.Drawing.Point(0, 0)
        Me.pnlProducts.Name = "pnlProducts"
        Me.pnlProducts.Size = New System.Drawing.Size(936, 760)
        Me.pnlProducts.TabIndex = 0
        '
        'ddLanguage
        '
        Me.ddLanguage.Location = New System.Drawing.Point(8, 8)
        Me.ddLanguage.Name = "ddLanguage"
        Me.ddLanguage.Size = New System.Drawing.Size(160, 20)
        Me.ddLanguage.TabIndex = 0
        '
        'btnProductSubmit
        '
        Me.btnProductSubmit.Location = New System.Drawing.Point(180, 6)
        Me.btnProductSubmit.Name = "btnProductSubmit"
        Me.btnProductSubmit.Size = New System.Drawing.Size(80, 24)
        Me.btnProductSubmit.TabIndex = 1
        Me.btnProductSubmit.Text = "Save"
        '
        'btnProductClear
        '
        Me.btnProductClear.Location = New System.Drawing.Point(266, 6)
        Me.btnProductClear.Name = "btnProductClear"
        Me.btnProductClear.Size = New System.Drawing.Size(80, 24)
        Me.btnProductClear.TabIndex = 2
        Me.btnProductClear.Text = "Clear"
        '
        'btnproductdelete
        '
        Me.btnproductdelete.Location = New System.Drawing.Point(352, 6)
        Me.btnproductdelete.Name = "btnproductdelete"
        Me.btnproductdelete.Size = New System.Drawing.Size(80, 24)
        Me.btnproductdelete.TabIndex = 3
        Me.btnproductdelete.Text = "Delete"
        '
        'lblConfirmProduct
        '
        Me.lblConfirmProduct.Location = New System.Drawing.Point(444, 10)
        Me.lblConfirmProduct.Name = "lblConfirmProduct"
        Me.lblConfirmProduct.Size = New System.Drawing.Size(300, 18)
        Me.lblConfirmProduct.TabIndex = 4
        '
        'hdnProductID
        '
        Me.hdnProductID.Location = New System.Drawing.Point(760, 10)
        Me.hdnProductID.Name = "hdnProductID"
        Me.hdnProductID.Size = New System.Drawing.Size(60, 18)
        Me.hdnProductID.TabIndex = 5
        Me.hdnProductID.Visible = False
        '
        'NameLabel1
        '
        Me.NameLabel1.Location = New System.Drawing.Point(8, 43)
        Me.NameLabel1.Name = "NameLabel1"
        Me.NameLabel1.Size = New System.Drawing.Size(110, 13)
        Me.NameLabel1.TabIndex = 6
        Me.NameLabel1.Text = "Product Name"
        '
        'NameTextBox1
        '
        Me.NameTextBox1.Location = New System.Drawing.Point(120, 40)
        Me.NameTextBox1.Name = "NameTextBox1"
        Me.NameTextBox1.Size = New System.Drawing.Size(530, 20)
        Me.NameTextBox1.TabIndex = 7
        '
        'ShortDescriptionLabel
        '
        Me.ShortDescriptionLabel.Location = New System.Drawing.Point(8, 69)
        Me.ShortDescriptionLabel.Name = "ShortDescriptionLabel"
        Me.ShortDescriptionLabel.Size = New System.Drawing.Size(110, 13)
        Me.ShortDescriptionLabel.TabIndex = 8
        Me.ShortDescriptionLabel.Text = "Short Description"
        '
        'ShortDescriptionTextBox
        '
        Me.ShortDescriptionTextBox.Location = New System.Drawing.Point(120, 66)
        Me.ShortDescriptionTextBox.Name = "ShortDescriptionTextBox"
        Me.ShortDescriptionTextBox.Size = New System.Drawing.Size(530, 52)
        Me.ShortDescriptionTextBox.TabIndex = 9
        Me.ShortDescriptionTextBox.Multiline = True
        Me.ShortDescriptionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'pg
        '
        Me.pg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pg.Controls.Add(Me.pgProduct)
        Me.pg.Controls.Add(Me.pgLongDesc)
        Me.pg.Controls.Add(Me.pgInventory)
        Me.pg.Controls.Add(Me.pgDownload)
        Me.pg.Controls.Add(Me.pgMisc)
        Me.pg.Controls.Add(Me.pgSpecs)
        Me.pg.Controls.Add(Me.pgAttr)
        Me.pg.Controls.Add(Me.pgCat)
        Me.pg.Controls.Add(Me.pgFile)
        Me.pg.Location = New System.Drawing.Point(8, 124)
        Me.pg.Name = "pg"
        Me.pg.Size = New System.Drawing.Size(650, 628)
        Me.pg.TabIndex = 10
        Me.pg.SelectedPage = Me.pgProduct
        '
        'btnImgBrowse
        '
        Me.btnImgBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImgBrowse.Location = New System.Drawing.Point(666, 40)
        Me.btnImgBrowse.Name = "btnImgBrowse"
        Me.btnImgBrowse.Size = New System.Drawing.Size(128, 24)
        Me.btnImgBrowse.TabIndex = 11
        Me.btnImgBrowse.Text = "Browse Images"
        '
        'btnDeletePicture
        '
        Me.btnDeletePicture.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeletePicture.Location = New System.Drawing.Point(800, 40)
        Me.btnDeletePicture.Name = "btnDeletePicture"
        Me.btnDeletePicture.Size = New System.Drawing.Size(128, 24)
        Me.btnDeletePicture.TabIndex = 12
        Me.btnDeletePicture.Text = "Delete Picture"
        '
        'txtAddproductImage
        '
        Me.txtAddproductImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddproductImage.Location = New System.Drawing.Point(666, 70)
        Me.txtAddproductImage.Name = "txtAddproductImage"
        Me.txtAddproductImage.Size = New System.Drawing.Size(262, 44)
        Me.txtAddproductImage.TabIndex = 13
        Me.txtAddproductImage.Text = "Drop image files here"
        Me.txtAddproductImage.AllowDrop = True
        Me.txtAddproductImage.Multiline = True
        Me.txtAddproductImage.ReadOnly = True
        '
        'ProductPictureIDTextbox
        '
        Me.ProductPictureIDTextbox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProductPictureIDTextbox.Location = New System.Drawing.Point(666, 120)
        Me.ProductPictureIDTextbox.Name = "ProductPictureIDTextbox"
        Me.ProductPictureIDTextbox.Size = New System.Drawing.Size(80, 20)
        Me.ProductPictureIDTextbox.TabIndex = 14
        Me.ProductPictureIDTextbox.ReadOnly = True
        '
        'lcPic
        '
        Me.lcPic.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lcPic.ContextMenuStrip = Me.conMenuImageDelete2
        Me.lcPic.Location = New System.Drawing.Point(666, 146)
        Me.lcPic.Name = "lcPic"
        Me.lcPic.Size = New System.Drawing.Size(262, 606)
        Me.lcPic.TabIndex = 15
        '
        'pgProduct
        '
        Me.pgProduct.Controls.Add(Me.Label1)
        Me.pgProduct.Controls.Add(Me.SKUTextBox)
        Me.pgProduct.Controls.Add(Me.Label2)
        Me.pgProduct.Controls.Add(Me.ManufacturerPartNumberTextBox)
        Me.pgProduct.Controls.Add(Me.Label7)
        Me.pgProduct.Controls.Add(Me.txtGTIN)
        Me.pgProduct.Controls.Add(Me.Label8)
        Me.pgProduct.Controls.Add(Me.PriceTextBox)
        Me.pgProduct.Controls.Add(Me.Label9)
        Me.pgProduct.Controls.Add(Me.OldPriceTextBox)
        Me.pgProduct.Controls.Add(ProductCostLabel)
        Me.pgProduct.Controls.Add(Me.ProductCost)
        Me.pgProduct.Controls.Add(TaxCategoryLabel)
        Me.pgProduct.Controls.Add(Me.cmbTaxCategoryID)
        Me.pgProduct.Controls.Add(Me.IsTaxExemptCheckBox)
        Me.pgProduct.Controls.Add(Me.chkCallForPrice)
        Me.pgProduct.Controls.Add(Me.DisableBuyButtonCheckBox)
        Me.pgProduct.Controls.Add(DisplayOrderLabel)
        Me.pgProduct.Controls.Add(Me.DisplayOrderTextBox)
        Me.pgProduct.Controls.Add(Me.Label35)
        Me.pgProduct.Controls.Add(Me.cmbTemplate)
        Me.pgProduct.Controls.Add(VendorLabel)
        Me.pgProduct.Controls.Add(Me.cmbVendor)
        Me.pgProduct.Controls.Add(Me.MaskedTextBox1)
        Me.pgProduct.Controls.Add(Me.MaskedTextBox2)
        Me.pgProduct.Controls.Add(Me.PublishedCheckBox)
        Me.pgProduct.Controls.Add(Me.chkShowOnHomePage)
        Me.pgProduct.Controls.Add(Me.chkAllowCustomerReviews)
        Me.pgProduct.Controls.Add(Me.chkACL)
        Me.pgProduct.Controls.Add(Me.DeletedCheckBox)
        Me.pgProduct.Controls.Add(Me.lblLimitedToStores)
        Me.pgProduct.Controls.Add(Me.chkLimitedToStores)
        Me.pgProduct.Controls.Add(Me.RadGroupBox6)
        Me.pgProduct.Controls.Add(WeightLabel)
        Me.pgProduct.Controls.Add(Me.WeightTextBox)
        Me.pgProduct.Controls.Add(LengthLabel)
        Me.pgProduct.Controls.Add(Me.LengthTextBox)
        Me.pgProduct.Controls.Add(Me.Label15)
        Me.pgProduct.Controls.Add(Me.WidthTextBox)
        Me.pgProduct.Controls.Add(HeightLabel)
        Me.pgProduct.Controls.Add(Me.HeightTextBox)
        Me.pgProduct.Controls.Add(Me.AdminCommentLabel1)
        Me.pgProduct.Controls.Add(Me.AdminCommentTextBox)
        Me.pgProduct.Location = New System.Drawing.Point(10, 37)
        Me.pgProduct.Name = "pgProduct"
        Me.pgProduct.Size = New System.Drawing.Size(630, 580)
        Me.pgProduct.TabIndex = 0
        Me.pgProduct.Text = "Product"
        '
        'pgLongDesc
        '
        Me.pgLongDesc.Controls.Add(Me.btnReloadLongDesc)
        Me.pgLongDesc.Controls.Add(Me.Label36)
        Me.pgLongDesc.Controls.Add(Me.MetaTitleTextBox)
        Me.pgLongDesc.Controls.Add(Me.Label39)
        Me.pgLongDesc.Controls.Add(Me.MetaKeywordsTextBox)
        Me.pgLongDesc.Controls.Add(MetaDescriptionLabel)
        Me.pgLongDesc.Controls.Add(Me.MetaDescriptionTextBox)
        Me.pgLongDesc.Controls.Add(Me.lblSEOName)
        Me.pgLongDesc.Controls.Add(Me.txtSEOName)
        Me.pgLongDesc.Controls.Add(Me.lbl_hdnSeoId)
        Me.pgLongDesc.Location = New System.Drawing.Point(10, 37)
        Me.pgLongDesc.Name = "pgLongDesc"
        Me.pgLongDesc.Size = New System.Drawing.Size(630, 580)
        Me.pgLongDesc.TabIndex = 1
        Me.pgLongDesc.Text = "Description"
        '
        'pgInventory
        '
        Me.pgInventory.Controls.Add(ManageInventoryLabel)
        Me.pgInventory.Controls.Add(Me.cmbManageInventory)
        Me.pgInventory.Controls.Add(StockQuantityLabel)
        Me.pgInventory.Controls.Add(Me.StockQuantityTextBox)
        Me.pgInventory.Controls.Add(MinStockQuantityLabel)
        Me.pgInventory.Controls.Add(Me.MinStockQuantityTextBox)
        Me.pgInventory.Controls.Add(Me.Label38)
        Me.pgInventory.Controls.Add(Me.cmbLowStockActivityID)
        Me.pgInventory.Controls.Add(NotifyAdminLabel)
        Me.pgInventory.Controls.Add(Me.NotifyAdminForQuantityBelowTextBox)
        Me.pgInventory.Controls.Add(BackordersLabel)
        Me.pgInventory.Controls.Add(Me.cmbBackorders)
        Me.pgInventory.Controls.Add(OrderMinimumQuantityLabel)
        Me.pgInventory.Controls.Add(Me.OrderMinimumQuantityTextBox)
        Me.pgInventory.Controls.Add(OrderMaximumQuantityLabel)
        Me.pgInventory.Controls.Add(Me.OrderMaximumQuantityTextBox)
        Me.pgInventory.Controls.Add(AllowedQuantitiesLabel)
        Me.pgInventory.Controls.Add(Me.txtAllowedQuantities)
        Me.pgInventory.Controls.Add(Me.chkDisplayStockLevels)
        Me.pgInventory.Controls.Add(Me.chkDisplayStockQuantity)
        Me.pgInventory.Controls.Add(Me.chkOnlyAddExistingAttrCombos)
        Me.pgInventory.Controls.Add(WarehouseLabel)
        Me.pgInventory.Controls.Add(Me.cmbWarehouse)
        Me.pgInventory.Controls.Add(Me.chkUseMultipleWarehouses)
        Me.pgInventory.Controls.Add(DeliveryDateLabel)
        Me.pgInventory.Controls.Add(Me.cmbDeliveryDate)
        Me.pgInventory.Controls.Add(Me.RadGroupBox5)
        Me.pgInventory.Location = New System.Drawing.Point(10, 37)
        Me.pgInventory.Name = "pgInventory"
        Me.pgInventory.Size = New System.Drawing.Size(630, 580)
        Me.pgInventory.TabIndex = 2
        Me.pgInventory.Text = "Inventory"
        '
        'pgDownload
        '
        Me.pgDownload.Controls.Add(Label33DL)
        Me.pgDownload.Controls.Add(Me.chkIsDownload)
        Me.pgDownload.Controls.Add(Me.chkUnlimitedDownloads)
        Me.pgDownload.Controls.Add(MaxDownloadsLabel)
        Me.pgDownload.Controls.Add(Me.txtMaxDownloads)
        Me.pgDownload.Controls.Add(DownloadExpirationDaysLabel)
        Me.pgDownload.Controls.Add(Me.txtDownloadExpirationDays)
        Me.pgDownload.Controls.Add(DownloadActivationTypeLabel)
        Me.pgDownload.Controls.Add(Me.cmbDownloadActivationType)
        Me.pgDownload.Controls.Add(Me.DownloadActivationTypeTextBox)
        Me.pgDownload.Controls.Add(DownloadFileLabel)
        Me.pgDownload.Controls.Add(Me.txtDownloadFile)
        Me.pgDownload.Controls.Add(Me.btnBrowseDownload)
        Me.pgDownload.Controls.Add(Me.btnUpload)
        Me.pgDownload.Controls.Add(Me.lblDownloadFile)
        Me.pgDownload.Controls.Add(Me.btnRemoveDownload)
        Me.pgDownload.Controls.Add(Me.lblhdnDownloadID)
        Me.pgDownload.Controls.Add(Me.chkUseDownloadURL)
        Me.pgDownload.Controls.Add(Me.txtDownloadURL)
        Me.pgDownload.Controls.Add(Me.chkHasSampleDownload)
        Me.pgDownload.Controls.Add(SampleDownloadFileLabel)
        Me.pgDownload.Controls.Add(Me.txtSampleDownloadFile)
        Me.pgDownload.Controls.Add(Me.btnBrowseSampleDownload)
        Me.pgDownload.Controls.Add(Me.btnUploadSample)
        Me.pgDownload.Controls.Add(Me.lblSampleDownloadFile)
        Me.pgDownload.Controls.Add(Me.btnRemoveSampleDownload)
        Me.pgDownload.Controls.Add(Me.lblhdnSampleDownloadID)
        Me.pgDownload.Controls.Add(Me.chkUseSampleDownloadURL)
        Me.pgDownload.Controls.Add(Me.txtSampleDownloadURL)
        Me.pgDownload.Controls.Add(Me.chkHasUserAgreement)
        Me.pgDownload.Controls.Add(Me.txtUserAgreement)
        Me.pgDownload.Location = New System.Drawing.Point(10, 37)
        Me.pgDownload.Name = "pgDownload"
        Me.pgDownload.Size = New System.Drawing.Size(630, 580)
        Me.pgDownload.TabIndex = 3
        Me.pgDownload.Text = "Download"
        '
        'pgMisc
        '
        Me.pgMisc.Controls.Add(Me.RadGroupBox1)
        Me.pgMisc.Controls.Add(Me.RadGroupBox4)
        Me.pgMisc.Controls.Add(Me.RadGroupBox8)
        Me.pgMisc.Controls.Add(Me.RadGroupBox10)
        Me.pgMisc.Controls.Add(Me.chkIsService)
        Me.pgMisc.Controls.Add(Me.RadGroupBox2)
        Me.pgMisc.Controls.Add(Me.RadGroupBox3)
        Me.pgMisc.Controls.Add(Me.RadGroupBox7)
        Me.pgMisc.Controls.Add(Me.RadGroupBox9)
        Me.pgMisc.Location = New System.Drawing.Point(10, 37)
        Me.pgMisc.Name = "pgMisc"
        Me.pgMisc.Size = New System.Drawing.Size(630, 580)
        Me.pgMisc.TabIndex = 4
        Me.pgMisc.Text = "Misc"
        '
        'pgSpecs
        '
        Me.pgSpecs.Controls.Add(Me.gvspecs)
        Me.pgSpecs.Controls.Add(Me.drSpec)
        Me.pgSpecs.Location = New System.Drawing.Point(10, 37)
        Me.pgSpecs.Name = "pgSpecs"
        Me.pgSpecs.Size = New System.Drawing.Size(630, 580)
        Me.pgSpecs.TabIndex = 5
        Me.pgSpecs.Text = "Specifications"
        '
        'pgAttr
        '
        Me.pgAttr.Controls.Add(Me.gvatt)
        Me.pgAttr.Location = New System.Drawing.Point(10, 37)
        Me.pgAttr.Name = "pgAttr"
        Me.pgAttr.Size = New System.Drawing.Size(630, 580)
        Me.pgAttr.TabIndex = 6
        Me.pgAttr.Text = "Attributes"
        '
        'pgCat
        '
        Me.pgCat.Controls.Add(Me.listCat)
        Me.pgCat.Location = New System.Drawing.Point(10, 37)
        Me.pgCat.Name = "pgCat"
        Me.pgCat.Size = New System.Drawing.Size(630, 580)
        Me.pgCat.TabIndex = 7
        Me.pgCat.Text = "Categories"
        '
        'pgFile
        '
        Me.pgFile.Controls.Add(Me.RadLabel1)
        Me.pgFile.Controls.Add(Me.txtPicFolderMonitor)
        Me.pgFile.Controls.Add(Me.RadLabel2)
        Me.pgFile.Controls.Add(Me.txtPicFolderBackup)
        Me.pgFile.Controls.Add(Me.btnStorePictures)
        Me.pgFile.Controls.Add(Me.btnPrint)
        Me.pgFile.Location = New System.Drawing.Point(10, 37)
        Me.pgFile.Name = "pgFile"
        Me.pgFile.Size = New System.Drawing.Size(630, 580)
        Me.pgFile.TabIndex = 8
        Me.pgFile.Text = "Picture Folder"
        '
        'RadPageViewPage1
        '
        Me.RadPageViewPage1.Location = New System.Drawing.Point(10, 37)
        Me.RadPageViewPage1.Name = "RadPageViewPage1"
        Me.RadPageViewPage1.Size = New System.Drawing.Size(630, 580)
        Me.RadPageViewPage1.Text = "RadPageViewPage1"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "SKU"
        '
        'SKUTextBox
        '
        Me.SKUTextBox.Location = New System.Drawing.Point(130, 10)
        Me.SKUTextBox.Name = "SKUTextBox"
        Me.SKUTextBox.Size = New System.Drawing.Size(150, 20)
        Me.SKUTextBox.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 39)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Manufacturer Part No"
        '
        'ManufacturerPartNumberTextBox
        '
        Me.ManufacturerPartNumberTextBox.Location = New System.Drawing.Point(130, 36)
        Me.ManufacturerPartNumberTextBox.Name = "ManufacturerPartNumberTextBox"
        Me.ManufacturerPartNumberTextBox.Size = New System.Drawing.Size(150, 20)
        Me.ManufacturerPartNumberTextBox.TabIndex = 3
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 65)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "GTIN"
        '
        'txtGTIN
        '
        Me.txtGTIN.Location = New System.Drawing.Point(130, 62)
        Me.txtGTIN.Name = "txtGTIN"
        Me.txtGTIN.Size = New System.Drawing.Size(150, 20)
        Me.txtGTIN.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 91)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Price"
        '
        'PriceTextBox
        '
        Me.PriceTextBox.Location = New System.Drawing.Point(130, 88)
        Me.PriceTextBox.Name = "PriceTextBox"
        Me.PriceTextBox.Size = New System.Drawing.Size(150, 20)
        Me.PriceTextBox.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 117)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Old Price"
        '
        'OldPriceTextBox
        '
        Me.OldPriceTextBox.Location = New System.Drawing.Point(130, 114)
        Me.OldPriceTextBox.Name = "OldPriceTextBox"
        Me.OldPriceTextBox.Size = New System.Drawing.Size(150, 20)
        Me.OldPriceTextBox.TabIndex = 9
        '
        'ProductCostLabel
        '
        ProductCostLabel.Location = New System.Drawing.Point(8, 143)
        ProductCostLabel.Name = "ProductCostLabel"
        ProductCostLabel.Size = New System.Drawing.Size(120, 13)
        ProductCostLabel.TabIndex = 10
        ProductCostLabel.Text = "Product Cost"
        '
        'ProductCost
        '
        Me.ProductCost.Location = New System.Drawing.Point(130, 140)
        Me.ProductCost.Name = "ProductCost"
        Me.ProductCost.Size = New System.Drawing.Size(150, 20)
        Me.ProductCost.TabIndex = 11
        '
        'TaxCategoryLabel
        '
        TaxCategoryLabel.Location = New System.Drawing.Point(8, 169)
        TaxCategoryLabel.Name = "TaxCategoryLabel"
        TaxCategoryLabel.Size = New System.Drawing.Size(120, 13)
        TaxCategoryLabel.TabIndex = 12
        TaxCategoryLabel.Text = "Tax Category"
        '
        'cmbTaxCategoryID
        '
        Me.cmbTaxCategoryID.Location = New System.Drawing.Point(130, 166)
        Me.cmbTaxCategoryID.Name = "cmbTaxCategoryID"
        Me.cmbTaxCategoryID.Size = New System.Drawing.Size(150, 20)
        Me.cmbTaxCategoryID.TabIndex = 13
        Me.cmbTaxCategoryID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'IsTaxExemptCheckBox
        '
        Me.IsTaxExemptCheckBox.Location = New System.Drawing.Point(130, 192)
        Me.IsTaxExemptCheckBox.Name = "IsTaxExemptCheckBox"
        Me.IsTaxExemptCheckBox.Size = New System.Drawing.Size(180, 20)
        Me.IsTaxExemptCheckBox.TabIndex = 14
        Me.IsTaxExemptCheckBox.Text = "Tax exempt"
        '
        'chkCallForPrice
        '
        Me.chkCallForPrice.Location = New System.Drawing.Point(130, 214)
        Me.chkCallForPrice.Name = "chkCallForPrice"
        Me.chkCallForPrice.Size = New System.Drawing.Size(180, 20)
        Me.chkCallForPrice.TabIndex = 15
        Me.chkCallForPrice.Text = "Call for price"
        '
        'DisableBuyButtonCheckBox
        '
        Me.DisableBuyButtonCheckBox.Location = New System.Drawing.Point(130, 236)
        Me.DisableBuyButtonCheckBox.Name = "DisableBuyButtonCheckBox"
        Me.DisableBuyButtonCheckBox.Size = New System.Drawing.Size(180, 20)
        Me.DisableBuyButtonCheckBox.TabIndex = 16
        Me.DisableBuyButtonCheckBox.Text = "Disable buy button"
        '
        'DisplayOrderLabel
        '
        DisplayOrderLabel.Location = New System.Drawing.Point(8, 265)
        DisplayOrderLabel.Name = "DisplayOrderLabel"
        DisplayOrderLabel.Size = New System.Drawing.Size(120, 13)
        DisplayOrderLabel.TabIndex = 17
        DisplayOrderLabel.Text = "Display Order"
        '
        'DisplayOrderTextBox
        '
        Me.DisplayOrderTextBox.Location = New System.Drawing.Point(130, 262)
        Me.DisplayOrderTextBox.Name = "DisplayOrderTextBox"
        Me.DisplayOrderTextBox.Size = New System.Drawing.Size(150, 20)
        Me.DisplayOrderTextBox.TabIndex = 18
        '
        'Label35
        '
        Me.Label35.Location = New System.Drawing.Point(8, 291)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(120, 13)
        Me.Label35.TabIndex = 19
        Me.Label35.Text = "Product Template"
        '
        'cmbTemplate
        '
        Me.cmbTemplate.Location = New System.Drawing.Point(130, 288)
        Me.cmbTemplate.Name = "cmbTemplate"
        Me.cmbTemplate.Size = New System.Drawing.Size(150, 20)
        Me.cmbTemplate.TabIndex = 20
        Me.cmbTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'VendorLabel
        '
        VendorLabel.Location = New System.Drawing.Point(8, 317)
        VendorLabel.Name = "VendorLabel"
        VendorLabel.Size = New System.Drawing.Size(120, 13)
        VendorLabel.TabIndex = 21
        VendorLabel.Text = "Vendor"
        '
        'cmbVendor
        '
        Me.cmbVendor.Location = New System.Drawing.Point(130, 314)
        Me.cmbVendor.Name = "cmbVendor"
        Me.cmbVendor.Size = New System.Drawing.Size(150, 20)
        Me.cmbVendor.TabIndex = 22
        Me.cmbVendor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Location = New System.Drawing.Point(8, 560)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(100, 20)
        Me.MaskedTextBox1.TabIndex = 23
        Me.MaskedTextBox1.Visible = False
        '
        'MaskedTextBox2
        '
        Me.MaskedTextBox2.Location = New System.Drawing.Point(118, 560)
        Me.MaskedTextBox2.Name = "MaskedTextBox2"
        Me.MaskedTextBox2.Size = New System.Drawing.Size(100, 20)
        Me.MaskedTextBox2.TabIndex = 24
        Me.MaskedTextBox2.Visible = False
        '
        'PublishedCheckBox
        '
        Me.PublishedCheckBox.Location = New System.Drawing.Point(442, 10)
        Me.PublishedCheckBox.Name = "PublishedCheckBox"
        Me.PublishedCheckBox.Size = New System.Drawing.Size(220, 20)
        Me.PublishedCheckBox.TabIndex = 25
        Me.PublishedCheckBox.Text = "Published"
        '
        'chkShowOnHomePage
        '
        Me.chkShowOnHomePage.Location = New System.Drawing.Point(442, 32)
        Me.chkShowOnHomePage.Name = "chkShowOnHomePage"
        Me.chkShowOnHomePage.Size = New System.Drawing.Size(220, 20)
        Me.chkShowOnHomePage.TabIndex = 26
        Me.chkShowOnHomePage.Text = "Show on home page"
        '
        'chkAllowCustomerReviews
        '
        Me.chkAllowCustomerReviews.Location = New System.Drawing.Point(442, 54)
        Me.chkAllowCustomerReviews.Name = "chkAllowCustomerReviews"
        Me.chkAllowCustomerReviews.Size = New System.Drawing.Size(220, 20)
        Me.chkAllowCustomerReviews.TabIndex = 27
        Me.chkAllowCustomerReviews.Text = "Allow customer reviews"
        '
        'chkACL
        '
        Me.chkACL.Location = New System.Drawing.Point(442, 76)
        Me.chkACL.Name = "chkACL"
        Me.chkACL.Size = New System.Drawing.Size(220, 20)
        Me.chkACL.TabIndex = 28
        Me.chkACL.Text = "Subject to ACL"
        '
        'DeletedCheckBox
        '
        Me.DeletedCheckBox.Location = New System.Drawing.Point(442, 98)
        Me.DeletedCheckBox.Name = "DeletedCheckBox"
        Me.DeletedCheckBox.Size = New System.Drawing.Size(220, 20)
        Me.DeletedCheckBox.TabIndex = 29
        Me.DeletedCheckBox.Text = "Deleted"
        '
        'lblLimitedToStores
        '
        Me.lblLimitedToStores.Location = New System.Drawing.Point(320, 125)
        Me.lblLimitedToStores.Name = "lblLimitedToStores"
        Me.lblLimitedToStores.Size = New System.Drawing.Size(120, 13)
        Me.lblLimitedToStores.TabIndex = 30
        Me.lblLimitedToStores.Text = "Limited to Stores"
        '
        'chkLimitedToStores
        '
        Me.chkLimitedToStores.Location = New System.Drawing.Point(442, 122)
        Me.chkLimitedToStores.Name = "chkLimitedToStores"
        Me.chkLimitedToStores.Size = New System.Drawing.Size(150, 20)
        Me.chkLimitedToStores.TabIndex = 31
        '
        'RadGroupBox6
        '
        Me.RadGroupBox6.Controls.Add(Me.Label11)
        Me.RadGroupBox6.Controls.Add(Me.cmbProductType)
        Me.RadGroupBox6.Controls.Add(ParentProductIdLabel)
        Me.RadGroupBox6.Controls.Add(Me.txtParentProductid)
        Me.RadGroupBox6.Controls.Add(Me.chkShowIndividually)
        Me.RadGroupBox6.Location = New System.Drawing.Point(320, 150)
        Me.RadGroupBox6.Name = "RadGroupBox6"
        Me.RadGroupBox6.Size = New System.Drawing.Size(300, 104)
        Me.RadGroupBox6.TabIndex = 32
        Me.RadGroupBox6.Text = "Product Type"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Type"
        '
        'cmbProductType
        '
        Me.cmbProductType.Location = New System.Drawing.Point(130, 20)
        Me.cmbProductType.Name = "cmbProductType"
        Me.cmbProductType.Size = New System.Drawing.Size(150, 20)
        Me.cmbProductType.TabIndex = 1
        Me.cmbProductType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProductType.Items.AddRange(New Object() {"Simple product", "Grouped product"})
        '
        'ParentProductIdLabel
        '
        ParentProductIdLabel.Location = New System.Drawing.Point(8, 49)
        ParentProductIdLabel.Name = "ParentProductIdLabel"
        ParentProductIdLabel.Size = New System.Drawing.Size(120, 13)
        ParentProductIdLabel.TabIndex = 2
        ParentProductIdLabel.Text = "Parent Product Id"
        '
        'txtParentProductid
        '
        Me.txtParentProductid.Location = New System.Drawing.Point(130, 46)
        Me.txtParentProductid.Name = "txtParentProductid"
        Me.txtParentProductid.Size = New System.Drawing.Size(150, 20)
        Me.txtParentProductid.TabIndex = 3
        Me.txtParentProductid.Text = "0"
        '
        'chkShowIndividually
        '
        Me.chkShowIndividually.Location = New System.Drawing.Point(130, 72)
        Me.chkShowIndividually.Name = "chkShowIndividually"
        Me.chkShowIndividually.Size = New System.Drawing.Size(160, 20)
        Me.chkShowIndividually.TabIndex = 4
        Me.chkShowIndividually.Text = "Visible individually"
        '
        'WeightLabel
        '
        WeightLabel.Location = New System.Drawing.Point(320, 265)
        WeightLabel.Name = "WeightLabel"
        WeightLabel.Size = New System.Drawing.Size(120, 13)
        WeightLabel.TabIndex = 33
        WeightLabel.Text = "Weight"
        '
        'WeightTextBox
        '
        Me.WeightTextBox.Location = New System.Drawing.Point(442, 262)
        Me.WeightTextBox.Name = "WeightTextBox"
        Me.WeightTextBox.Size = New System.Drawing.Size(150, 20)
        Me.WeightTextBox.TabIndex = 34
        '
        'LengthLabel
        '
        LengthLabel.Location = New System.Drawing.Point(320, 291)
        LengthLabel.Name = "LengthLabel"
        LengthLabel.Size = New System.Drawing.Size(120, 13)
        LengthLabel.TabIndex = 35
        LengthLabel.Text = "Length"
        '
        'LengthTextBox
        '
        Me.LengthTextBox.Location = New System.Drawing.Point(442, 288)
        Me.LengthTextBox.Name = "LengthTextBox"
        Me.LengthTextBox.Size = New System.Drawing.Size(150, 20)
        Me.LengthTextBox.TabIndex = 36
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(320, 317)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(120, 13)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Width"
        '
        'WidthTextBox
        '
        Me.WidthTextBox.Location = New System.Drawing.Point(442, 314)
        Me.WidthTextBox.Name = "WidthTextBox"
        Me.WidthTextBox.Size = New System.Drawing.Size(150, 20)
        Me.WidthTextBox.TabIndex = 38
        '
        'HeightLabel
        '
        HeightLabel.Location = New System.Drawing.Point(320, 343)
        HeightLabel.Name = "HeightLabel"
        HeightLabel.Size = New System.Drawing.Size(120, 13)
        HeightLabel.TabIndex = 39
        HeightLabel.Text = "Height"
        '
        'HeightTextBox
        '
        Me.HeightTextBox.Location = New System.Drawing.Point(442, 340)
        Me.HeightTextBox.Name = "HeightTextBox"
        Me.HeightTextBox.Size = New System.Drawing.Size(150, 20)
        Me.HeightTextBox.TabIndex = 40
        '
        'AdminCommentLabel1
        '
        Me.AdminCommentLabel1.Location = New System.Drawing.Point(8, 375)
        Me.AdminCommentLabel1.Name = "AdminCommentLabel1"
        Me.AdminCommentLabel1.Size = New System.Drawing.Size(120, 13)
        Me.AdminCommentLabel1.TabIndex = 41
        Me.AdminCommentLabel1.Text = "Admin Comment"
        '
        'AdminCommentTextBox
        '
        Me.AdminCommentTextBox.Location = New System.Drawing.Point(130, 372)
        Me.AdminCommentTextBox.Name = "AdminCommentTextBox"
        Me.AdminCommentTextBox.Size = New System.Drawing.Size(460, 80)
        Me.AdminCommentTextBox.TabIndex = 42
        Me.AdminCommentTextBox.Multiline = True
        Me.AdminCommentTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'btnReloadLongDesc
        '
        Me.btnReloadLongDesc.Location = New System.Drawing.Point(8, 8)
        Me.btnReloadLongDesc.Name = "btnReloadLongDesc"
        Me.btnReloadLongDesc.Size = New System.Drawing.Size(150, 24)
        Me.btnReloadLongDesc.TabIndex = 0
        Me.btnReloadLongDesc.Text = "Reload Description"
        '
        'Label36
        '
        Me.Label36.Location = New System.Drawing.Point(8, 43)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(120, 13)
        Me.Label36.TabIndex = 1
        Me.Label36.Text = "Meta Title"
        '
        'MetaTitleTextBox
        '
        Me.MetaTitleTextBox.Location = New System.Drawing.Point(130, 40)
        Me.MetaTitleTextBox.Name = "MetaTitleTextBox"
        Me.MetaTitleTextBox.Size = New System.Drawing.Size(460, 20)
        Me.MetaTitleTextBox.TabIndex = 2
        '
        'Label39
        '
        Me.Label39.Location = New System.Drawing.Point(8, 69)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(120, 13)
        Me.Label39.TabIndex = 3
        Me.Label39.Text = "Meta Keywords"
        '
        'MetaKeywordsTextBox
        '
        Me.MetaKeywordsTextBox.Location = New System.Drawing.Point(130, 66)
        Me.MetaKeywordsTextBox.Name = "MetaKeywordsTextBox"
        Me.MetaKeywordsTextBox.Size = New System.Drawing.Size(460, 20)
        Me.MetaKeywordsTextBox.TabIndex = 4
        '
        'MetaDescriptionLabel
        '
        MetaDescriptionLabel.Location = New System.Drawing.Point(8, 95)
        MetaDescriptionLabel.Name = "MetaDescriptionLabel"
        MetaDescriptionLabel.Size = New System.Drawing.Size(120, 13)
        MetaDescriptionLabel.TabIndex = 5
        MetaDescriptionLabel.Text = "Meta Description"
        '
        'MetaDescriptionTextBox
        '
        Me.MetaDescriptionTextBox.Location = New System.Drawing.Point(130, 92)
        Me.MetaDescriptionTextBox.Name = "MetaDescriptionTextBox"
        Me.MetaDescriptionTextBox.Size = New System.Drawing.Size(460, 20)
        Me.MetaDescriptionTextBox.TabIndex = 6
        '
        'lblSEOName
        '
        Me.lblSEOName.Location = New System.Drawing.Point(8, 121)
        Me.lblSEOName.Name = "lblSEOName"
        Me.lblSEOName.Size = New System.Drawing.Size(120, 13)
        Me.lblSEOName.TabIndex = 7
        Me.lblSEOName.Text = "SEO Name"
        '
        'txtSEOName
        '
        Me.txtSEOName.Location = New System.Drawing.Point(130, 118)
        Me.txtSEOName.Name = "txtSEOName"
        Me.txtSEOName.Size = New System.Drawing.Size(460, 20)
        Me.txtSEOName.TabIndex = 8
        '
        'lbl_hdnSeoId
        '
        Me.lbl_hdnSeoId.Location = New System.Drawing.Point(600, 121)
        Me.lbl_hdnSeoId.Name = "lbl_hdnSeoId"
        Me.lbl_hdnSeoId.Size = New System.Drawing.Size(20, 13)
        Me.lbl_hdnSeoId.TabIndex = 9
        Me.lbl_hdnSeoId.Visible = False
        '
        'ManageInventoryLabel
        '
        ManageInventoryLabel.Location = New System.Drawing.Point(8, 13)
        ManageInventoryLabel.Name = "ManageInventoryLabel"
        ManageInventoryLabel.Size = New System.Drawing.Size(120, 13)
        ManageInventoryLabel.TabIndex = 0
        ManageInventoryLabel.Text = "Manage Inventory"
        '
        'cmbManageInventory
        '
        Me.cmbManageInventory.Location = New System.Drawing.Point(130, 10)
        Me.cmbManageInventory.Name = "cmbManageInventory"
        Me.cmbManageInventory.Size = New System.Drawing.Size(150, 20)
        Me.cmbManageInventory.TabIndex = 1
        Me.cmbManageInventory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbManageInventory.DropDownWidth = 300
        '
        'StockQuantityLabel
        '
        StockQuantityLabel.Location = New System.Drawing.Point(8, 39)
        StockQuantityLabel.Name = "StockQuantityLabel"
        StockQuantityLabel.Size = New System.Drawing.Size(120, 13)
        StockQuantityLabel.TabIndex = 2
        StockQuantityLabel.Text = "Stock Quantity"
        '
        'StockQuantityTextBox
        '
        Me.StockQuantityTextBox.Location = New System.Drawing.Point(130, 36)
        Me.StockQuantityTextBox.Name = "StockQuantityTextBox"
        Me.StockQuantityTextBox.Size = New System.Drawing.Size(150, 20)
        Me.StockQuantityTextBox.TabIndex = 3
        '
        'MinStockQuantityLabel
        '
        MinStockQuantityLabel.Location = New System.Drawing.Point(8, 65)
        MinStockQuantityLabel.Name = "MinStockQuantityLabel"
        MinStockQuantityLabel.Size = New System.Drawing.Size(120, 13)
        MinStockQuantityLabel.TabIndex = 4
        MinStockQuantityLabel.Text = "Minimum Stock Qty"
        '
        'MinStockQuantityTextBox
        '
        Me.MinStockQuantityTextBox.Location = New System.Drawing.Point(130, 62)
        Me.MinStockQuantityTextBox.Name = "MinStockQuantityTextBox"
        Me.MinStockQuantityTextBox.Size = New System.Drawing.Size(150, 20)
        Me.MinStockQuantityTextBox.TabIndex = 5
        '
        'Label38
        '
        Me.Label38.Location = New System.Drawing.Point(8, 91)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(120, 13)
        Me.Label38.TabIndex = 6
        Me.Label38.Text = "Low Stock Activity"
        '
        'cmbLowStockActivityID
        '
        Me.cmbLowStockActivityID.Location = New System.Drawing.Point(130, 88)
        Me.cmbLowStockActivityID.Name = "cmbLowStockActivityID"
        Me.cmbLowStockActivityID.Size = New System.Drawing.Size(150, 20)
        Me.cmbLowStockActivityID.TabIndex = 7
        Me.cmbLowStockActivityID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'NotifyAdminLabel
        '
        NotifyAdminLabel.Location = New System.Drawing.Point(8, 117)
        NotifyAdminLabel.Name = "NotifyAdminLabel"
        NotifyAdminLabel.Size = New System.Drawing.Size(120, 13)
        NotifyAdminLabel.TabIndex = 8
        NotifyAdminLabel.Text = "Notify Admin Below"
        '
        'NotifyAdminForQuantityBelowTextBox
        '
        Me.NotifyAdminForQuantityBelowTextBox.Location = New System.Drawing.Point(130, 114)
        Me.NotifyAdminForQuantityBelowTextBox.Name = "NotifyAdminForQuantityBelowTextBox"
        Me.NotifyAdminForQuantityBelowTextBox.Size = New System.Drawing.Size(150, 20)
        Me.NotifyAdminForQuantityBelowTextBox.TabIndex = 9
        '
        'BackordersLabel
        '
        BackordersLabel.Location = New System.Drawing.Point(8, 143)
        BackordersLabel.Name = "BackordersLabel"
        BackordersLabel.Size = New System.Drawing.Size(120, 13)
        BackordersLabel.TabIndex = 10
        BackordersLabel.Text = "Backorders"
        '
        'cmbBackorders
        '
        Me.cmbBackorders.Location = New System.Drawing.Point(130, 140)
        Me.cmbBackorders.Name = "cmbBackorders"
        Me.cmbBackorders.Size = New System.Drawing.Size(150, 20)
        Me.cmbBackorders.TabIndex = 11
        Me.cmbBackorders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBackorders.DropDownWidth = 300
        '
        'OrderMinimumQuantityLabel
        '
        OrderMinimumQuantityLabel.Location = New System.Drawing.Point(8, 169)
        OrderMinimumQuantityLabel.Name = "OrderMinimumQuantityLabel"
        OrderMinimumQuantityLabel.Size = New System.Drawing.Size(120, 13)
        OrderMinimumQuantityLabel.TabIndex = 12
        OrderMinimumQuantityLabel.Text = "Order Minimum Qty"
        '
        'OrderMinimumQuantityTextBox
        '
        Me.OrderMinimumQuantityTextBox.Location = New System.Drawing.Point(130, 166)
        Me.OrderMinimumQuantityTextBox.Name = "OrderMinimumQuantityTextBox"
        Me.OrderMinimumQuantityTextBox.Size = New System.Drawing.Size(150, 20)
        Me.OrderMinimumQuantityTextBox.TabIndex = 13
        '
        'OrderMaximumQuantityLabel
        '
        OrderMaximumQuantityLabel.Location = New System.Drawing.Point(8, 195)
        OrderMaximumQuantityLabel.Name = "OrderMaximumQuantityLabel"
        OrderMaximumQuantityLabel.Size = New System.Drawing.Size(120, 13)
        OrderMaximumQuantityLabel.TabIndex = 14
        OrderMaximumQuantityLabel.Text = "Order Maximum Qty"
        '
        'OrderMaximumQuantityTextBox
        '
        Me.OrderMaximumQuantityTextBox.Location = New System.Drawing.Point(130, 192)
        Me.OrderMaximumQuantityTextBox.Name = "OrderMaximumQuantityTextBox"
        Me.OrderMaximumQuantityTextBox.Size = New System.Drawing.Size(150, 20)
        Me.OrderMaximumQuantityTextBox.TabIndex = 15
        '
        'AllowedQuantitiesLabel
        '
        AllowedQuantitiesLabel.Location = New System.Drawing.Point(8, 221)
        AllowedQuantitiesLabel.Name = "AllowedQuantitiesLabel"
        AllowedQuantitiesLabel.Size = New System.Drawing.Size(120, 13)
        AllowedQuantitiesLabel.TabIndex = 16
        AllowedQuantitiesLabel.Text = "Allowed Quantities"
        '
        'txtAllowedQuantities
        '
        Me.txtAllowedQuantities.Location = New System.Drawing.Point(130, 218)
        Me.txtAllowedQuantities.Name = "txtAllowedQuantities"
        Me.txtAllowedQuantities.Size = New System.Drawing.Size(150, 20)
        Me.txtAllowedQuantities.TabIndex = 17
        '
        'chkDisplayStockLevels
        '
        Me.chkDisplayStockLevels.Location = New System.Drawing.Point(130, 244)
        Me.chkDisplayStockLevels.Name = "chkDisplayStockLevels"
        Me.chkDisplayStockLevels.Size = New System.Drawing.Size(220, 20)
        Me.chkDisplayStockLevels.TabIndex = 18
        Me.chkDisplayStockLevels.Text = "Display stock availability"
        '
        'chkDisplayStockQuantity
        '
        Me.chkDisplayStockQuantity.Location = New System.Drawing.Point(130, 266)
        Me.chkDisplayStockQuantity.Name = "chkDisplayStockQuantity"
        Me.chkDisplayStockQuantity.Size = New System.Drawing.Size(220, 20)
        Me.chkDisplayStockQuantity.TabIndex = 19
        Me.chkDisplayStockQuantity.Text = "Display stock quantity"
        '
        'chkOnlyAddExistingAttrCombos
        '
        Me.chkOnlyAddExistingAttrCombos.Location = New System.Drawing.Point(130, 288)
        Me.chkOnlyAddExistingAttrCombos.Name = "chkOnlyAddExistingAttrCombos"
        Me.chkOnlyAddExistingAttrCombos.Size = New System.Drawing.Size(280, 20)
        Me.chkOnlyAddExistingAttrCombos.TabIndex = 20
        Me.chkOnlyAddExistingAttrCombos.Text = "Allow only existing attribute combinations"
        '
        'WarehouseLabel
        '
        WarehouseLabel.Location = New System.Drawing.Point(320, 13)
        WarehouseLabel.Name = "WarehouseLabel"
        WarehouseLabel.Size = New System.Drawing.Size(120, 13)
        WarehouseLabel.TabIndex = 21
        WarehouseLabel.Text = "Warehouse"
        '
        'cmbWarehouse
        '
        Me.cmbWarehouse.Location = New System.Drawing.Point(442, 10)
        Me.cmbWarehouse.Name = "cmbWarehouse"
        Me.cmbWarehouse.Size = New System.Drawing.Size(150, 20)
        Me.cmbWarehouse.TabIndex = 22
        Me.cmbWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'chkUseMultipleWarehouses
        '
        Me.chkUseMultipleWarehouses.Location = New System.Drawing.Point(442, 36)
        Me.chkUseMultipleWarehouses.Name = "chkUseMultipleWarehouses"
        Me.chkUseMultipleWarehouses.Size = New System.Drawing.Size(220, 20)
        Me.chkUseMultipleWarehouses.TabIndex = 23
        Me.chkUseMultipleWarehouses.Text = "Multiple warehouses"
        '
        'DeliveryDateLabel
        '
        DeliveryDateLabel.Location = New System.Drawing.Point(320, 63)
        DeliveryDateLabel.Name = "DeliveryDateLabel"
        DeliveryDateLabel.Size = New System.Drawing.Size(120, 13)
        DeliveryDateLabel.TabIndex = 24
        DeliveryDateLabel.Text = "Delivery Date"
        '
        'cmbDeliveryDate
        '
        Me.cmbDeliveryDate.Location = New System.Drawing.Point(442, 60)
        Me.cmbDeliveryDate.Name = "cmbDeliveryDate"
        Me.cmbDeliveryDate.Size = New System.Drawing.Size(150, 20)
        Me.cmbDeliveryDate.TabIndex = 25
        Me.cmbDeliveryDate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'RadGroupBox5
        '
        Me.RadGroupBox5.Controls.Add(Me.chkPreOrder)
        Me.RadGroupBox5.Controls.Add(PreOrderStartLabel)
        Me.RadGroupBox5.Controls.Add(Me.dtPreOrder)
        Me.RadGroupBox5.Controls.Add(Me.Label3)
        Me.RadGroupBox5.Controls.Add(Me.txtAvailableStartDate)
        Me.RadGroupBox5.Controls.Add(Me.Label4)
        Me.RadGroupBox5.Controls.Add(Me.txtAvailableEndDate)
        Me.RadGroupBox5.Location = New System.Drawing.Point(320, 92)
        Me.RadGroupBox5.Name = "RadGroupBox5"
        Me.RadGroupBox5.Size = New System.Drawing.Size(300, 130)
        Me.RadGroupBox5.TabIndex = 26
        Me.RadGroupBox5.Text = "Availability"
        '
        'chkPreOrder
        '
        Me.chkPreOrder.Location = New System.Drawing.Point(130, 20)
        Me.chkPreOrder.Name = "chkPreOrder"
        Me.chkPreOrder.Size = New System.Drawing.Size(160, 20)
        Me.chkPreOrder.TabIndex = 0
        Me.chkPreOrder.Text = "Available for pre-order"
        '
        'PreOrderStartLabel
        '
        PreOrderStartLabel.Location = New System.Drawing.Point(8, 49)
        PreOrderStartLabel.Name = "PreOrderStartLabel"
        PreOrderStartLabel.Size = New System.Drawing.Size(120, 13)
        PreOrderStartLabel.TabIndex = 1
        PreOrderStartLabel.Text = "Pre-order Start"
        '
        'dtPreOrder
        '
        Me.dtPreOrder.Location = New System.Drawing.Point(130, 46)
        Me.dtPreOrder.Name = "dtPreOrder"
        Me.dtPreOrder.Size = New System.Drawing.Size(150, 20)
        Me.dtPreOrder.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 75)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Available Start"
        '
        'txtAvailableStartDate
        '
        Me.txtAvailableStartDate.Location = New System.Drawing.Point(130, 72)
        Me.txtAvailableStartDate.Name = "txtAvailableStartDate"
        Me.txtAvailableStartDate.Size = New System.Drawing.Size(150, 20)
        Me.txtAvailableStartDate.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Available End"
        '
        'txtAvailableEndDate
        '
        Me.txtAvailableEndDate.Location = New System.Drawing.Point(130, 98)
        Me.txtAvailableEndDate.Name = "txtAvailableEndDate"
        Me.txtAvailableEndDate.Size = New System.Drawing.Size(150, 20)
        Me.txtAvailableEndDate.TabIndex = 6
        '
        'Label33DL
        '
        Label33DL.Location = New System.Drawing.Point(8, 11)
        Label33DL.Name = "Label33DL"
        Label33DL.Size = New System.Drawing.Size(150, 13)
        Label33DL.TabIndex = 0
        Label33DL.Text = "Downloadable product:"
        '
        'chkIsDownload
        '
        Me.chkIsDownload.Location = New System.Drawing.Point(160, 8)
        Me.chkIsDownload.Name = "chkIsDownload"
        Me.chkIsDownload.Size = New System.Drawing.Size(200, 20)
        Me.chkIsDownload.TabIndex = 1
        Me.chkIsDownload.Text = "Is download"
        '
        'chkUnlimitedDownloads
        '
        Me.chkUnlimitedDownloads.Location = New System.Drawing.Point(160, 32)
        Me.chkUnlimitedDownloads.Name = "chkUnlimitedDownloads"
        Me.chkUnlimitedDownloads.Size = New System.Drawing.Size(200, 20)
        Me.chkUnlimitedDownloads.TabIndex = 2
        Me.chkUnlimitedDownloads.Text = "Unlimited downloads"
        '
        'MaxDownloadsLabel
        '
        MaxDownloadsLabel.Location = New System.Drawing.Point(8, 59)
        MaxDownloadsLabel.Name = "MaxDownloadsLabel"
        MaxDownloadsLabel.Size = New System.Drawing.Size(150, 13)
        MaxDownloadsLabel.TabIndex = 3
        MaxDownloadsLabel.Text = "Max Downloads"
        '
        'txtMaxDownloads
        '
        Me.txtMaxDownloads.Location = New System.Drawing.Point(160, 56)
        Me.txtMaxDownloads.Name = "txtMaxDownloads"
        Me.txtMaxDownloads.Size = New System.Drawing.Size(80, 20)
        Me.txtMaxDownloads.TabIndex = 4
        '
        'DownloadExpirationDaysLabel
        '
        DownloadExpirationDaysLabel.Location = New System.Drawing.Point(8, 85)
        DownloadExpirationDaysLabel.Name = "DownloadExpirationDaysLabel"
        DownloadExpirationDaysLabel.Size = New System.Drawing.Size(150, 13)
        DownloadExpirationDaysLabel.TabIndex = 5
        DownloadExpirationDaysLabel.Text = "Expiration Days"
        '
        'txtDownloadExpirationDays
        '
        Me.txtDownloadExpirationDays.Location = New System.Drawing.Point(160, 82)
        Me.txtDownloadExpirationDays.Name = "txtDownloadExpirationDays"
        Me.txtDownloadExpirationDays.Size = New System.Drawing.Size(80, 20)
        Me.txtDownloadExpirationDays.TabIndex = 6
        '
        'DownloadActivationTypeLabel
        '
        DownloadActivationTypeLabel.Location = New System.Drawing.Point(8, 111)
        DownloadActivationTypeLabel.Name = "DownloadActivationTypeLabel"
        DownloadActivationTypeLabel.Size = New System.Drawing.Size(150, 13)
        DownloadActivationTypeLabel.TabIndex = 7
        DownloadActivationTypeLabel.Text = "Activation Type"
        '
        'cmbDownloadActivationType
        '
        Me.cmbDownloadActivationType.Location = New System.Drawing.Point(160, 108)
        Me.cmbDownloadActivationType.Name = "cmbDownloadActivationType"
        Me.cmbDownloadActivationType.Size = New System.Drawing.Size(200, 20)
        Me.cmbDownloadActivationType.TabIndex = 8
        Me.cmbDownloadActivationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'DownloadActivationTypeTextBox
        '
        Me.DownloadActivationTypeTextBox.Location = New System.Drawing.Point(370, 108)
        Me.DownloadActivationTypeTextBox.Name = "DownloadActivationTypeTextBox"
        Me.DownloadActivationTypeTextBox.Size = New System.Drawing.Size(40, 20)
        Me.DownloadActivationTypeTextBox.TabIndex = 9
        Me.DownloadActivationTypeTextBox.Visible = False
        '
        'DownloadFileLabel
        '
        DownloadFileLabel.Location = New System.Drawing.Point(8, 141)
        DownloadFileLabel.Name = "DownloadFileLabel"
        DownloadFileLabel.Size = New System.Drawing.Size(150, 13)
        DownloadFileLabel.TabIndex = 10
        DownloadFileLabel.Text = "Download File"
        '
        'txtDownloadFile
        '
        Me.txtDownloadFile.Location = New System.Drawing.Point(160, 138)
        Me.txtDownloadFile.Name = "txtDownloadFile"
        Me.txtDownloadFile.Size = New System.Drawing.Size(250, 20)
        Me.txtDownloadFile.TabIndex = 11
        '
        'btnBrowseDownload
        '
        Me.btnBrowseDownload.Location = New System.Drawing.Point(416, 136)
        Me.btnBrowseDownload.Name = "btnBrowseDownload"
        Me.btnBrowseDownload.Size = New System.Drawing.Size(70, 24)
        Me.btnBrowseDownload.TabIndex = 12
        Me.btnBrowseDownload.Text = "Browse"
        '
        'btnUpload
        '
        Me.btnUpload.Location = New System.Drawing.Point(490, 136)
        Me.btnUpload.Name = "btnUpload"
        Me.btnUpload.Size = New System.Drawing.Size(70, 24)
        Me.btnUpload.TabIndex = 13
        Me.btnUpload.Text = "Upload"
        '
        'lblDownloadFile
        '
        Me.lblDownloadFile.Location = New System.Drawing.Point(160, 167)
        Me.lblDownloadFile.Name = "lblDownloadFile"
        Me.lblDownloadFile.Size = New System.Drawing.Size(250, 13)
        Me.lblDownloadFile.TabIndex = 14
        '
        'btnRemoveDownload
        '
        Me.btnRemoveDownload.Location = New System.Drawing.Point(416, 162)
        Me.btnRemoveDownload.Name = "btnRemoveDownload"
        Me.btnRemoveDownload.Size = New System.Drawing.Size(144, 24)
        Me.btnRemoveDownload.TabIndex = 15
        Me.btnRemoveDownload.Text = "Remove"
        '
        'lblhdnDownloadID
        '
        Me.lblhdnDownloadID.Location = New System.Drawing.Point(570, 167)
        Me.lblhdnDownloadID.Name = "lblhdnDownloadID"
        Me.lblhdnDownloadID.Size = New System.Drawing.Size(40, 13)
        Me.lblhdnDownloadID.TabIndex = 16
        Me.lblhdnDownloadID.Visible = False
        '
        'chkUseDownloadURL
        '
        Me.chkUseDownloadURL.Location = New System.Drawing.Point(8, 192)
        Me.chkUseDownloadURL.Name = "chkUseDownloadURL"
        Me.chkUseDownloadURL.Size = New System.Drawing.Size(150, 20)
        Me.chkUseDownloadURL.TabIndex = 17
        Me.chkUseDownloadURL.Text = "Use download URL"
        '
        'txtDownloadURL
        '
        Me.txtDownloadURL.Location = New System.Drawing.Point(160, 192)
        Me.txtDownloadURL.Name = "txtDownloadURL"
        Me.txtDownloadURL.Size = New System.Drawing.Size(400, 20)
        Me.txtDownloadURL.TabIndex = 18
        '
        'chkHasSampleDownload
        '
        Me.chkHasSampleDownload.Location = New System.Drawing.Point(8, 222)
        Me.chkHasSampleDownload.Name = "chkHasSampleDownload"
        Me.chkHasSampleDownload.Size = New System.Drawing.Size(150, 20)
        Me.chkHasSampleDownload.TabIndex = 19
        Me.chkHasSampleDownload.Text = "Has sample download"
        '
        'SampleDownloadFileLabel
        '
        SampleDownloadFileLabel.Location = New System.Drawing.Point(8, 251)
        SampleDownloadFileLabel.Name = "SampleDownloadFileLabel"
        SampleDownloadFileLabel.Size = New System.Drawing.Size(150, 13)
        SampleDownloadFileLabel.TabIndex = 20
        SampleDownloadFileLabel.Text = "Sample File"
        '
        'txtSampleDownloadFile
        '
        Me.txtSampleDownloadFile.Location = New System.Drawing.Point(160, 248)
        Me.txtSampleDownloadFile.Name = "txtSampleDownloadFile"
        Me.txtSampleDownloadFile.Size = New System.Drawing.Size(250, 20)
        Me.txtSampleDownloadFile.TabIndex = 21
        '
        'btnBrowseSampleDownload
        '
        Me.btnBrowseSampleDownload.Location = New System.Drawing.Point(416, 246)
        Me.btnBrowseSampleDownload.Name = "btnBrowseSampleDownload"
        Me.btnBrowseSampleDownload.Size = New System.Drawing.Size(70, 24)
        Me.btnBrowseSampleDownload.TabIndex = 22
        Me.btnBrowseSampleDownload.Text = "Browse"
        '
        'btnUploadSample
        '
        Me.btnUploadSample.Location = New System.Drawing.Point(490, 246)
        Me.btnUploadSample.Name = "btnUploadSample"
        Me.btnUploadSample.Size = New System.Drawing.Size(70, 24)
        Me.btnUploadSample.TabIndex = 23
        Me.btnUploadSample.Text = "Upload"
        '
        'lblSampleDownloadFile
        '
        Me.lblSampleDownloadFile.Location = New System.Drawing.Point(160, 277)
        Me.lblSampleDownloadFile.Name = "lblSampleDownloadFile"
        Me.lblSampleDownloadFile.Size = New System.Drawing.Size(250, 13)
        Me.lblSampleDownloadFile.TabIndex = 24
        '
        'btnRemoveSampleDownload
        '
        Me.btnRemoveSampleDownload.Location = New System.Drawing.Point(416, 272)
        Me.btnRemoveSampleDownload.Name = "btnRemoveSampleDownload"
        Me.btnRemoveSampleDownload.Size = New System.Drawing.Size(144, 24)
        Me.btnRemoveSampleDownload.TabIndex = 25
        Me.btnRemoveSampleDownload.Text = "Remove"
        '
        'lblhdnSampleDownloadID
        '
        Me.lblhdnSampleDownloadID.Location = New System.Drawing.Point(570, 277)
        Me.lblhdnSampleDownloadID.Name = "lblhdnSampleDownloadID"
        Me.lblhdnSampleDownloadID.Size = New System.Drawing.Size(40, 13)
        Me.lblhdnSampleDownloadID.TabIndex = 26
        Me.lblhdnSampleDownloadID.Visible = False
        '
        'chkUseSampleDownloadURL
        '
        Me.chkUseSampleDownloadURL.Location = New System.Drawing.Point(8, 302)
        Me.chkUseSampleDownloadURL.Name = "chkUseSampleDownloadURL"
        Me.chkUseSampleDownloadURL.Size = New System.Drawing.Size(150, 20)
        Me.chkUseSampleDownloadURL.TabIndex = 27
        Me.chkUseSampleDownloadURL.Text = "Use sample URL"
        '
        'txtSampleDownloadURL
        '
        Me.txtSampleDownloadURL.Location = New System.Drawing.Point(160, 302)
        Me.txtSampleDownloadURL.Name = "txtSampleDownloadURL"
        Me.txtSampleDownloadURL.Size = New System.Drawing.Size(400, 20)
        Me.txtSampleDownloadURL.TabIndex = 28
        '
        'chkHasUserAgreement
        '
        Me.chkHasUserAgreement.Location = New System.Drawing.Point(8, 332)
        Me.chkHasUserAgreement.Name = "chkHasUserAgreement"
        Me.chkHasUserAgreement.Size = New System.Drawing.Size(150, 20)
        Me.chkHasUserAgreement.TabIndex = 29
        Me.chkHasUserAgreement.Text = "Has user agreement"
        '
        'txtUserAgreement
        '
        Me.txtUserAgreement.Location = New System.Drawing.Point(160, 332)
        Me.txtUserAgreement.Name = "txtUserAgreement"
        Me.txtUserAgreement.Size = New System.Drawing.Size(400, 80)
        Me.txtUserAgreement.TabIndex = 30
        Me.txtUserAgreement.Multiline = True
        Me.txtUserAgreement.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'RadGroupBox1
        '
        Me.RadGroupBox1.Controls.Add(Me.IsShipEnabledCheckBox)
        Me.RadGroupBox1.Controls.Add(Me.IsFreeShippingCheckBox)
        Me.RadGroupBox1.Controls.Add(Me.chkShipSeparately)
        Me.RadGroupBox1.Controls.Add(AdditionalShippingChargeLabel)
        Me.RadGroupBox1.Controls.Add(Me.AdditionalShippingChargeTextBox)
        Me.RadGroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.RadGroupBox1.Name = "RadGroupBox1"
        Me.RadGroupBox1.Size = New System.Drawing.Size(300, 120)
        Me.RadGroupBox1.TabIndex = 0
        Me.RadGroupBox1.Text = "Shipping"
        '
        'IsShipEnabledCheckBox
        '
        Me.IsShipEnabledCheckBox.Location = New System.Drawing.Point(130, 20)
        Me.IsShipEnabledCheckBox.Name = "IsShipEnabledCheckBox"
        Me.IsShipEnabledCheckBox.Size = New System.Drawing.Size(160, 20)
        Me.IsShipEnabledCheckBox.TabIndex = 0
        Me.IsShipEnabledCheckBox.Text = "Shipping enabled"
        '
        'IsFreeShippingCheckBox
        '
        Me.IsFreeShippingCheckBox.Location = New System.Drawing.Point(130, 42)
        Me.IsFreeShippingCheckBox.Name = "IsFreeShippingCheckBox"
        Me.IsFreeShippingCheckBox.Size = New System.Drawing.Size(160, 20)
        Me.IsFreeShippingCheckBox.TabIndex = 1
        Me.IsFreeShippingCheckBox.Text = "Free shipping"
        '
        'chkShipSeparately
        '
        Me.chkShipSeparately.Location = New System.Drawing.Point(130, 64)
        Me.chkShipSeparately.Name = "chkShipSeparately"
        Me.chkShipSeparately.Size = New System.Drawing.Size(160, 20)
        Me.chkShipSeparately.TabIndex = 2
        Me.chkShipSeparately.Text = "Ship separately"
        '
        'AdditionalShippingChargeLabel
        '
        AdditionalShippingChargeLabel.Location = New System.Drawing.Point(8, 93)
        AdditionalShippingChargeLabel.Name = "AdditionalShippingChargeLabel"
        AdditionalShippingChargeLabel.Size = New System.Drawing.Size(120, 13)
        AdditionalShippingChargeLabel.TabIndex = 3
        AdditionalShippingChargeLabel.Text = "Additional Charge"
        '
        'AdditionalShippingChargeTextBox
        '
        Me.AdditionalShippingChargeTextBox.Location = New System.Drawing.Point(130, 90)
        Me.AdditionalShippingChargeTextBox.Name = "AdditionalShippingChargeTextBox"
        Me.AdditionalShippingChargeTextBox.Size = New System.Drawing.Size(150, 20)
        Me.AdditionalShippingChargeTextBox.TabIndex = 4
        '
        'RadGroupBox4
        '
        Me.RadGroupBox4.Controls.Add(Me.chkCustomerEntersPrice)
        Me.RadGroupBox4.Controls.Add(MinimumCustomerEnteredPriceLabel)
        Me.RadGroupBox4.Controls.Add(Me.txtMinimumCustomerEnteredPrice)
        Me.RadGroupBox4.Controls.Add(MaximumCustomerEnteredPriceLabel)
        Me.RadGroupBox4.Controls.Add(Me.txtMaximumCustomerEnteredPrice)
        Me.RadGroupBox4.Location = New System.Drawing.Point(8, 136)
        Me.RadGroupBox4.Name = "RadGroupBox4"
        Me.RadGroupBox4.Size = New System.Drawing.Size(300, 100)
        Me.RadGroupBox4.TabIndex = 1
        Me.RadGroupBox4.Text = "Customer Enters Price"
        '
        'chkCustomerEntersPrice
        '
        Me.chkCustomerEntersPrice.Location = New System.Drawing.Point(130, 20)
        Me.chkCustomerEntersPrice.Name = "chkCustomerEntersPrice"
        Me.chkCustomerEntersPrice.Size = New System.Drawing.Size(160, 20)
        Me.chkCustomerEntersPrice.TabIndex = 0
        Me.chkCustomerEntersPrice.Text = "Customer enters price"
        '
        'MinimumCustomerEnteredPriceLabel
        '
        MinimumCustomerEnteredPriceLabel.Location = New System.Drawing.Point(8, 49)
        MinimumCustomerEnteredPriceLabel.Name = "MinimumCustomerEnteredPriceLabel"
        MinimumCustomerEnteredPriceLabel.Size = New System.Drawing.Size(120, 13)
        MinimumCustomerEnteredPriceLabel.TabIndex = 1
        MinimumCustomerEnteredPriceLabel.Text = "Minimum Price"
        '
        'txtMinimumCustomerEnteredPrice
        '
        Me.txtMinimumCustomerEnteredPrice.Location = New System.Drawing.Point(130, 46)
        Me.txtMinimumCustomerEnteredPrice.Name = "txtMinimumCustomerEnteredPrice"
        Me.txtMinimumCustomerEnteredPrice.Size = New System.Drawing.Size(150, 20)
        Me.txtMinimumCustomerEnteredPrice.TabIndex = 2
        '
        'MaximumCustomerEnteredPriceLabel
        '
        MaximumCustomerEnteredPriceLabel.Location = New System.Drawing.Point(8, 75)
        MaximumCustomerEnteredPriceLabel.Name = "MaximumCustomerEnteredPriceLabel"
        MaximumCustomerEnteredPriceLabel.Size = New System.Drawing.Size(120, 13)
        MaximumCustomerEnteredPriceLabel.TabIndex = 3
        MaximumCustomerEnteredPriceLabel.Text = "Maximum Price"
        '
        'txtMaximumCustomerEnteredPrice
        '
        Me.txtMaximumCustomerEnteredPrice.Location = New System.Drawing.Point(130, 72)
        Me.txtMaximumCustomerEnteredPrice.Name = "txtMaximumCustomerEnteredPrice"
        Me.txtMaximumCustomerEnteredPrice.Size = New System.Drawing.Size(150, 20)
        Me.txtMaximumCustomerEnteredPrice.TabIndex = 4
        '
        'RadGroupBox8
        '
        Me.RadGroupBox8.Controls.Add(SpecialPriceLabel)
        Me.RadGroupBox8.Controls.Add(Me.txtSpecialPrice)
        Me.RadGroupBox8.Controls.Add(SpecialPriceBeginLabel)
        Me.RadGroupBox8.Controls.Add(Me.dtSpecialPriceBegin)
        Me.RadGroupBox8.Controls.Add(SpecialPriceEndLabel)
        Me.RadGroupBox8.Controls.Add(Me.dtSpecialPriceEnd)
        Me.RadGroupBox8.Location = New System.Drawing.Point(8, 244)
        Me.RadGroupBox8.Name = "RadGroupBox8"
        Me.RadGroupBox8.Size = New System.Drawing.Size(300, 100)
        Me.RadGroupBox8.TabIndex = 2
        Me.RadGroupBox8.Text = "Special Price"
        '
        'SpecialPriceLabel
        '
        SpecialPriceLabel.Location = New System.Drawing.Point(8, 23)
        SpecialPriceLabel.Name = "SpecialPriceLabel"
        SpecialPriceLabel.Size = New System.Drawing.Size(120, 13)
        SpecialPriceLabel.TabIndex = 0
        SpecialPriceLabel.Text = "Special Price"
        '
        'txtSpecialPrice
        '
        Me.txtSpecialPrice.Location = New System.Drawing.Point(130, 20)
        Me.txtSpecialPrice.Name = "txtSpecialPrice"
        Me.txtSpecialPrice.Size = New System.Drawing.Size(150, 20)
        Me.txtSpecialPrice.TabIndex = 1
        '
        'SpecialPriceBeginLabel
        '
        SpecialPriceBeginLabel.Location = New System.Drawing.Point(8, 49)
        SpecialPriceBeginLabel.Name = "SpecialPriceBeginLabel"
        SpecialPriceBeginLabel.Size = New System.Drawing.Size(120, 13)
        SpecialPriceBeginLabel.TabIndex = 2
        SpecialPriceBeginLabel.Text = "Start"
        '
        'dtSpecialPriceBegin
        '
        Me.dtSpecialPriceBegin.Location = New System.Drawing.Point(130, 46)
        Me.dtSpecialPriceBegin.Name = "dtSpecialPriceBegin"
        Me.dtSpecialPriceBegin.Size = New System.Drawing.Size(150, 20)
        Me.dtSpecialPriceBegin.TabIndex = 3
        '
        'SpecialPriceEndLabel
        '
        SpecialPriceEndLabel.Location = New System.Drawing.Point(8, 75)
        SpecialPriceEndLabel.Name = "SpecialPriceEndLabel"
        SpecialPriceEndLabel.Size = New System.Drawing.Size(120, 13)
        SpecialPriceEndLabel.TabIndex = 4
        SpecialPriceEndLabel.Text = "End"
        '
        'dtSpecialPriceEnd
        '
        Me.dtSpecialPriceEnd.Location = New System.Drawing.Point(130, 72)
        Me.dtSpecialPriceEnd.Name = "dtSpecialPriceEnd"
        Me.dtSpecialPriceEnd.Size = New System.Drawing.Size(150, 20)
        Me.dtSpecialPriceEnd.TabIndex = 5
        '
        'RadGroupBox10
        '
        Me.RadGroupBox10.Controls.Add(Me.chkIsBasePriceEnabled)
        Me.RadGroupBox10.Controls.Add(BasePriceLabel)
        Me.RadGroupBox10.Controls.Add(Me.txtBasePrice)
        Me.RadGroupBox10.Controls.Add(BasePriceUnitLabel)
        Me.RadGroupBox10.Controls.Add(Me.ddBasePriceUnit)
        Me.RadGroupBox10.Controls.Add(BasePriceBaseAmountLabel)
        Me.RadGroupBox10.Controls.Add(Me.txtBasePriceBaseAmount)
        Me.RadGroupBox10.Controls.Add(BasePriceBaseUnitLabel)
        Me.RadGroupBox10.Controls.Add(Me.ddBasePriceBaseUnit)
        Me.RadGroupBox10.Location = New System.Drawing.Point(8, 352)
        Me.RadGroupBox10.Name = "RadGroupBox10"
        Me.RadGroupBox10.Size = New System.Drawing.Size(300, 152)
        Me.RadGroupBox10.TabIndex = 3
        Me.RadGroupBox10.Text = "Base Price"
        '
        'chkIsBasePriceEnabled
        '
        Me.chkIsBasePriceEnabled.Location = New System.Drawing.Point(130, 20)
        Me.chkIsBasePriceEnabled.Name = "chkIsBasePriceEnabled"
        Me.chkIsBasePriceEnabled.Size = New System.Drawing.Size(160, 20)
        Me.chkIsBasePriceEnabled.TabIndex = 0
        Me.chkIsBasePriceEnabled.Text = "Base price enabled"
        '
        'BasePriceLabel
        '
        BasePriceLabel.Location = New System.Drawing.Point(8, 49)
        BasePriceLabel.Name = "BasePriceLabel"
        BasePriceLabel.Size = New System.Drawing.Size(120, 13)
        BasePriceLabel.TabIndex = 1
        BasePriceLabel.Text = "Amount"
        '
        'txtBasePrice
        '
        Me.txtBasePrice.Location = New System.Drawing.Point(130, 46)
        Me.txtBasePrice.Name = "txtBasePrice"
        Me.txtBasePrice.Size = New System.Drawing.Size(150, 20)
        Me.txtBasePrice.TabIndex = 2
        '
        'BasePriceUnitLabel
        '
        BasePriceUnitLabel.Location = New System.Drawing.Point(8, 75)
        BasePriceUnitLabel.Name = "BasePriceUnitLabel"
        BasePriceUnitLabel.Size = New System.Drawing.Size(120, 13)
        BasePriceUnitLabel.TabIndex = 3
        BasePriceUnitLabel.Text = "Unit"
        '
        'ddBasePriceUnit
        '
        Me.ddBasePriceUnit.Location = New System.Drawing.Point(130, 72)
        Me.ddBasePriceUnit.Name = "ddBasePriceUnit"
        Me.ddBasePriceUnit.Size = New System.Drawing.Size(150, 20)
        Me.ddBasePriceUnit.TabIndex = 4
        Me.ddBasePriceUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'BasePriceBaseAmountLabel
        '
        BasePriceBaseAmountLabel.Location = New System.Drawing.Point(8, 101)
        BasePriceBaseAmountLabel.Name = "BasePriceBaseAmountLabel"
        BasePriceBaseAmountLabel.Size = New System.Drawing.Size(120, 13)
        BasePriceBaseAmountLabel.TabIndex = 5
        BasePriceBaseAmountLabel.Text = "Base Amount"
        '
        'txtBasePriceBaseAmount
        '
        Me.txtBasePriceBaseAmount.Location = New System.Drawing.Point(130, 98)
        Me.txtBasePriceBaseAmount.Name = "txtBasePriceBaseAmount"
        Me.txtBasePriceBaseAmount.Size = New System.Drawing.Size(150, 20)
        Me.txtBasePriceBaseAmount.TabIndex = 6
        '
        'BasePriceBaseUnitLabel
        '
        BasePriceBaseUnitLabel.Location = New System.Drawing.Point(8, 127)
        BasePriceBaseUnitLabel.Name = "BasePriceBaseUnitLabel"
        BasePriceBaseUnitLabel.Size = New System.Drawing.Size(120, 13)
        BasePriceBaseUnitLabel.TabIndex = 7
        BasePriceBaseUnitLabel.Text = "Base Unit"
        '
        'ddBasePriceBaseUnit
        '
        Me.ddBasePriceBaseUnit.Location = New System.Drawing.Point(130, 124)
        Me.ddBasePriceBaseUnit.Name = "ddBasePriceBaseUnit"
        Me.ddBasePriceBaseUnit.Size = New System.Drawing.Size(150, 20)
        Me.ddBasePriceBaseUnit.TabIndex = 8
        Me.ddBasePriceBaseUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'chkIsService
        '
        Me.chkIsService.Location = New System.Drawing.Point(8, 512)
        Me.chkIsService.Name = "chkIsService"
        Me.chkIsService.Size = New System.Drawing.Size(400, 20)
        Me.chkIsService.TabIndex = 4
        Me.chkIsService.Text = "Telecommunications, broadcasting or electronic service"
        '
        'RadGroupBox2
        '
        Me.RadGroupBox2.Controls.Add(Me.chkIsGiftCard)
        Me.RadGroupBox2.Controls.Add(GiftCardTypeLabel)
        Me.RadGroupBox2.Controls.Add(Me.cmbGiftCardType)
        Me.RadGroupBox2.Controls.Add(Me.lblOverrideAmt)
        Me.RadGroupBox2.Controls.Add(Me.txtOverrideGiftCardAmt)
        Me.RadGroupBox2.Location = New System.Drawing.Point(318, 8)
        Me.RadGroupBox2.Name = "RadGroupBox2"
        Me.RadGroupBox2.Size = New System.Drawing.Size(300, 100)
        Me.RadGroupBox2.TabIndex = 5
        Me.RadGroupBox2.Text = "Gift Card"
        '
        'chkIsGiftCard
        '
        Me.chkIsGiftCard.Location = New System.Drawing.Point(130, 20)
        Me.chkIsGiftCard.Name = "chkIsGiftCard"
        Me.chkIsGiftCard.Size = New System.Drawing.Size(160, 20)
        Me.chkIsGiftCard.TabIndex = 0
        Me.chkIsGiftCard.Text = "Is gift card"
        '
        'GiftCardTypeLabel
        '
        GiftCardTypeLabel.Location = New System.Drawing.Point(8, 49)
        GiftCardTypeLabel.Name = "GiftCardTypeLabel"
        GiftCardTypeLabel.Size = New System.Drawing.Size(120, 13)
        GiftCardTypeLabel.TabIndex = 1
        GiftCardTypeLabel.Text = "Gift Card Type"
        '
        'cmbGiftCardType
        '
        Me.cmbGiftCardType.Location = New System.Drawing.Point(130, 46)
        Me.cmbGiftCardType.Name = "cmbGiftCardType"
        Me.cmbGiftCardType.Size = New System.Drawing.Size(150, 20)
        Me.cmbGiftCardType.TabIndex = 2
        Me.cmbGiftCardType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblOverrideAmt
        '
        Me.lblOverrideAmt.Location = New System.Drawing.Point(8, 75)
        Me.lblOverrideAmt.Name = "lblOverrideAmt"
        Me.lblOverrideAmt.Size = New System.Drawing.Size(120, 13)
        Me.lblOverrideAmt.TabIndex = 3
        Me.lblOverrideAmt.Text = "Overridden Amount"
        '
        'txtOverrideGiftCardAmt
        '
        Me.txtOverrideGiftCardAmt.Location = New System.Drawing.Point(130, 72)
        Me.txtOverrideGiftCardAmt.Name = "txtOverrideGiftCardAmt"
        Me.txtOverrideGiftCardAmt.Size = New System.Drawing.Size(150, 20)
        Me.txtOverrideGiftCardAmt.TabIndex = 4
        '
        'RadGroupBox3
        '
        Me.RadGroupBox3.Controls.Add(Me.chkIsRecurring)
        Me.RadGroupBox3.Controls.Add(CycleLengthLabel)
        Me.RadGroupBox3.Controls.Add(Me.txtCycleLength)
        Me.RadGroupBox3.Controls.Add(Me.Label37)
        Me.RadGroupBox3.Controls.Add(Me.txtCyclePeriod)
        Me.RadGroupBox3.Controls.Add(TotalCyclesLabel)
        Me.RadGroupBox3.Controls.Add(Me.txtTotalCycles)
        Me.RadGroupBox3.Location = New System.Drawing.Point(318, 116)
        Me.RadGroupBox3.Name = "RadGroupBox3"
        Me.RadGroupBox3.Size = New System.Drawing.Size(300, 126)
        Me.RadGroupBox3.TabIndex = 6
        Me.RadGroupBox3.Text = "Recurring"
        '
        'chkIsRecurring
        '
        Me.chkIsRecurring.Location = New System.Drawing.Point(130, 20)
        Me.chkIsRecurring.Name = "chkIsRecurring"
        Me.chkIsRecurring.Size = New System.Drawing.Size(160, 20)
        Me.chkIsRecurring.TabIndex = 0
        Me.chkIsRecurring.Text = "Recurring product"
        '
        'CycleLengthLabel
        '
        CycleLengthLabel.Location = New System.Drawing.Point(8, 49)
        CycleLengthLabel.Name = "CycleLengthLabel"
        CycleLengthLabel.Size = New System.Drawing.Size(120, 13)
        CycleLengthLabel.TabIndex = 1
        CycleLengthLabel.Text = "Cycle Length"
        '
        'txtCycleLength
        '
        Me.txtCycleLength.Location = New System.Drawing.Point(130, 46)
        Me.txtCycleLength.Name = "txtCycleLength"
        Me.txtCycleLength.Size = New System.Drawing.Size(150, 20)
        Me.txtCycleLength.TabIndex = 2
        '
        'Label37
        '
        Me.Label37.Location = New System.Drawing.Point(8, 75)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(120, 13)
        Me.Label37.TabIndex = 3
        Me.Label37.Text = "Cycle Period"
        '
        'txtCyclePeriod
        '
        Me.txtCyclePeriod.Location = New System.Drawing.Point(130, 72)
        Me.txtCyclePeriod.Name = "txtCyclePeriod"
        Me.txtCyclePeriod.Size = New System.Drawing.Size(150, 20)
        Me.txtCyclePeriod.TabIndex = 4
        '
        'TotalCyclesLabel
        '
        TotalCyclesLabel.Location = New System.Drawing.Point(8, 101)
        TotalCyclesLabel.Name = "TotalCyclesLabel"
        TotalCyclesLabel.Size = New System.Drawing.Size(120, 13)
        TotalCyclesLabel.TabIndex = 5
        TotalCyclesLabel.Text = "Total Cycles"
        '
        'txtTotalCycles
        '
        Me.txtTotalCycles.Location = New System.Drawing.Point(130, 98)
        Me.txtTotalCycles.Name = "txtTotalCycles"
        Me.txtTotalCycles.Size = New System.Drawing.Size(150, 20)
        Me.txtTotalCycles.TabIndex = 6
        '
        'RadGroupBox7
        '
        Me.RadGroupBox7.Controls.Add(Me.chkIsRental)
        Me.RadGroupBox7.Controls.Add(Me.lblRentalPeriodLength)
        Me.RadGroupBox7.Controls.Add(Me.txtRentalPeriodLength)
        Me.RadGroupBox7.Controls.Add(Me.lblRentalPeriodType)
        Me.RadGroupBox7.Controls.Add(Me.cmbRentalPeriodType)
        Me.RadGroupBox7.Location = New System.Drawing.Point(318, 250)
        Me.RadGroupBox7.Name = "RadGroupBox7"
        Me.RadGroupBox7.Size = New System.Drawing.Size(300, 100)
        Me.RadGroupBox7.TabIndex = 7
        Me.RadGroupBox7.Text = "Rental"
        '
        'chkIsRental
        '
        Me.chkIsRental.Location = New System.Drawing.Point(130, 20)
        Me.chkIsRental.Name = "chkIsRental"
        Me.chkIsRental.Size = New System.Drawing.Size(160, 20)
        Me.chkIsRental.TabIndex = 0
        Me.chkIsRental.Text = "Is rental"
        '
        'lblRentalPeriodLength
        '
        Me.lblRentalPeriodLength.Location = New System.Drawing.Point(8, 49)
        Me.lblRentalPeriodLength.Name = "lblRentalPeriodLength"
        Me.lblRentalPeriodLength.Size = New System.Drawing.Size(120, 13)
        Me.lblRentalPeriodLength.TabIndex = 1
        Me.lblRentalPeriodLength.Text = "Rental Period Length"
        '
        'txtRentalPeriodLength
        '
        Me.txtRentalPeriodLength.Location = New System.Drawing.Point(130, 46)
        Me.txtRentalPeriodLength.Name = "txtRentalPeriodLength"
        Me.txtRentalPeriodLength.Size = New System.Drawing.Size(150, 20)
        Me.txtRentalPeriodLength.TabIndex = 2
        '
        'lblRentalPeriodType
        '
        Me.lblRentalPeriodType.Location = New System.Drawing.Point(8, 75)
        Me.lblRentalPeriodType.Name = "lblRentalPeriodType"
        Me.lblRentalPeriodType.Size = New System.Drawing.Size(120, 13)
        Me.lblRentalPeriodType.TabIndex = 3
        Me.lblRentalPeriodType.Text = "Rental Period"
        '
        'cmbRentalPeriodType
        '
        Me.cmbRentalPeriodType.Location = New System.Drawing.Point(130, 72)
        Me.cmbRentalPeriodType.Name = "cmbRentalPeriodType"
        Me.cmbRentalPeriodType.Size = New System.Drawing.Size(150, 20)
        Me.cmbRentalPeriodType.TabIndex = 4
        Me.cmbRentalPeriodType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'RadGroupBox9
        '
        Me.RadGroupBox9.Controls.Add(Me.chkMarkAsNew)
        Me.RadGroupBox9.Controls.Add(Me.lblMarkAsNewStart)
        Me.RadGroupBox9.Controls.Add(Me.dtMarkAsNewStart)
        Me.RadGroupBox9.Controls.Add(Me.lblMarkAsNewEnd)
        Me.RadGroupBox9.Controls.Add(Me.dtMarkAsNewEnd)
        Me.RadGroupBox9.Location = New System.Drawing.Point(318, 358)
        Me.RadGroupBox9.Name = "RadGroupBox9"
        Me.RadGroupBox9.Size = New System.Drawing.Size(300, 100)
        Me.RadGroupBox9.TabIndex = 8
        Me.RadGroupBox9.Text = "Mark As New"
        '
        'chkMarkAsNew
        '
        Me.chkMarkAsNew.Location = New System.Drawing.Point(130, 20)
        Me.chkMarkAsNew.Name = "chkMarkAsNew"
        Me.chkMarkAsNew.Size = New System.Drawing.Size(160, 20)
        Me.chkMarkAsNew.TabIndex = 0
        Me.chkMarkAsNew.Text = "Mark as new"
        '
        'lblMarkAsNewStart
        '
        Me.lblMarkAsNewStart.Location = New System.Drawing.Point(8, 49)
        Me.lblMarkAsNewStart.Name = "lblMarkAsNewStart"
        Me.lblMarkAsNewStart.Size = New System.Drawing.Size(120, 13)
        Me.lblMarkAsNewStart.TabIndex = 1
        Me.lblMarkAsNewStart.Text = "Start"
        '
        'dtMarkAsNewStart
        '
        Me.dtMarkAsNewStart.Location = New System.Drawing.Point(130, 46)
        Me.dtMarkAsNewStart.Name = "dtMarkAsNewStart"
        Me.dtMarkAsNewStart.Size = New System.Drawing.Size(150, 20)
        Me.dtMarkAsNewStart.TabIndex = 2
        '
        'lblMarkAsNewEnd
        '
        Me.lblMarkAsNewEnd.Location = New System.Drawing.Point(8, 75)
        Me.lblMarkAsNewEnd.Name = "lblMarkAsNewEnd"
        Me.lblMarkAsNewEnd.Size = New System.Drawing.Size(120, 13)
        Me.lblMarkAsNewEnd.TabIndex = 3
        Me.lblMarkAsNewEnd.Text = "End"
        '
        'dtMarkAsNewEnd
        '
        Me.dtMarkAsNewEnd.Location = New System.Drawing.Point(130, 72)
        Me.dtMarkAsNewEnd.Name = "dtMarkAsNewEnd"
        Me.dtMarkAsNewEnd.Size = New System.Drawing.Size(150, 20)
        Me.dtMarkAsNewEnd.TabIndex = 4
        '
        'gvspecs
        '
        Me.gvspecs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvspecs.MasterTemplate.AllowAddNewRow = False
        Me.gvspecs.MasterTemplate.AllowDeleteRow = False
        Me.gvspecs.Location = New System.Drawing.Point(0, 0)
        Me.gvspecs.Name = "gvspecs"
        Me.gvspecs.Size = New System.Drawing.Size(630, 580)
        Me.gvspecs.TabIndex = 0
        '
        'drSpec
        '
        Me.drSpec.ItemTemplate.Size = New System.Drawing.Size(592, 30)
        Me.drSpec.ItemTemplate.Controls.Add(Me.lblSpec)
        Me.drSpec.ItemTemplate.Controls.Add(Me.lblspecId)
        Me.drSpec.ItemTemplate.Controls.Add(Me.lblSpecValId)
        Me.drSpec.ItemTemplate.Controls.Add(Me.ddSpecVal)
        Me.drSpec.ItemTemplate.Controls.Add(Me.txtSpecVal)
        Me.drSpec.ItemTemplate.Controls.Add(Me.lblSpecValName)
        Me.drSpec.Location = New System.Drawing.Point(0, 0)
        Me.drSpec.Name = "drSpec"
        Me.drSpec.Size = New System.Drawing.Size(600, 300)
        Me.drSpec.TabIndex = 1
        Me.drSpec.Visible = False
        '
        'lblSpec
        '
        Me.lblSpec.Location = New System.Drawing.Point(3, 8)
        Me.lblSpec.Name = "lblSpec"
        Me.lblSpec.Size = New System.Drawing.Size(200, 13)
        Me.lblSpec.TabIndex = 0
        '
        'lblspecId
        '
        Me.lblspecId.Location = New System.Drawing.Point(210, 8)
        Me.lblspecId.Name = "lblspecId"
        Me.lblspecId.Size = New System.Drawing.Size(30, 13)
        Me.lblspecId.TabIndex = 1
        Me.lblspecId.Visible = False
        '
        'lblSpecValId
        '
        Me.lblSpecValId.Location = New System.Drawing.Point(245, 8)
        Me.lblSpecValId.Name = "lblSpecValId"
        Me.lblSpecValId.Size = New System.Drawing.Size(30, 13)
        Me.lblSpecValId.TabIndex = 2
        Me.lblSpecValId.Visible = False
        '
        'ddSpecVal
        '
        Me.ddSpecVal.Location = New System.Drawing.Point(280, 4)
        Me.ddSpecVal.Name = "ddSpecVal"
        Me.ddSpecVal.Size = New System.Drawing.Size(150, 21)
        Me.ddSpecVal.TabIndex = 3
        '
        'txtSpecVal
        '
        Me.txtSpecVal.Location = New System.Drawing.Point(436, 4)
        Me.txtSpecVal.Name = "txtSpecVal"
        Me.txtSpecVal.Size = New System.Drawing.Size(150, 20)
        Me.txtSpecVal.TabIndex = 4
        '
        'lblSpecValName
        '
        Me.lblSpecValName.Location = New System.Drawing.Point(590, 8)
        Me.lblSpecValName.Name = "lblSpecValName"
        Me.lblSpecValName.Size = New System.Drawing.Size(0, 13)
        Me.lblSpecValName.TabIndex = 5
        Me.lblSpecValName.Visible = False
        '
        'gvatt
        '
        Me.gvatt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvatt.Location = New System.Drawing.Point(0, 0)
        Me.gvatt.Name = "gvatt"
        Me.gvatt.Size = New System.Drawing.Size(630, 580)
        Me.gvatt.TabIndex = 0
        '
        'listCat
        '
        Me.listCat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.listCat.Location = New System.Drawing.Point(0, 0)
        Me.listCat.Name = "listCat"
        Me.listCat.Size = New System.Drawing.Size(630, 580)
        Me.listCat.TabIndex = 0
        Me.listCat.CheckOnClick = True
        '
        'RadLabel1
        '
        Me.RadLabel1.Location = New System.Drawing.Point(8, 10)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(200, 18)
        Me.RadLabel1.TabIndex = 0
        Me.RadLabel1.Text = "Picture folder to monitor"
        '
        'txtPicFolderMonitor
        '
        Me.txtPicFolderMonitor.Location = New System.Drawing.Point(8, 32)
        Me.txtPicFolderMonitor.Name = "txtPicFolderMonitor"
        Me.txtPicFolderMonitor.Size = New System.Drawing.Size(400, 20)
        Me.txtPicFolderMonitor.TabIndex = 1
        '
        'RadLabel2
        '
        Me.RadLabel2.Location = New System.Drawing.Point(8, 62)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(200, 18)
        Me.RadLabel2.TabIndex = 2
        Me.RadLabel2.Text = "Backup folder"
        '
        'txtPicFolderBackup
        '
        Me.txtPicFolderBackup.Location = New System.Drawing.Point(8, 84)
        Me.txtPicFolderBackup.Name = "txtPicFolderBackup"
        Me.txtPicFolderBackup.Size = New System.Drawing.Size(400, 20)
        Me.txtPicFolderBackup.TabIndex = 3
        '
        'btnStorePictures
        '
        Me.btnStorePictures.Location = New System.Drawing.Point(8, 116)
        Me.btnStorePictures.Name = "btnStorePictures"
        Me.btnStorePictures.Size = New System.Drawing.Size(150, 24)
        Me.btnStorePictures.TabIndex = 4
        Me.btnStorePictures.Text = "Start Monitoring"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(166, 116)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(100, 24)
        Me.btnPrint.TabIndex = 5
        Me.btnPrint.Text = "Print"
        '
        'noP_MaintProductsQuickEntry
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1300, 760)
        Me.Text = "Product Quick Entry"
        Me.Controls.Add(Me.RadSplitContainerHorizontal)
        Me.Name = "noP_MaintProductsQuickEntry"
        CType(Me.gvatt.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvatt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvspecs.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvspecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvProducts.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.drSpec.ItemTemplate.ResumeLayout(False)
        Me.drSpec.ResumeLayout(False)
        Me.RadGroupBox9.ResumeLayout(False)
        Me.RadGroupBox7.ResumeLayout(False)
        Me.RadGroupBox3.ResumeLayout(False)
        Me.RadGroupBox2.ResumeLayout(False)
        Me.RadGroupBox10.ResumeLayout(False)
        Me.RadGroupBox8.ResumeLayout(False)
        Me.RadGroupBox4.ResumeLayout(False)
        Me.RadGroupBox1.ResumeLayout(False)
        Me.RadGroupBox5.ResumeLayout(False)
        Me.RadGroupBox6.ResumeLayout(False)
        Me.pgFile.ResumeLayout(False)
        Me.pgCat.ResumeLayout(False)
        Me.pgAttr.ResumeLayout(False)
        Me.pgSpecs.ResumeLayout(False)
        Me.pgMisc.ResumeLayout(False)
        Me.pgDownload.ResumeLayout(False)
        Me.pgInventory.ResumeLayout(False)
        Me.pgLongDesc.ResumeLayout(False)
        Me.pgProduct.ResumeLayout(False)
        Me.pg.ResumeLayout(False)
        Me.pnlProducts.ResumeLayout(False)
        Me.SplitPanel3.ResumeLayout(False)
        Me.RadSplitContainer1.ResumeLayout(False)
        Me.SplitPanel2.ResumeLayout(False)
        Me.SplitPanel1.ResumeLayout(False)
        Me.RadSplitContainerHorizontal.ResumeLayout(False)
        Me.conMenuImageDelete.ResumeLayout(False)
        Me.conMenuImageDelete2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
