Partial Class frmMDI
    Inherits frmCommon

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMDI))
        Me.RadMenuItem1 = New Telerik.WinControls.UI.RadMenuItem()
        Me.Office2010SilverTheme1 = New Telerik.WinControls.Themes.Office2010SilverTheme()
        Me.Office2010BlueTheme1 = New Telerik.WinControls.Themes.Office2010BlueTheme()
        Me.Office2010BlackTheme1 = New Telerik.WinControls.Themes.Office2010BlackTheme()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.txtNotify = New Telerik.WinControls.UI.RadLabel()
        Me.lblTheme = New System.Windows.Forms.Label()
        Me.ddTheme = New Telerik.WinControls.UI.RadDropDownList()
        Me.RadPageView = New Telerik.WinControls.UI.RadPageView()
        Me.Products = New Telerik.WinControls.UI.RadPageViewPage()
        Me.lblProductCrossSells = New Telerik.WinControls.UI.RadLabel()
        Me.lblProductBulkEdit = New Telerik.WinControls.UI.RadLabel()
        Me.lblProductStoreMapping = New Telerik.WinControls.UI.RadLabel()
        Me.lblProductQuickEntry = New Telerik.WinControls.UI.RadLabel()
        Me.lblProductsAttrStock = New Telerik.WinControls.UI.RadLabel()
        Me.lblProductsEditVariants = New Telerik.WinControls.UI.RadLabel()
        Me.lblProductsEditRelatedproducts = New Telerik.WinControls.UI.RadLabel()
        Me.lblproductmanufactmapping = New Telerik.WinControls.UI.RadLabel()
        Me.lblproductCategoryMapping = New Telerik.WinControls.UI.RadLabel()
        Me.lblProductsDragandDropImages = New Telerik.WinControls.UI.RadLabel()
        Me.Categories = New Telerik.WinControls.UI.RadPageViewPage()
        Me.lblCategoryStoreMap = New System.Windows.Forms.Label()
        Me.lblCatImportCategoriesExcel = New Telerik.WinControls.UI.RadLabel()
        Me.lblCatmaintain = New Telerik.WinControls.UI.RadLabel()
        Me.Manufacturers = New Telerik.WinControls.UI.RadPageViewPage()
        Me.lblManMapToStore = New System.Windows.Forms.Label()
        Me.lblManufacturerImport = New Telerik.WinControls.UI.RadLabel()
        Me.lblManufacturersMaintain = New Telerik.WinControls.UI.RadLabel()
        Me.Stores = New Telerik.WinControls.UI.RadPageViewPage()
        Me.lblStoreManToStore = New System.Windows.Forms.Label()
        Me.lblStoreCatToStore = New System.Windows.Forms.Label()
        Me.lblStoreProducttoStoreMap = New Telerik.WinControls.UI.RadLabel()
        Me.lblStoreMaintainStores = New Telerik.WinControls.UI.RadLabel()
        Me.Import = New Telerik.WinControls.UI.RadPageViewPage()
        Me.lblExcelOpManufacturers = New Telerik.WinControls.UI.RadLabel()
        Me.lblExcelImportTierPrices = New Telerik.WinControls.UI.RadLabel()
        Me.lblExcelImportMultiLang = New Telerik.WinControls.UI.RadLabel()
        Me.lblExcelImportCategories = New Telerik.WinControls.UI.RadLabel()
        Me.lblExcelExport = New Telerik.WinControls.UI.RadLabel()
        Me.lblImport = New Telerik.WinControls.UI.RadLabel()
        Me.Utilities = New Telerik.WinControls.UI.RadPageViewPage()
        Me.lblUtilityRemoveTierPrices = New Telerik.WinControls.UI.RadLabel()
        Me.lblUtilRunSQL = New Telerik.WinControls.UI.RadLabel()
        Me.lblUtilSpecs = New Telerik.WinControls.UI.RadLabel()
        Me.lblUtilRemoveAttr = New Telerik.WinControls.UI.RadLabel()
        Me.lblutilremoveallproducts = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.lblutilremovemanufacturers = New Telerik.WinControls.UI.RadLabel()
        Me.lblutilRemoveManufacturerMaps = New Telerik.WinControls.UI.RadLabel()
        Me.lblutilRemovedatabaseimages = New Telerik.WinControls.UI.RadLabel()
        Me.lblUtilRemoveImagemaps = New Telerik.WinControls.UI.RadLabel()
        Me.Configure = New Telerik.WinControls.UI.RadPageViewPage()
        Me.lblquanerexLicense = New Telerik.WinControls.UI.RadLabel()
        Me.confLoadControls = New Telerik.WinControls.UI.RadLabel()
        Me.ConfigBrandPrefs = New Telerik.WinControls.UI.RadLabel()
        Me.configLangEdit = New Telerik.WinControls.UI.RadLabel()
        Me.lblConfignopcommerceGlobals = New Telerik.WinControls.UI.RadLabel()
        Me.lblConfigSetDatabase = New Telerik.WinControls.UI.RadLabel()
        Me.ManageQuaneRex = New Telerik.WinControls.UI.RadPageViewPage()
        Me.lblQuaneRexCompareEditions = New Telerik.WinControls.UI.RadLabel()
        Me.lblQuanerexAbout = New Telerik.WinControls.UI.RadLabel()
        Me.lblQuaneRexQuanerexdotcom = New Telerik.WinControls.UI.RadLabel()
        Me.lblQuaneRexContactSupport = New Telerik.WinControls.UI.RadLabel()
        Me.lblQuaneRexSupportForums = New Telerik.WinControls.UI.RadLabel()
        Me.lblQuanerexPurchaseQuanerex = New Telerik.WinControls.UI.RadLabel()
        Me.pgExit = New Telerik.WinControls.UI.RadPageViewPage()
        Me.lblExitRestart = New Telerik.WinControls.UI.RadLabel()
        Me.lblExitClose = New Telerik.WinControls.UI.RadLabel()
        Me.picquaneRexLogo = New System.Windows.Forms.PictureBox()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.lblImportRelatedProducts = New Telerik.WinControls.UI.RadLabel()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.txtNotify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddTheme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPageView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView.SuspendLayout()
        Me.Products.SuspendLayout()
        CType(Me.lblProductCrossSells, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblProductBulkEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblProductStoreMapping, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblProductQuickEntry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblProductsAttrStock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblProductsEditVariants, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblProductsEditRelatedproducts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblproductmanufactmapping, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblproductCategoryMapping, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblProductsDragandDropImages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Categories.SuspendLayout()
        CType(Me.lblCatImportCategoriesExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblCatmaintain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Manufacturers.SuspendLayout()
        CType(Me.lblManufacturerImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblManufacturersMaintain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Stores.SuspendLayout()
        CType(Me.lblStoreProducttoStoreMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStoreMaintainStores, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Import.SuspendLayout()
        CType(Me.lblExcelOpManufacturers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblExcelImportTierPrices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblExcelImportMultiLang, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblExcelImportCategories, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblExcelExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Utilities.SuspendLayout()
        CType(Me.lblUtilityRemoveTierPrices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUtilRunSQL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUtilSpecs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUtilRemoveAttr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblutilremoveallproducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lblutilremoveallproducts.SuspendLayout()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblutilremovemanufacturers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblutilRemoveManufacturerMaps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblutilRemovedatabaseimages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblUtilRemoveImagemaps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Configure.SuspendLayout()
        CType(Me.lblquanerexLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.confLoadControls, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ConfigBrandPrefs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.configLangEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblConfignopcommerceGlobals, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblConfigSetDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ManageQuaneRex.SuspendLayout()
        CType(Me.lblQuaneRexCompareEditions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblQuanerexAbout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblQuaneRexQuanerexdotcom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblQuaneRexContactSupport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblQuaneRexSupportForums, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblQuanerexPurchaseQuanerex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgExit.SuspendLayout()
        CType(Me.lblExitRestart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblExitClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picquaneRexLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblImportRelatedProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadMenuItem1
        '
        Me.RadMenuItem1.AccessibleDescription = "RadMenuItem1"
        Me.RadMenuItem1.AccessibleName = "RadMenuItem1"
        Me.RadMenuItem1.AngleTransform = 90.0!
        Me.RadMenuItem1.Name = "RadMenuItem1"
        Me.RadMenuItem1.Text = "RadMenuItem1"
        Me.RadMenuItem1.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtNotify)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblTheme)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ddTheme)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RadPageView)
        Me.SplitContainer1.Panel1.Controls.Add(Me.picquaneRexLogo)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RadLabel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SplitContainer1.Size = New System.Drawing.Size(1264, 762)
        Me.SplitContainer1.SplitterDistance = 230
        Me.SplitContainer1.SplitterWidth = 3
        Me.SplitContainer1.TabIndex = 14
        '
        'txtNotify
        '
        Me.txtNotify.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.txtNotify.AutoScroll = True
        Me.txtNotify.AutoSize = False
        Me.txtNotify.BackColor = System.Drawing.Color.Transparent
        Me.txtNotify.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.txtNotify.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.txtNotify.Location = New System.Drawing.Point(2, 593)
        Me.txtNotify.Margin = New System.Windows.Forms.Padding(1)
        Me.txtNotify.MinimumSize = New System.Drawing.Size(205, 60)
        Me.txtNotify.Name = "txtNotify"
        Me.txtNotify.RootElement.MaxSize = New System.Drawing.Size(0, 0)
        Me.txtNotify.RootElement.MinSize = New System.Drawing.Size(205, 60)
        Me.txtNotify.Size = New System.Drawing.Size(220, 116)
        Me.txtNotify.TabIndex = 18
        Me.txtNotify.Text = "No Current News to Display"
        Me.txtNotify.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        '
        'lblTheme
        '
        Me.lblTheme.AutoSize = True
        Me.lblTheme.Location = New System.Drawing.Point(6, 6)
        Me.lblTheme.Name = "lblTheme"
        Me.lblTheme.Size = New System.Drawing.Size(40, 13)
        Me.lblTheme.TabIndex = 115
        Me.lblTheme.Text = "Theme"
        '
        'ddTheme
        '
        Me.ddTheme.Location = New System.Drawing.Point(51, 3)
        Me.ddTheme.Name = "ddTheme"
        Me.ddTheme.Size = New System.Drawing.Size(167, 20)
        Me.ddTheme.TabIndex = 114
        Me.ddTheme.Text = "RadDropDownList1"
        '
        'RadPageView
        '
        Me.RadPageView.AutoScroll = True
        Me.RadPageView.Controls.Add(Me.Products)
        Me.RadPageView.Controls.Add(Me.Categories)
        Me.RadPageView.Controls.Add(Me.Manufacturers)
        Me.RadPageView.Controls.Add(Me.Stores)
        Me.RadPageView.Controls.Add(Me.Import)
        Me.RadPageView.Controls.Add(Me.Utilities)
        Me.RadPageView.Controls.Add(Me.Configure)
        Me.RadPageView.Controls.Add(Me.ManageQuaneRex)
        Me.RadPageView.Controls.Add(Me.pgExit)
        Me.RadPageView.Cursor = System.Windows.Forms.Cursors.Default
        Me.RadPageView.Location = New System.Drawing.Point(-3, 26)
        Me.RadPageView.Margin = New System.Windows.Forms.Padding(0)
        Me.RadPageView.Name = "RadPageView"
        Me.RadPageView.SelectedPage = Me.Import
        Me.RadPageView.Size = New System.Drawing.Size(229, 539)
        Me.RadPageView.TabIndex = 17
        Me.RadPageView.ThemeName = "Office2007Silver"
        Me.RadPageView.ViewMode = Telerik.WinControls.UI.PageViewMode.Stack
        '
        'Products
        '
        Me.Products.AutoScroll = True
        Me.Products.AutoSize = True
        Me.Products.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Products.Controls.Add(Me.lblProductCrossSells)
        Me.Products.Controls.Add(Me.lblProductBulkEdit)
        Me.Products.Controls.Add(Me.lblProductStoreMapping)
        Me.Products.Controls.Add(Me.lblProductQuickEntry)
        Me.Products.Controls.Add(Me.lblProductsAttrStock)
        Me.Products.Controls.Add(Me.lblProductsEditVariants)
        Me.Products.Controls.Add(Me.lblProductsEditRelatedproducts)
        Me.Products.Controls.Add(Me.lblproductmanufactmapping)
        Me.Products.Controls.Add(Me.lblproductCategoryMapping)
        Me.Products.Controls.Add(Me.lblProductsDragandDropImages)
        Me.Products.Location = New System.Drawing.Point(10, 64)
        Me.Products.Name = "Products"
        Me.Products.Size = New System.Drawing.Size(180, 201)
        Me.Products.Text = "Products"
        '
        'lblProductCrossSells
        '
        Me.lblProductCrossSells.BackColor = System.Drawing.Color.Transparent
        Me.lblProductCrossSells.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblProductCrossSells.Location = New System.Drawing.Point(5, 140)
        Me.lblProductCrossSells.Name = "lblProductCrossSells"
        Me.lblProductCrossSells.Size = New System.Drawing.Size(81, 18)
        Me.lblProductCrossSells.TabIndex = 10
        Me.lblProductCrossSells.Text = "Edit Cross Sells"
        '
        'lblProductBulkEdit
        '
        Me.lblProductBulkEdit.BackColor = System.Drawing.Color.Transparent
        Me.lblProductBulkEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblProductBulkEdit.Location = New System.Drawing.Point(5, 20)
        Me.lblProductBulkEdit.Name = "lblProductBulkEdit"
        Me.lblProductBulkEdit.Size = New System.Drawing.Size(92, 18)
        Me.lblProductBulkEdit.TabIndex = 9
        Me.lblProductBulkEdit.Text = "Product Bulk Edit"
        '
        'lblProductStoreMapping
        '
        Me.lblProductStoreMapping.BackColor = System.Drawing.Color.Transparent
        Me.lblProductStoreMapping.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblProductStoreMapping.Location = New System.Drawing.Point(5, 40)
        Me.lblProductStoreMapping.Name = "lblProductStoreMapping"
        Me.lblProductStoreMapping.Size = New System.Drawing.Size(131, 18)
        Me.lblProductStoreMapping.TabIndex = 8
        Me.lblProductStoreMapping.Text = "Product - Store Mapping"
        '
        'lblProductQuickEntry
        '
        Me.lblProductQuickEntry.BackColor = System.Drawing.Color.Transparent
        Me.lblProductQuickEntry.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblProductQuickEntry.Location = New System.Drawing.Point(5, 0)
        Me.lblProductQuickEntry.Name = "lblProductQuickEntry"
        Me.lblProductQuickEntry.Size = New System.Drawing.Size(105, 18)
        Me.lblProductQuickEntry.TabIndex = 7
        Me.lblProductQuickEntry.Text = "Product Quick Entry"
        '
        'lblProductsAttrStock
        '
        Me.lblProductsAttrStock.BackColor = System.Drawing.Color.Transparent
        Me.lblProductsAttrStock.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblProductsAttrStock.Location = New System.Drawing.Point(5, 180)
        Me.lblProductsAttrStock.Name = "lblProductsAttrStock"
        Me.lblProductsAttrStock.Size = New System.Drawing.Size(123, 18)
        Me.lblProductsAttrStock.TabIndex = 6
        Me.lblProductsAttrStock.Text = "Product Attribute Stock"
        '
        'lblProductsEditVariants
        '
        Me.lblProductsEditVariants.BackColor = System.Drawing.Color.Transparent
        Me.lblProductsEditVariants.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblProductsEditVariants.Location = New System.Drawing.Point(5, 160)
        Me.lblProductsEditVariants.Name = "lblProductsEditVariants"
        Me.lblProductsEditVariants.Size = New System.Drawing.Size(141, 18)
        Me.lblProductsEditVariants.TabIndex = 5
        Me.lblProductsEditVariants.Text = "Product Attribute Manager"
        '
        'lblProductsEditRelatedproducts
        '
        Me.lblProductsEditRelatedproducts.BackColor = System.Drawing.Color.Transparent
        Me.lblProductsEditRelatedproducts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblProductsEditRelatedproducts.Location = New System.Drawing.Point(5, 120)
        Me.lblProductsEditRelatedproducts.Name = "lblProductsEditRelatedproducts"
        Me.lblProductsEditRelatedproducts.Size = New System.Drawing.Size(113, 18)
        Me.lblProductsEditRelatedproducts.TabIndex = 4
        Me.lblProductsEditRelatedproducts.Text = "Edit Related Products"
        '
        'lblproductmanufactmapping
        '
        Me.lblproductmanufactmapping.BackColor = System.Drawing.Color.Transparent
        Me.lblproductmanufactmapping.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblproductmanufactmapping.Location = New System.Drawing.Point(5, 100)
        Me.lblproductmanufactmapping.Name = "lblproductmanufactmapping"
        Me.lblproductmanufactmapping.Size = New System.Drawing.Size(172, 18)
        Me.lblproductmanufactmapping.TabIndex = 3
        Me.lblproductmanufactmapping.Text = "Product - Manufacturer Mapping"
        '
        'lblproductCategoryMapping
        '
        Me.lblproductCategoryMapping.BackColor = System.Drawing.Color.Transparent
        Me.lblproductCategoryMapping.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblproductCategoryMapping.Location = New System.Drawing.Point(5, 80)
        Me.lblproductCategoryMapping.Name = "lblproductCategoryMapping"
        Me.lblproductCategoryMapping.Size = New System.Drawing.Size(149, 18)
        Me.lblproductCategoryMapping.TabIndex = 2
        Me.lblproductCategoryMapping.Text = "Product - Category Mapping"
        '
        'lblProductsDragandDropImages
        '
        Me.lblProductsDragandDropImages.BackColor = System.Drawing.Color.Transparent
        Me.lblProductsDragandDropImages.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblProductsDragandDropImages.Location = New System.Drawing.Point(5, 60)
        Me.lblProductsDragandDropImages.Name = "lblProductsDragandDropImages"
        Me.lblProductsDragandDropImages.Size = New System.Drawing.Size(120, 18)
        Me.lblProductsDragandDropImages.TabIndex = 1
        Me.lblProductsDragandDropImages.Text = "Drag and Drop Images"
        '
        'Categories
        '
        Me.Categories.AutoSize = True
        Me.Categories.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Categories.Controls.Add(Me.lblCategoryStoreMap)
        Me.Categories.Controls.Add(Me.lblCatImportCategoriesExcel)
        Me.Categories.Controls.Add(Me.lblCatmaintain)
        Me.Categories.Location = New System.Drawing.Point(30, 204)
        Me.Categories.Name = "Categories"
        Me.Categories.Size = New System.Drawing.Size(157, 83)
        Me.Categories.Text = "Categories"
        '
        'lblCategoryStoreMap
        '
        Me.lblCategoryStoreMap.AutoSize = True
        Me.lblCategoryStoreMap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCategoryStoreMap.Location = New System.Drawing.Point(3, 40)
        Me.lblCategoryStoreMap.Name = "lblCategoryStoreMap"
        Me.lblCategoryStoreMap.Size = New System.Drawing.Size(137, 13)
        Me.lblCategoryStoreMap.TabIndex = 2
        Me.lblCategoryStoreMap.Text = "Map Categories to Stores"
        '
        'lblCatImportCategoriesExcel
        '
        Me.lblCatImportCategoriesExcel.BackColor = System.Drawing.Color.Transparent
        Me.lblCatImportCategoriesExcel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCatImportCategoriesExcel.Location = New System.Drawing.Point(3, 62)
        Me.lblCatImportCategoriesExcel.Name = "lblCatImportCategoriesExcel"
        Me.lblCatImportCategoriesExcel.Size = New System.Drawing.Size(151, 18)
        Me.lblCatImportCategoriesExcel.TabIndex = 1
        Me.lblCatImportCategoriesExcel.Text = "Import Categories from Excel"
        '
        'lblCatmaintain
        '
        Me.lblCatmaintain.BackColor = System.Drawing.Color.Transparent
        Me.lblCatmaintain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblCatmaintain.Location = New System.Drawing.Point(3, 16)
        Me.lblCatmaintain.Name = "lblCatmaintain"
        Me.lblCatmaintain.Size = New System.Drawing.Size(106, 18)
        Me.lblCatmaintain.TabIndex = 0
        Me.lblCatmaintain.Text = "Maintain Categories"
        '
        'Manufacturers
        '
        Me.Manufacturers.Controls.Add(Me.lblManMapToStore)
        Me.Manufacturers.Controls.Add(Me.lblManufacturerImport)
        Me.Manufacturers.Controls.Add(Me.lblManufacturersMaintain)
        Me.Manufacturers.Cursor = System.Windows.Forms.Cursors.Default
        Me.Manufacturers.Location = New System.Drawing.Point(5, 35)
        Me.Manufacturers.Name = "Manufacturers"
        Me.Manufacturers.Size = New System.Drawing.Size(219, 203)
        Me.Manufacturers.Text = "Manufacturers"
        '
        'lblManMapToStore
        '
        Me.lblManMapToStore.AutoSize = True
        Me.lblManMapToStore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblManMapToStore.Location = New System.Drawing.Point(3, 41)
        Me.lblManMapToStore.Name = "lblManMapToStore"
        Me.lblManMapToStore.Size = New System.Drawing.Size(157, 13)
        Me.lblManMapToStore.TabIndex = 3
        Me.lblManMapToStore.Text = "Map Manufacturers to Stores"
        '
        'lblManufacturerImport
        '
        Me.lblManufacturerImport.BackColor = System.Drawing.Color.Transparent
        Me.lblManufacturerImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblManufacturerImport.Location = New System.Drawing.Point(3, 65)
        Me.lblManufacturerImport.Name = "lblManufacturerImport"
        Me.lblManufacturerImport.Size = New System.Drawing.Size(170, 18)
        Me.lblManufacturerImport.TabIndex = 2
        Me.lblManufacturerImport.Text = "Import Manufacturers from Excel"
        '
        'lblManufacturersMaintain
        '
        Me.lblManufacturersMaintain.BackColor = System.Drawing.Color.Transparent
        Me.lblManufacturersMaintain.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblManufacturersMaintain.Location = New System.Drawing.Point(3, 14)
        Me.lblManufacturersMaintain.Name = "lblManufacturersMaintain"
        Me.lblManufacturersMaintain.Size = New System.Drawing.Size(125, 18)
        Me.lblManufacturersMaintain.TabIndex = 1
        Me.lblManufacturersMaintain.Text = "Maintain Manufacturers"
        '
        'Stores
        '
        Me.Stores.Controls.Add(Me.lblStoreManToStore)
        Me.Stores.Controls.Add(Me.lblStoreCatToStore)
        Me.Stores.Controls.Add(Me.lblStoreProducttoStoreMap)
        Me.Stores.Controls.Add(Me.lblStoreMaintainStores)
        Me.Stores.Location = New System.Drawing.Point(5, 29)
        Me.Stores.Name = "Stores"
        Me.Stores.Size = New System.Drawing.Size(219, 227)
        Me.Stores.Text = "Stores"
        '
        'lblStoreManToStore
        '
        Me.lblStoreManToStore.AutoSize = True
        Me.lblStoreManToStore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblStoreManToStore.Location = New System.Drawing.Point(9, 84)
        Me.lblStoreManToStore.Name = "lblStoreManToStore"
        Me.lblStoreManToStore.Size = New System.Drawing.Size(157, 13)
        Me.lblStoreManToStore.TabIndex = 11
        Me.lblStoreManToStore.Text = "Map Manufacturers to Stores"
        '
        'lblStoreCatToStore
        '
        Me.lblStoreCatToStore.AutoSize = True
        Me.lblStoreCatToStore.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblStoreCatToStore.Location = New System.Drawing.Point(9, 61)
        Me.lblStoreCatToStore.Name = "lblStoreCatToStore"
        Me.lblStoreCatToStore.Size = New System.Drawing.Size(137, 13)
        Me.lblStoreCatToStore.TabIndex = 10
        Me.lblStoreCatToStore.Text = "Map Categories to Stores"
        '
        'lblStoreProducttoStoreMap
        '
        Me.lblStoreProducttoStoreMap.BackColor = System.Drawing.Color.Transparent
        Me.lblStoreProducttoStoreMap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblStoreProducttoStoreMap.Location = New System.Drawing.Point(9, 37)
        Me.lblStoreProducttoStoreMap.Name = "lblStoreProducttoStoreMap"
        Me.lblStoreProducttoStoreMap.Size = New System.Drawing.Size(139, 18)
        Me.lblStoreProducttoStoreMap.TabIndex = 9
        Me.lblStoreProducttoStoreMap.Text = "Product To Store Mapping"
        '
        'lblStoreMaintainStores
        '
        Me.lblStoreMaintainStores.BackColor = System.Drawing.Color.Transparent
        Me.lblStoreMaintainStores.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblStoreMaintainStores.Location = New System.Drawing.Point(9, 14)
        Me.lblStoreMaintainStores.Name = "lblStoreMaintainStores"
        Me.lblStoreMaintainStores.Size = New System.Drawing.Size(84, 18)
        Me.lblStoreMaintainStores.TabIndex = 2
        Me.lblStoreMaintainStores.Text = "Maintain Stores"
        '
        'Import
        '
        Me.Import.Controls.Add(Me.lblImportRelatedProducts)
        Me.Import.Controls.Add(Me.lblExcelOpManufacturers)
        Me.Import.Controls.Add(Me.lblExcelImportTierPrices)
        Me.Import.Controls.Add(Me.lblExcelImportMultiLang)
        Me.Import.Controls.Add(Me.lblExcelImportCategories)
        Me.Import.Controls.Add(Me.lblExcelExport)
        Me.Import.Controls.Add(Me.lblImport)
        Me.Import.Location = New System.Drawing.Point(5, 29)
        Me.Import.Name = "Import"
        Me.Import.Size = New System.Drawing.Size(219, 227)
        Me.Import.Text = "Excel Operations"
        '
        'lblExcelOpManufacturers
        '
        Me.lblExcelOpManufacturers.BackColor = System.Drawing.Color.Transparent
        Me.lblExcelOpManufacturers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExcelOpManufacturers.Location = New System.Drawing.Point(3, 86)
        Me.lblExcelOpManufacturers.Name = "lblExcelOpManufacturers"
        Me.lblExcelOpManufacturers.Size = New System.Drawing.Size(170, 18)
        Me.lblExcelOpManufacturers.TabIndex = 7
        Me.lblExcelOpManufacturers.Text = "Import Manufacturers from Excel"
        '
        'lblExcelImportTierPrices
        '
        Me.lblExcelImportTierPrices.BackColor = System.Drawing.Color.Transparent
        Me.lblExcelImportTierPrices.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExcelImportTierPrices.Location = New System.Drawing.Point(3, 134)
        Me.lblExcelImportTierPrices.Name = "lblExcelImportTierPrices"
        Me.lblExcelImportTierPrices.Size = New System.Drawing.Size(94, 18)
        Me.lblExcelImportTierPrices.TabIndex = 6
        Me.lblExcelImportTierPrices.Text = "Import Tier Prices"
        '
        'lblExcelImportMultiLang
        '
        Me.lblExcelImportMultiLang.BackColor = System.Drawing.Color.Transparent
        Me.lblExcelImportMultiLang.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExcelImportMultiLang.Location = New System.Drawing.Point(3, 110)
        Me.lblExcelImportMultiLang.Name = "lblExcelImportMultiLang"
        Me.lblExcelImportMultiLang.Size = New System.Drawing.Size(168, 18)
        Me.lblExcelImportMultiLang.TabIndex = 5
        Me.lblExcelImportMultiLang.Text = "Import Multi Language Products"
        '
        'lblExcelImportCategories
        '
        Me.lblExcelImportCategories.BackColor = System.Drawing.Color.Transparent
        Me.lblExcelImportCategories.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExcelImportCategories.Location = New System.Drawing.Point(3, 62)
        Me.lblExcelImportCategories.Name = "lblExcelImportCategories"
        Me.lblExcelImportCategories.Size = New System.Drawing.Size(151, 18)
        Me.lblExcelImportCategories.TabIndex = 4
        Me.lblExcelImportCategories.Text = "Import Categories from Excel"
        '
        'lblExcelExport
        '
        Me.lblExcelExport.BackColor = System.Drawing.Color.Transparent
        Me.lblExcelExport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExcelExport.Location = New System.Drawing.Point(3, 14)
        Me.lblExcelExport.Name = "lblExcelExport"
        Me.lblExcelExport.Size = New System.Drawing.Size(148, 18)
        Me.lblExcelExport.TabIndex = 3
        Me.lblExcelExport.Text = "Export Product Data to Excel"
        '
        'lblImport
        '
        Me.lblImport.BackColor = System.Drawing.Color.Transparent
        Me.lblImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblImport.Location = New System.Drawing.Point(3, 38)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(154, 18)
        Me.lblImport.TabIndex = 2
        Me.lblImport.Text = "Load Product Data from Excel"
        '
        'Utilities
        '
        Me.Utilities.Controls.Add(Me.lblUtilityRemoveTierPrices)
        Me.Utilities.Controls.Add(Me.lblUtilRunSQL)
        Me.Utilities.Controls.Add(Me.lblUtilSpecs)
        Me.Utilities.Controls.Add(Me.lblUtilRemoveAttr)
        Me.Utilities.Controls.Add(Me.lblutilremoveallproducts)
        Me.Utilities.Controls.Add(Me.lblutilremovemanufacturers)
        Me.Utilities.Controls.Add(Me.lblutilRemoveManufacturerMaps)
        Me.Utilities.Controls.Add(Me.lblutilRemovedatabaseimages)
        Me.Utilities.Controls.Add(Me.lblUtilRemoveImagemaps)
        Me.Utilities.Location = New System.Drawing.Point(5, 35)
        Me.Utilities.Name = "Utilities"
        Me.Utilities.Size = New System.Drawing.Size(219, 203)
        Me.Utilities.Text = "Utilities"
        '
        'lblUtilityRemoveTierPrices
        '
        Me.lblUtilityRemoveTierPrices.BackColor = System.Drawing.Color.Transparent
        Me.lblUtilityRemoveTierPrices.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUtilityRemoveTierPrices.Location = New System.Drawing.Point(7, 157)
        Me.lblUtilityRemoveTierPrices.Name = "lblUtilityRemoveTierPrices"
        Me.lblUtilityRemoveTierPrices.Size = New System.Drawing.Size(100, 18)
        Me.lblUtilityRemoveTierPrices.TabIndex = 12
        Me.lblUtilityRemoveTierPrices.Text = "Remove Tier Prices"
        '
        'lblUtilRunSQL
        '
        Me.lblUtilRunSQL.BackColor = System.Drawing.Color.Transparent
        Me.lblUtilRunSQL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUtilRunSQL.Location = New System.Drawing.Point(7, 179)
        Me.lblUtilRunSQL.Name = "lblUtilRunSQL"
        Me.lblUtilRunSQL.Size = New System.Drawing.Size(109, 18)
        Me.lblUtilRunSQL.TabIndex = 11
        Me.lblUtilRunSQL.Text = "Run SQL Commands"
        '
        'lblUtilSpecs
        '
        Me.lblUtilSpecs.BackColor = System.Drawing.Color.Transparent
        Me.lblUtilSpecs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUtilSpecs.Location = New System.Drawing.Point(7, 113)
        Me.lblUtilSpecs.Name = "lblUtilSpecs"
        Me.lblUtilSpecs.Size = New System.Drawing.Size(118, 18)
        Me.lblUtilSpecs.TabIndex = 10
        Me.lblUtilSpecs.Text = "Remove Specifications"
        '
        'lblUtilRemoveAttr
        '
        Me.lblUtilRemoveAttr.BackColor = System.Drawing.Color.Transparent
        Me.lblUtilRemoveAttr.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUtilRemoveAttr.Location = New System.Drawing.Point(7, 91)
        Me.lblUtilRemoveAttr.Name = "lblUtilRemoveAttr"
        Me.lblUtilRemoveAttr.Size = New System.Drawing.Size(99, 18)
        Me.lblUtilRemoveAttr.TabIndex = 9
        Me.lblUtilRemoveAttr.Text = "Remove Attributes"
        '
        'lblutilremoveallproducts
        '
        Me.lblutilremoveallproducts.BackColor = System.Drawing.Color.Transparent
        Me.lblutilremoveallproducts.Controls.Add(Me.RadLabel2)
        Me.lblutilremoveallproducts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblutilremoveallproducts.Location = New System.Drawing.Point(7, 135)
        Me.lblutilremoveallproducts.Name = "lblutilremoveallproducts"
        Me.lblutilremoveallproducts.Size = New System.Drawing.Size(110, 18)
        Me.lblutilremoveallproducts.TabIndex = 8
        Me.lblutilremoveallproducts.Text = "Remove All Products"
        '
        'RadLabel2
        '
        Me.RadLabel2.Location = New System.Drawing.Point(1, 19)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(110, 18)
        Me.RadLabel2.TabIndex = 12
        Me.RadLabel2.Text = "Remove All Products"
        '
        'lblutilremovemanufacturers
        '
        Me.lblutilremovemanufacturers.BackColor = System.Drawing.Color.Transparent
        Me.lblutilremovemanufacturers.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblutilremovemanufacturers.Location = New System.Drawing.Point(7, 47)
        Me.lblutilremovemanufacturers.Name = "lblutilremovemanufacturers"
        Me.lblutilremovemanufacturers.Size = New System.Drawing.Size(122, 18)
        Me.lblutilremovemanufacturers.TabIndex = 5
        Me.lblutilremovemanufacturers.Text = "Remove Manufacturers"
        '
        'lblutilRemoveManufacturerMaps
        '
        Me.lblutilRemoveManufacturerMaps.BackColor = System.Drawing.Color.Transparent
        Me.lblutilRemoveManufacturerMaps.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblutilRemoveManufacturerMaps.Location = New System.Drawing.Point(7, 69)
        Me.lblutilRemoveManufacturerMaps.Name = "lblutilRemoveManufacturerMaps"
        Me.lblutilRemoveManufacturerMaps.Size = New System.Drawing.Size(170, 18)
        Me.lblutilRemoveManufacturerMaps.TabIndex = 4
        Me.lblutilRemoveManufacturerMaps.Text = "Remove Manufacturer Mappings"
        '
        'lblutilRemovedatabaseimages
        '
        Me.lblutilRemovedatabaseimages.BackColor = System.Drawing.Color.Transparent
        Me.lblutilRemovedatabaseimages.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblutilRemovedatabaseimages.Location = New System.Drawing.Point(7, 25)
        Me.lblutilRemovedatabaseimages.Name = "lblutilRemovedatabaseimages"
        Me.lblutilRemovedatabaseimages.Size = New System.Drawing.Size(135, 18)
        Me.lblutilRemovedatabaseimages.TabIndex = 3
        Me.lblutilRemovedatabaseimages.Text = "Remove Database Images"
        '
        'lblUtilRemoveImagemaps
        '
        Me.lblUtilRemoveImagemaps.BackColor = System.Drawing.Color.Transparent
        Me.lblUtilRemoveImagemaps.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblUtilRemoveImagemaps.Location = New System.Drawing.Point(8, 3)
        Me.lblUtilRemoveImagemaps.Name = "lblUtilRemoveImagemaps"
        Me.lblUtilRemoveImagemaps.Size = New System.Drawing.Size(111, 18)
        Me.lblUtilRemoveImagemaps.TabIndex = 2
        Me.lblUtilRemoveImagemaps.Text = "Remove Image Maps"
        '
        'Configure
        '
        Me.Configure.Controls.Add(Me.lblquanerexLicense)
        Me.Configure.Controls.Add(Me.confLoadControls)
        Me.Configure.Controls.Add(Me.ConfigBrandPrefs)
        Me.Configure.Controls.Add(Me.configLangEdit)
        Me.Configure.Controls.Add(Me.lblConfignopcommerceGlobals)
        Me.Configure.Controls.Add(Me.lblConfigSetDatabase)
        Me.Configure.Location = New System.Drawing.Point(5, 35)
        Me.Configure.Name = "Configure"
        Me.Configure.Size = New System.Drawing.Size(219, 203)
        Me.Configure.Text = "Configure"
        '
        'lblquanerexLicense
        '
        Me.lblquanerexLicense.BackColor = System.Drawing.Color.Transparent
        Me.lblquanerexLicense.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblquanerexLicense.Location = New System.Drawing.Point(4, 9)
        Me.lblquanerexLicense.Name = "lblquanerexLicense"
        Me.lblquanerexLicense.Size = New System.Drawing.Size(86, 18)
        Me.lblquanerexLicense.TabIndex = 18
        Me.lblquanerexLicense.Text = "Activate License"
        '
        'confLoadControls
        '
        Me.confLoadControls.BackColor = System.Drawing.Color.Transparent
        Me.confLoadControls.Cursor = System.Windows.Forms.Cursors.Hand
        Me.confLoadControls.Location = New System.Drawing.Point(4, 129)
        Me.confLoadControls.Name = "confLoadControls"
        Me.confLoadControls.Size = New System.Drawing.Size(140, 18)
        Me.confLoadControls.TabIndex = 17
        Me.confLoadControls.Text = "Load Controls - Languages"
        '
        'ConfigBrandPrefs
        '
        Me.ConfigBrandPrefs.BackColor = System.Drawing.Color.Transparent
        Me.ConfigBrandPrefs.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ConfigBrandPrefs.Location = New System.Drawing.Point(4, 105)
        Me.ConfigBrandPrefs.Name = "ConfigBrandPrefs"
        Me.ConfigBrandPrefs.Size = New System.Drawing.Size(112, 18)
        Me.ConfigBrandPrefs.TabIndex = 12
        Me.ConfigBrandPrefs.Text = "Branding Preferences"
        '
        'configLangEdit
        '
        Me.configLangEdit.BackColor = System.Drawing.Color.Transparent
        Me.configLangEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.configLangEdit.Location = New System.Drawing.Point(4, 81)
        Me.configLangEdit.Name = "configLangEdit"
        Me.configLangEdit.Size = New System.Drawing.Size(98, 18)
        Me.configLangEdit.TabIndex = 11
        Me.configLangEdit.Text = "Language Settings"
        '
        'lblConfignopcommerceGlobals
        '
        Me.lblConfignopcommerceGlobals.BackColor = System.Drawing.Color.Transparent
        Me.lblConfignopcommerceGlobals.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblConfignopcommerceGlobals.Location = New System.Drawing.Point(4, 57)
        Me.lblConfignopcommerceGlobals.Name = "lblConfignopcommerceGlobals"
        Me.lblConfignopcommerceGlobals.Size = New System.Drawing.Size(164, 18)
        Me.lblConfignopcommerceGlobals.TabIndex = 10
        Me.lblConfignopcommerceGlobals.Text = "Manage nopCommerce Globals"
        '
        'lblConfigSetDatabase
        '
        Me.lblConfigSetDatabase.BackColor = System.Drawing.Color.Transparent
        Me.lblConfigSetDatabase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblConfigSetDatabase.Location = New System.Drawing.Point(4, 33)
        Me.lblConfigSetDatabase.Name = "lblConfigSetDatabase"
        Me.lblConfigSetDatabase.Size = New System.Drawing.Size(96, 18)
        Me.lblConfigSetDatabase.TabIndex = 9
        Me.lblConfigSetDatabase.Text = "Database Settings"
        '
        'ManageQuaneRex
        '
        Me.ManageQuaneRex.Controls.Add(Me.lblQuaneRexCompareEditions)
        Me.ManageQuaneRex.Controls.Add(Me.lblQuanerexAbout)
        Me.ManageQuaneRex.Controls.Add(Me.lblQuaneRexQuanerexdotcom)
        Me.ManageQuaneRex.Controls.Add(Me.lblQuaneRexContactSupport)
        Me.ManageQuaneRex.Controls.Add(Me.lblQuaneRexSupportForums)
        Me.ManageQuaneRex.Controls.Add(Me.lblQuanerexPurchaseQuanerex)
        Me.ManageQuaneRex.Location = New System.Drawing.Point(5, 35)
        Me.ManageQuaneRex.Name = "ManageQuaneRex"
        Me.ManageQuaneRex.Size = New System.Drawing.Size(219, 203)
        Me.ManageQuaneRex.Text = "Help"
        '
        'lblQuaneRexCompareEditions
        '
        Me.lblQuaneRexCompareEditions.BackColor = System.Drawing.Color.Transparent
        Me.lblQuaneRexCompareEditions.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuaneRexCompareEditions.Location = New System.Drawing.Point(4, 26)
        Me.lblQuaneRexCompareEditions.Name = "lblQuaneRexCompareEditions"
        Me.lblQuaneRexCompareEditions.Size = New System.Drawing.Size(95, 18)
        Me.lblQuaneRexCompareEditions.TabIndex = 15
        Me.lblQuaneRexCompareEditions.Text = "Compare Editions"
        '
        'lblQuanerexAbout
        '
        Me.lblQuanerexAbout.BackColor = System.Drawing.Color.Transparent
        Me.lblQuanerexAbout.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuanerexAbout.Location = New System.Drawing.Point(6, 7)
        Me.lblQuanerexAbout.Name = "lblQuanerexAbout"
        Me.lblQuanerexAbout.Size = New System.Drawing.Size(37, 18)
        Me.lblQuanerexAbout.TabIndex = 14
        Me.lblQuanerexAbout.Text = "About"
        '
        'lblQuaneRexQuanerexdotcom
        '
        Me.lblQuaneRexQuanerexdotcom.BackColor = System.Drawing.Color.Transparent
        Me.lblQuaneRexQuanerexdotcom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuaneRexQuanerexdotcom.Location = New System.Drawing.Point(4, 116)
        Me.lblQuaneRexQuanerexdotcom.Name = "lblQuaneRexQuanerexdotcom"
        Me.lblQuaneRexQuanerexdotcom.Size = New System.Drawing.Size(85, 18)
        Me.lblQuaneRexQuanerexdotcom.TabIndex = 13
        Me.lblQuaneRexQuanerexdotcom.Text = "QuaneRex.com"
        '
        'lblQuaneRexContactSupport
        '
        Me.lblQuaneRexContactSupport.BackColor = System.Drawing.Color.Transparent
        Me.lblQuaneRexContactSupport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuaneRexContactSupport.Location = New System.Drawing.Point(4, 94)
        Me.lblQuaneRexContactSupport.Name = "lblQuaneRexContactSupport"
        Me.lblQuaneRexContactSupport.Size = New System.Drawing.Size(88, 18)
        Me.lblQuaneRexContactSupport.TabIndex = 12
        Me.lblQuaneRexContactSupport.Text = "Contact Support"
        '
        'lblQuaneRexSupportForums
        '
        Me.lblQuaneRexSupportForums.BackColor = System.Drawing.Color.Transparent
        Me.lblQuaneRexSupportForums.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuaneRexSupportForums.Location = New System.Drawing.Point(4, 72)
        Me.lblQuaneRexSupportForums.Name = "lblQuaneRexSupportForums"
        Me.lblQuaneRexSupportForums.Size = New System.Drawing.Size(87, 18)
        Me.lblQuaneRexSupportForums.TabIndex = 11
        Me.lblQuaneRexSupportForums.Text = "Support Forums"
        '
        'lblQuanerexPurchaseQuanerex
        '
        Me.lblQuanerexPurchaseQuanerex.BackColor = System.Drawing.Color.Transparent
        Me.lblQuanerexPurchaseQuanerex.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblQuanerexPurchaseQuanerex.Location = New System.Drawing.Point(4, 50)
        Me.lblQuanerexPurchaseQuanerex.Name = "lblQuanerexPurchaseQuanerex"
        Me.lblQuanerexPurchaseQuanerex.Size = New System.Drawing.Size(109, 18)
        Me.lblQuanerexPurchaseQuanerex.TabIndex = 9
        Me.lblQuanerexPurchaseQuanerex.Text = "Purchase QuaneRex"
        '
        'pgExit
        '
        Me.pgExit.Controls.Add(Me.lblExitRestart)
        Me.pgExit.Controls.Add(Me.lblExitClose)
        Me.pgExit.Location = New System.Drawing.Point(5, 35)
        Me.pgExit.Name = "pgExit"
        Me.pgExit.Size = New System.Drawing.Size(219, 203)
        Me.pgExit.Text = "Exit"
        '
        'lblExitRestart
        '
        Me.lblExitRestart.BackColor = System.Drawing.Color.Transparent
        Me.lblExitRestart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExitRestart.Location = New System.Drawing.Point(5, 36)
        Me.lblExitRestart.Name = "lblExitRestart"
        Me.lblExitRestart.Size = New System.Drawing.Size(87, 18)
        Me.lblExitRestart.TabIndex = 11
        Me.lblExitRestart.Text = "Restart Program"
        Me.lblExitRestart.Visible = False
        '
        'lblExitClose
        '
        Me.lblExitClose.BackColor = System.Drawing.Color.Transparent
        Me.lblExitClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblExitClose.Location = New System.Drawing.Point(6, 13)
        Me.lblExitClose.Name = "lblExitClose"
        Me.lblExitClose.Size = New System.Drawing.Size(79, 18)
        Me.lblExitClose.TabIndex = 10
        Me.lblExitClose.Text = "Close Program"
        '
        'picquaneRexLogo
        '
        Me.picquaneRexLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picquaneRexLogo.BackColor = System.Drawing.Color.Transparent
        Me.picquaneRexLogo.Image = CType(resources.GetObject("picquaneRexLogo.Image"), System.Drawing.Image)
        Me.picquaneRexLogo.Location = New System.Drawing.Point(2, 714)
        Me.picquaneRexLogo.Name = "picquaneRexLogo"
        Me.picquaneRexLogo.Size = New System.Drawing.Size(111, 40)
        Me.picquaneRexLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picquaneRexLogo.TabIndex = 5
        Me.picquaneRexLogo.TabStop = False
        '
        'RadLabel1
        '
        Me.RadLabel1.BackColor = System.Drawing.Color.Transparent
        Me.RadLabel1.Font = New System.Drawing.Font("Tahoma", 10.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadLabel1.ForeColor = System.Drawing.Color.DarkOrange
        Me.RadLabel1.Location = New System.Drawing.Point(3, 568)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(142, 21)
        Me.RadLabel1.TabIndex = 19
        Me.RadLabel1.Text = "News and Updates"
        '
        'lblImportRelatedProducts
        '
        Me.lblImportRelatedProducts.BackColor = System.Drawing.Color.Transparent
        Me.lblImportRelatedProducts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblImportRelatedProducts.Location = New System.Drawing.Point(3, 158)
        Me.lblImportRelatedProducts.Name = "lblImportRelatedProducts"
        Me.lblImportRelatedProducts.Size = New System.Drawing.Size(128, 18)
        Me.lblImportRelatedProducts.TabIndex = 8
        Me.lblImportRelatedProducts.Text = "Import Related Products"
        '
        'frmMDI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1264, 762)
        Me.Controls.Add(Me.SplitContainer1)
        Me.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmMDI"
        Me.Text = ""
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.txtNotify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddTheme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPageView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView.ResumeLayout(False)
        Me.RadPageView.PerformLayout()
        Me.Products.ResumeLayout(False)
        Me.Products.PerformLayout()
        CType(Me.lblProductCrossSells, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblProductBulkEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblProductStoreMapping, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblProductQuickEntry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblProductsAttrStock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblProductsEditVariants, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblProductsEditRelatedproducts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblproductmanufactmapping, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblproductCategoryMapping, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblProductsDragandDropImages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Categories.ResumeLayout(False)
        Me.Categories.PerformLayout()
        CType(Me.lblCatImportCategoriesExcel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblCatmaintain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Manufacturers.ResumeLayout(False)
        Me.Manufacturers.PerformLayout()
        CType(Me.lblManufacturerImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblManufacturersMaintain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Stores.ResumeLayout(False)
        Me.Stores.PerformLayout()
        CType(Me.lblStoreProducttoStoreMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStoreMaintainStores, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Import.ResumeLayout(False)
        Me.Import.PerformLayout()
        CType(Me.lblExcelOpManufacturers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblExcelImportTierPrices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblExcelImportMultiLang, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblExcelImportCategories, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblExcelExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Utilities.ResumeLayout(False)
        Me.Utilities.PerformLayout()
        CType(Me.lblUtilityRemoveTierPrices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUtilRunSQL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUtilSpecs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUtilRemoveAttr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblutilremoveallproducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lblutilremoveallproducts.ResumeLayout(False)
        Me.lblutilremoveallproducts.PerformLayout()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblutilremovemanufacturers, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblutilRemoveManufacturerMaps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblutilRemovedatabaseimages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblUtilRemoveImagemaps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Configure.ResumeLayout(False)
        Me.Configure.PerformLayout()
        CType(Me.lblquanerexLicense, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.confLoadControls, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ConfigBrandPrefs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.configLangEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblConfignopcommerceGlobals, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblConfigSetDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ManageQuaneRex.ResumeLayout(False)
        Me.ManageQuaneRex.PerformLayout()
        CType(Me.lblQuaneRexCompareEditions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblQuanerexAbout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblQuaneRexQuanerexdotcom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblQuaneRexContactSupport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblQuaneRexSupportForums, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblQuanerexPurchaseQuanerex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgExit.ResumeLayout(False)
        Me.pgExit.PerformLayout()
        CType(Me.lblExitRestart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblExitClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picquaneRexLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblImportRelatedProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
