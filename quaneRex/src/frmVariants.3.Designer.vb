Partial Class frmVariants
    Inherits frmCommon

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn12 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDecimalColumn1 As Telerik.WinControls.UI.GridViewDecimalColumn = New Telerik.WinControls.UI.GridViewDecimalColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn13 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn14 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn15 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewComboBoxColumn2 As Telerik.WinControls.UI.GridViewComboBoxColumn = New Telerik.WinControls.UI.GridViewComboBoxColumn()
        Dim GridViewTextBoxColumn18 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim RadListDataItem1 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem2 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem3 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem4 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem5 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem6 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem7 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.bsAttributes = New System.Windows.Forms.BindingSource(Me.components)
        Me.TemplateDetail = New Telerik.WinControls.UI.GridViewTemplate()
        Me.GridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.GridViewTemplate2 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.bsProducts = New System.Windows.Forms.BindingSource(Me.components)
        Me.BreezeTheme1 = New Telerik.WinControls.Themes.BreezeTheme()
        Me.Windows7Theme1 = New Telerik.WinControls.Themes.Windows7Theme()
        Me.Office2010BlueTheme1 = New Telerik.WinControls.Themes.Office2010BlueTheme()
        Me.Office2010SilverTheme1 = New Telerik.WinControls.Themes.Office2010SilverTheme()
        Me.lblProductGridSelectedAttributeId = New System.Windows.Forms.Label()
        Me.lblPVID = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnGvProductsDelete = New Telerik.WinControls.UI.RadButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkApplytoAllVariants = New System.Windows.Forms.CheckBox()
        Me.chkSelectEachAttrGroup = New System.Windows.Forms.CheckBox()
        Me.btnGvProductsRefresh = New Telerik.WinControls.UI.RadButton()
        Me.gvProducts = New Telerik.WinControls.UI.RadGridView()
        Me.cmbSearchCriteria = New System.Windows.Forms.ComboBox()
        Me.chkDeletedOnly = New System.Windows.Forms.CheckBox()
        Me.btnGetProducts = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbSearchBy = New System.Windows.Forms.ComboBox()
        Me.txtSearchBy = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkShowProductsThatUseAttribute = New System.Windows.Forms.CheckBox()
        Me.chkApplyChildChangestoProducts = New System.Windows.Forms.CheckBox()
        Me.txtGroupName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnManageElements = New Telerik.WinControls.UI.RadButton()
        Me.lblGvProduct2Feedback = New Telerik.WinControls.UI.RadLabel()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.btnGetGroups = New Telerik.WinControls.UI.RadButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnDelete = New Telerik.WinControls.UI.RadButton()
        Me.btnLoadExisting = New Telerik.WinControls.UI.RadButton()
        Me.btnLoadGVProducts2 = New Telerik.WinControls.UI.RadButton()
        Me.gvProducts2 = New Telerik.WinControls.UI.RadGridView()
        Me.pnlAttributeElements = New System.Windows.Forms.Panel()
        Me.lblConfirmManageElements = New System.Windows.Forms.Label()
        Me.lblSelectCT = New System.Windows.Forms.Label()
        Me.RadCheckBox1 = New Telerik.WinControls.UI.RadCheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDisplayOrder = New Telerik.WinControls.UI.RadTextBox()
        Me.chkIsRequired = New Telerik.WinControls.UI.RadCheckBox()
        Me.txtTextPrompt = New Telerik.WinControls.UI.RadTextBox()
        Me.ddControlType = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnManageElementsClose = New Telerik.WinControls.UI.RadButton()
        Me.btnManageElementsSave = New Telerik.WinControls.UI.RadButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnAddAttrClose = New Telerik.WinControls.UI.RadButton()
        Me.btnAddAttrSave = New Telerik.WinControls.UI.RadButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAddNewAttributeDesc = New System.Windows.Forms.TextBox()
        Me.txtAddNewAttribute = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblProductAttributeId = New System.Windows.Forms.Label()
        Me.lblCellOrigValue = New System.Windows.Forms.Label()
        Me.lblQuaneRexHeaderId = New System.Windows.Forms.Label()
        Me.lblhdnSelectedAttributeIdForNewRow = New System.Windows.Forms.Label()
        CType(Me.bsAttributes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TemplateDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.btnGvProductsDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.btnGvProductsRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.btnManageElements, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblGvProduct2Feedback, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnGetGroups, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLoadExisting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLoadGVProducts2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvProducts2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gvProducts2.SuspendLayout()
        Me.pnlAttributeElements.SuspendLayout()
        CType(Me.RadCheckBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDisplayOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkIsRequired, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTextPrompt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddControlType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnManageElementsClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnManageElementsSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.btnAddAttrClose, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAddAttrSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TemplateDetail
        '
        Me.TemplateDetail.AllowColumnChooser = False
        Me.TemplateDetail.AllowColumnHeaderContextMenu = False
        Me.TemplateDetail.AllowColumnReorder = False
        Me.TemplateDetail.AllowDragToGroup = False
        Me.TemplateDetail.AllowRowResize = False
        Me.TemplateDetail.AutoGenerateColumns = False
        Me.TemplateDetail.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn1.FieldName = "Id"
        GridViewTextBoxColumn1.HeaderText = "Id"
        GridViewTextBoxColumn1.IsVisible = False
        GridViewTextBoxColumn1.Name = "Id"
        GridViewTextBoxColumn2.AllowFiltering = False
        GridViewTextBoxColumn2.AllowGroup = False
        GridViewTextBoxColumn2.FieldName = "fkQuaneRexAttrHeaderId"
        GridViewTextBoxColumn2.HeaderText = "fkQuaneRexAttrHeaderId"
        GridViewTextBoxColumn2.IsVisible = False
        GridViewTextBoxColumn2.Name = "fkQuaneRexAttrHeaderId"
        GridViewTextBoxColumn3.FieldName = "Name"
        GridViewTextBoxColumn3.HeaderText = "Name"
        GridViewTextBoxColumn3.Name = "name"
        GridViewTextBoxColumn4.FieldName = "PriceAdjustment"
        GridViewTextBoxColumn4.HeaderText = "Price Adj"
        GridViewTextBoxColumn4.Name = "PriceAdjustment"
        GridViewTextBoxColumn5.FieldName = "WeightAdjustment"
        GridViewTextBoxColumn5.HeaderText = "Weight Adj"
        GridViewTextBoxColumn5.Name = "WeightAdjustment"
        GridViewTextBoxColumn6.FieldName = "IsPreSelected"
        GridViewTextBoxColumn6.HeaderText = "PreSelected?"
        GridViewTextBoxColumn6.Name = "IsPreSelected"
        GridViewTextBoxColumn7.FieldName = "DisplayOrder"
        GridViewTextBoxColumn7.HeaderText = "Disp Order"
        GridViewTextBoxColumn7.Name = "DisplayOrder"
        Me.TemplateDetail.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7})
        Me.TemplateDetail.EnableGrouping = False
        Me.TemplateDetail.ShowFilterCellOperatorText = False
        Me.TemplateDetail.ShowFilteringRow = False
        '
        'GridViewTemplate1
        '
        Me.GridViewTemplate1.AllowAddNewRow = False
        Me.GridViewTemplate1.AllowDeleteRow = False
        Me.GridViewTemplate1.AllowEditRow = False
        Me.GridViewTemplate1.AutoGenerateColumns = False
        Me.GridViewTemplate1.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn9.HeaderText = "ProductVariantId"
        GridViewTextBoxColumn9.IsVisible = False
        GridViewTextBoxColumn9.Name = "ProductVariantId"
        GridViewTextBoxColumn10.HeaderText = "SKU"
        GridViewTextBoxColumn10.Name = "SKU"
        GridViewTextBoxColumn11.HeaderText = "Description"
        GridViewTextBoxColumn11.Name = "Description"
        GridViewTextBoxColumn12.HeaderText = "Name"
        GridViewTextBoxColumn12.IsVisible = False
        GridViewTextBoxColumn12.Name = "Name"
        GridViewDecimalColumn1.HeaderText = "Price"
        GridViewDecimalColumn1.Name = "Price"
        GridViewDecimalColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.GridViewTemplate1.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn11, GridViewTextBoxColumn12, GridViewDecimalColumn1})
        Me.GridViewTemplate1.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.GridViewTemplate2})
        '
        'GridViewTemplate2
        '
        Me.GridViewTemplate2.AllowAddNewRow = False
        Me.GridViewTemplate2.AllowCellContextMenu = False
        Me.GridViewTemplate2.AllowColumnChooser = False
        Me.GridViewTemplate2.AllowColumnHeaderContextMenu = False
        Me.GridViewTemplate2.AllowColumnReorder = False
        Me.GridViewTemplate2.AllowColumnResize = False
        Me.GridViewTemplate2.AllowDeleteRow = False
        Me.GridViewTemplate2.AllowDragToGroup = False
        Me.GridViewTemplate2.AllowEditRow = False
        Me.GridViewTemplate2.AutoGenerateColumns = False
        Me.GridViewTemplate2.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn8.HeaderText = "AttrId"
        GridViewTextBoxColumn8.IsVisible = False
        GridViewTextBoxColumn8.Name = "AttrId"
        GridViewTextBoxColumn8.ReadOnly = True
        GridViewTextBoxColumn13.HeaderText = "Attribute"
        GridViewTextBoxColumn13.Name = "ProductAttributeName"
        Me.GridViewTemplate2.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn8, GridViewTextBoxColumn13})
        Me.GridViewTemplate2.EnableGrouping = False
        Me.GridViewTemplate2.EnableSorting = False
        Me.GridViewTemplate2.ReadOnly = True
        '
        'lblProductGridSelectedAttributeId
        '
        Me.lblProductGridSelectedAttributeId.AutoSize = True
        Me.lblProductGridSelectedAttributeId.Location = New System.Drawing.Point(268, 0)
        Me.lblProductGridSelectedAttributeId.Name = "lblProductGridSelectedAttributeId"
        Me.lblProductGridSelectedAttributeId.Size = New System.Drawing.Size(163, 13)
        Me.lblProductGridSelectedAttributeId.TabIndex = 10013
        Me.lblProductGridSelectedAttributeId.Text = "lblProductGridSelectedAttributeId"
        Me.lblProductGridSelectedAttributeId.Visible = False
        '
        'lblPVID
        '
        Me.lblPVID.AutoSize = True
        Me.lblPVID.Location = New System.Drawing.Point(502, 1)
        Me.lblPVID.Name = "lblPVID"
        Me.lblPVID.Size = New System.Drawing.Size(42, 13)
        Me.lblPVID.TabIndex = 10012
        Me.lblPVID.Text = "lblPVID"
        Me.lblPVID.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(-2, 33)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnGvProductsDelete)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnGvProductsRefresh)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label11)
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.gvProducts)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbSearchCriteria)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkDeletedOnly)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnGetProducts)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbSearchBy)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtSearchBy)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtGroupName)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label10)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnManageElements)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lblGvProduct2Feedback)
        Me.SplitContainer1.Panel2.Controls.Add(Me.RadButton1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnGetGroups)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnDelete)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnLoadExisting)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnLoadGVProducts2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.gvProducts2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1190, 558)
        Me.SplitContainer1.SplitterDistance = 590
        Me.SplitContainer1.TabIndex = 50
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label11.Location = New System.Drawing.Point(6, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 21)
        Me.Label11.TabIndex = 10021
        Me.Label11.Text = "Product List"
        '
        'btnGvProductsDelete
        '
        Me.btnGvProductsDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGvProductsDelete.Location = New System.Drawing.Point(478, 68)
        Me.btnGvProductsDelete.Name = "btnGvProductsDelete"
        Me.btnGvProductsDelete.Size = New System.Drawing.Size(105, 24)
        Me.btnGvProductsDelete.TabIndex = 10011
        Me.btnGvProductsDelete.Text = "Delete Attributes"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkApplytoAllVariants)
        Me.GroupBox1.Controls.Add(Me.chkSelectEachAttrGroup)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox1.Location = New System.Drawing.Point(10, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(437, 67)
        Me.GroupBox1.TabIndex = 10011
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Options"
        '
        'chkApplytoAllVariants
        '
        Me.chkApplytoAllVariants.AutoSize = True
        Me.chkApplytoAllVariants.Checked = True
        Me.chkApplytoAllVariants.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApplytoAllVariants.Location = New System.Drawing.Point(18, 18)
        Me.chkApplytoAllVariants.Name = "chkApplytoAllVariants"
        Me.chkApplytoAllVariants.Size = New System.Drawing.Size(354, 17)
        Me.chkApplytoAllVariants.TabIndex = 10009
        Me.chkApplytoAllVariants.Text = "Apply the Dragged Attribute Group to all Variants Under Each Product"
        Me.chkApplytoAllVariants.UseVisualStyleBackColor = True
        '
        'chkSelectEachAttrGroup
        '
        Me.chkSelectEachAttrGroup.AutoSize = True
        Me.chkSelectEachAttrGroup.Checked = True
        Me.chkSelectEachAttrGroup.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSelectEachAttrGroup.Location = New System.Drawing.Point(18, 37)
        Me.chkSelectEachAttrGroup.Name = "chkSelectEachAttrGroup"
        Me.chkSelectEachAttrGroup.Size = New System.Drawing.Size(316, 17)
        Me.chkSelectEachAttrGroup.TabIndex = 10010
        Me.chkSelectEachAttrGroup.Text = "Show Me Matching Attribute Groups When I Select Products "
        Me.chkSelectEachAttrGroup.UseVisualStyleBackColor = True
        '
        'btnGvProductsRefresh
        '
        Me.btnGvProductsRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGvProductsRefresh.Location = New System.Drawing.Point(478, 42)
        Me.btnGvProductsRefresh.Name = "btnGvProductsRefresh"
        Me.btnGvProductsRefresh.Size = New System.Drawing.Size(105, 21)
        Me.btnGvProductsRefresh.TabIndex = 10008
        Me.btnGvProductsRefresh.Text = "Refresh"
        '
        'gvProducts
        '
        Me.gvProducts.AllowDrop = True
        Me.gvProducts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvProducts.AutoScroll = True
        Me.gvProducts.AutoSizeRows = True
        Me.gvProducts.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.gvProducts.GroupExpandAnimationType = Telerik.WinControls.UI.GridExpandAnimationType.Fade
        Me.gvProducts.Location = New System.Drawing.Point(0, 144)
        '
        '
        '
        Me.gvProducts.MasterTemplate.AllowAddNewRow = False
        Me.gvProducts.MasterTemplate.AllowDeleteRow = False
        Me.gvProducts.MasterTemplate.AllowDragToGroup = False
        Me.gvProducts.MasterTemplate.AllowEditRow = False
        Me.gvProducts.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.gvProducts.MasterTemplate.EnableGrouping = False
        Me.gvProducts.MasterTemplate.MultiSelect = True
        Me.gvProducts.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.GridViewTemplate1})
        Me.gvProducts.Name = "gvProducts"
        Me.gvProducts.ReadOnly = True
        Me.gvProducts.Size = New System.Drawing.Size(590, 414)
        Me.gvProducts.TabIndex = 10007
        Me.gvProducts.Text = "gvproducts"
        Me.gvProducts.ThemeName = "Office2010Blue"
        '
        'cmbSearchCriteria
        '
        Me.cmbSearchCriteria.FormattingEnabled = True
        Me.cmbSearchCriteria.Location = New System.Drawing.Point(199, 2)
        Me.cmbSearchCriteria.Name = "cmbSearchCriteria"
        Me.cmbSearchCriteria.Size = New System.Drawing.Size(176, 21)
        Me.cmbSearchCriteria.TabIndex = 10006
        '
        'chkDeletedOnly
        '
        Me.chkDeletedOnly.BackColor = System.Drawing.Color.White
        Me.chkDeletedOnly.Location = New System.Drawing.Point(514, 4)
        Me.chkDeletedOnly.Name = "chkDeletedOnly"
        Me.chkDeletedOnly.Size = New System.Drawing.Size(60, 17)
        Me.chkDeletedOnly.TabIndex = 10004
        Me.chkDeletedOnly.Text = "Deleted Products Only?"
        Me.chkDeletedOnly.UseVisualStyleBackColor = False
        Me.chkDeletedOnly.Visible = False
        '
        'btnGetProducts
        '
        Me.btnGetProducts.Location = New System.Drawing.Point(387, 1)
        Me.btnGetProducts.Name = "btnGetProducts"
        Me.btnGetProducts.Size = New System.Drawing.Size(84, 20)
        Me.btnGetProducts.TabIndex = 10003
        Me.btnGetProducts.Text = "Get Products"
        Me.btnGetProducts.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(2, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 10005
        Me.Label6.Text = "Search By "
        '
        'cmbSearchBy
        '
        Me.cmbSearchBy.FormattingEnabled = True
        Me.cmbSearchBy.Location = New System.Drawing.Point(76, 3)
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.cmbSearchBy.Size = New System.Drawing.Size(121, 21)
        Me.cmbSearchBy.TabIndex = 10001
        '
        'txtSearchBy
        '
        Me.txtSearchBy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchBy.Location = New System.Drawing.Point(199, 2)
        Me.txtSearchBy.Name = "txtSearchBy"
        Me.txtSearchBy.Size = New System.Drawing.Size(176, 21)
        Me.txtSearchBy.TabIndex = 10002
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.ImageLocation = "youtube_logo_attr_mgr.png"
        Me.PictureBox1.Location = New System.Drawing.Point(423, 55)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(94, 50)
        Me.PictureBox1.TabIndex = 10022
        Me.PictureBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkShowProductsThatUseAttribute)
        Me.GroupBox2.Controls.Add(Me.chkApplyChildChangestoProducts)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.GroupBox2.Location = New System.Drawing.Point(13, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(403, 65)
        Me.GroupBox2.TabIndex = 10021
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Options"
        '
        'chkShowProductsThatUseAttribute
        '
        Me.chkShowProductsThatUseAttribute.Checked = True
        Me.chkShowProductsThatUseAttribute.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkShowProductsThatUseAttribute.Location = New System.Drawing.Point(11, 32)
        Me.chkShowProductsThatUseAttribute.Name = "chkShowProductsThatUseAttribute"
        Me.chkShowProductsThatUseAttribute.Size = New System.Drawing.Size(315, 22)
        Me.chkShowProductsThatUseAttribute.TabIndex = 5
        Me.chkShowProductsThatUseAttribute.Text = "Show The Products That Use The Attribute When Selected"
        Me.chkShowProductsThatUseAttribute.UseVisualStyleBackColor = True
        '
        'chkApplyChildChangestoProducts
        '
        Me.chkApplyChildChangestoProducts.Checked = True
        Me.chkApplyChildChangestoProducts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkApplyChildChangestoProducts.Location = New System.Drawing.Point(11, 13)
        Me.chkApplyChildChangestoProducts.Name = "chkApplyChildChangestoProducts"
        Me.chkApplyChildChangestoProducts.Size = New System.Drawing.Size(302, 22)
        Me.chkApplyChildChangestoProducts.TabIndex = 4
        Me.chkApplyChildChangestoProducts.Text = "Apply Template Changes To All Products That Use Them"
        Me.chkApplyChildChangestoProducts.UseVisualStyleBackColor = True
        '
        'txtGroupName
        '
        Me.txtGroupName.Location = New System.Drawing.Point(126, 5)
        Me.txtGroupName.Name = "txtGroupName"
        Me.txtGroupName.Size = New System.Drawing.Size(116, 20)
        Me.txtGroupName.TabIndex = 10014
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label10.Location = New System.Drawing.Point(5, 116)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(202, 21)
        Me.Label10.TabIndex = 10020
        Me.Label10.Text = "Attribute Maintenance"
        '
        'btnManageElements
        '
        Me.btnManageElements.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnManageElements.Font = New System.Drawing.Font("Segoe UI", 8.5!)
        Me.btnManageElements.Location = New System.Drawing.Point(227, 116)
        Me.btnManageElements.MinimumSize = New System.Drawing.Size(0, 20)
        Me.btnManageElements.Name = "btnManageElements"
        '
        '
        '
        Me.btnManageElements.RootElement.MinSize = New System.Drawing.Size(0, 20)
        Me.btnManageElements.Size = New System.Drawing.Size(75, 20)
        Me.btnManageElements.TabIndex = 10019
        Me.btnManageElements.Text = "Manage"
        '
        'lblGvProduct2Feedback
        '
        Me.lblGvProduct2Feedback.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGvProduct2Feedback.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblGvProduct2Feedback.Location = New System.Drawing.Point(118, 25)
        Me.lblGvProduct2Feedback.Name = "lblGvProduct2Feedback"
        '
        '
        '
        Me.lblGvProduct2Feedback.RootElement.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblGvProduct2Feedback.Size = New System.Drawing.Size(144, 17)
        Me.lblGvProduct2Feedback.TabIndex = 10018
        Me.lblGvProduct2Feedback.Text = "lblGvProduct2Feedback"
        '
        'RadButton1
        '
        Me.RadButton1.Location = New System.Drawing.Point(343, 4)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(82, 20)
        Me.RadButton1.TabIndex = 10017
        Me.RadButton1.Text = "Show All"
        '
        'btnGetGroups
        '
        Me.btnGetGroups.Location = New System.Drawing.Point(248, 4)
        Me.btnGetGroups.Name = "btnGetGroups"
        Me.btnGetGroups.Size = New System.Drawing.Size(89, 20)
        Me.btnGetGroups.TabIndex = 10016
        Me.btnGetGroups.Text = "Filter Groups"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(105, 13)
        Me.Label1.TabIndex = 10015
        Me.Label1.Text = "Group Name Filter (*)"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(320, 116)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 20)
        Me.btnDelete.TabIndex = 10013
        Me.btnDelete.Text = "Delete All"
        '
        'btnLoadExisting
        '
        Me.btnLoadExisting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadExisting.Location = New System.Drawing.Point(413, 116)
        Me.btnLoadExisting.Name = "btnLoadExisting"
        Me.btnLoadExisting.Size = New System.Drawing.Size(75, 20)
        Me.btnLoadExisting.TabIndex = 10012
        Me.btnLoadExisting.Text = "Rebuild All"
        '
        'btnLoadGVProducts2
        '
        Me.btnLoadGVProducts2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLoadGVProducts2.Location = New System.Drawing.Point(506, 116)
        Me.btnLoadGVProducts2.Name = "btnLoadGVProducts2"
        Me.btnLoadGVProducts2.Size = New System.Drawing.Size(75, 20)
        Me.btnLoadGVProducts2.TabIndex = 10009
        Me.btnLoadGVProducts2.Text = "Refresh"
        '
        'gvProducts2
        '
        Me.gvProducts2.AllowDrop = True
        Me.gvProducts2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvProducts2.Controls.Add(Me.pnlAttributeElements)
        Me.gvProducts2.Controls.Add(Me.Panel1)
        Me.gvProducts2.Location = New System.Drawing.Point(3, 170)
        '
        '
        '
        Me.gvProducts2.MasterTemplate.AllowColumnChooser = False
        Me.gvProducts2.MasterTemplate.AllowColumnHeaderContextMenu = False
        Me.gvProducts2.MasterTemplate.AllowColumnReorder = False
        Me.gvProducts2.MasterTemplate.AllowDragToGroup = False
        Me.gvProducts2.MasterTemplate.AllowRowResize = False
        Me.gvProducts2.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewTextBoxColumn14.FieldName = "Id"
        GridViewTextBoxColumn14.FormatString = ""
        GridViewTextBoxColumn14.HeaderText = "Id"
        GridViewTextBoxColumn14.IsVisible = False
        GridViewTextBoxColumn14.Name = "Id"
        GridViewTextBoxColumn14.Width = 51
        GridViewTextBoxColumn15.FieldName = "ProductAttributeId"
        GridViewTextBoxColumn15.FormatString = ""
        GridViewTextBoxColumn15.HeaderText = "ProductAttributeId"
        GridViewTextBoxColumn15.IsVisible = False
        GridViewTextBoxColumn15.Name = "ProductAttributeId"
        GridViewTextBoxColumn15.Width = 56
        GridViewComboBoxColumn2.AllowGroup = False
        GridViewComboBoxColumn2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        GridViewComboBoxColumn2.DataSource = Me.bsAttributes
        GridViewComboBoxColumn2.DisplayMember = "Name"
        GridViewComboBoxColumn2.FieldName = "ProductAttributeId"
        GridViewComboBoxColumn2.FormatString = ""
        GridViewComboBoxColumn2.HeaderText = "Attribute"
        GridViewComboBoxColumn2.Name = "AttributeName"
        GridViewComboBoxColumn2.ValueMember = "Id"
        GridViewComboBoxColumn2.Width = 159
        GridViewTextBoxColumn18.FieldName = "GroupName"
        GridViewTextBoxColumn18.FormatString = ""
        GridViewTextBoxColumn18.HeaderText = "Group Name"
        GridViewTextBoxColumn18.Name = "GroupName"
        GridViewTextBoxColumn18.Width = 390
        Me.gvProducts2.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn14, GridViewTextBoxColumn15, GridViewComboBoxColumn2, GridViewTextBoxColumn18})
        Me.gvProducts2.MasterTemplate.EnableGrouping = False
        Me.gvProducts2.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.TemplateDetail})
        Me.gvProducts2.Name = "gvProducts2"
        Me.gvProducts2.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        '
        '
        '
        Me.gvProducts2.RootElement.Padding = New System.Windows.Forms.Padding(0, 0, 0, 1)
        Me.gvProducts2.Size = New System.Drawing.Size(590, 385)
        Me.gvProducts2.TabIndex = 1
        Me.gvProducts2.Text = "gvProducts"
        Me.gvProducts2.ThemeName = "Office2010Blue"
        '
        'pnlAttributeElements
        '
        Me.pnlAttributeElements.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAttributeElements.Controls.Add(Me.lblConfirmManageElements)
        Me.pnlAttributeElements.Controls.Add(Me.lblSelectCT)
        Me.pnlAttributeElements.Controls.Add(Me.RadCheckBox1)
        Me.pnlAttributeElements.Controls.Add(Me.Label9)
        Me.pnlAttributeElements.Controls.Add(Me.Label7)
        Me.pnlAttributeElements.Controls.Add(Me.Label5)
        Me.pnlAttributeElements.Controls.Add(Me.txtDisplayOrder)
        Me.pnlAttributeElements.Controls.Add(Me.chkIsRequired)
        Me.pnlAttributeElements.Controls.Add(Me.txtTextPrompt)
        Me.pnlAttributeElements.Controls.Add(Me.ddControlType)
        Me.pnlAttributeElements.Controls.Add(Me.Label8)
        Me.pnlAttributeElements.Controls.Add(Me.btnManageElementsClose)
        Me.pnlAttributeElements.Controls.Add(Me.btnManageElementsSave)
        Me.pnlAttributeElements.Location = New System.Drawing.Point(70, 142)
        Me.pnlAttributeElements.Name = "pnlAttributeElements"
        Me.pnlAttributeElements.Size = New System.Drawing.Size(316, 260)
        Me.pnlAttributeElements.TabIndex = 1
        '
        'lblConfirmManageElements
        '
        Me.lblConfirmManageElements.AutoSize = True
        Me.lblConfirmManageElements.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmManageElements.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblConfirmManageElements.Location = New System.Drawing.Point(28, 225)
        Me.lblConfirmManageElements.Name = "lblConfirmManageElements"
        Me.lblConfirmManageElements.Size = New System.Drawing.Size(157, 13)
        Me.lblConfirmManageElements.TabIndex = 159
        Me.lblConfirmManageElements.Text = "Your Settings Were Saved"
        '
        'lblSelectCT
        '
        Me.lblSelectCT.AutoSize = True
        Me.lblSelectCT.Font = New System.Drawing.Font("Microsoft Sans Serif", 22.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectCT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblSelectCT.Location = New System.Drawing.Point(237, 88)
        Me.lblSelectCT.Name = "lblSelectCT"
        Me.lblSelectCT.Size = New System.Drawing.Size(28, 36)
        Me.lblSelectCT.TabIndex = 158
        Me.lblSelectCT.Text = "*"
        '
        'RadCheckBox1
        '
        Me.RadCheckBox1.AutoSize = False
        Me.RadCheckBox1.Enabled = False
        Me.RadCheckBox1.Location = New System.Drawing.Point(13, 166)
        Me.RadCheckBox1.Name = "RadCheckBox1"
        Me.RadCheckBox1.Size = New System.Drawing.Size(57, 36)
        Me.RadCheckBox1.TabIndex = 157
        Me.RadCheckBox1.Text = "Apply Changes to All Products That Use This Attribute"
        Me.RadCheckBox1.TextWrap = True
        Me.RadCheckBox1.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(11, 130)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 156
        Me.Label9.Text = "Display Order:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 13)
        Me.Label7.TabIndex = 155
        Me.Label7.Text = "Control Type:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(14, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 154
        Me.Label5.Text = "Text Prompt:"
        '
        'txtDisplayOrder
        '
        Me.txtDisplayOrder.Location = New System.Drawing.Point(92, 125)
        Me.txtDisplayOrder.Name = "txtDisplayOrder"
        Me.txtDisplayOrder.Size = New System.Drawing.Size(144, 20)
        Me.txtDisplayOrder.TabIndex = 153
        Me.txtDisplayOrder.TabStop = False
        '
        'chkIsRequired
        '
        Me.chkIsRequired.Location = New System.Drawing.Point(92, 156)
        Me.chkIsRequired.Name = "chkIsRequired"
        Me.chkIsRequired.Size = New System.Drawing.Size(76, 18)
        Me.chkIsRequired.TabIndex = 152
        Me.chkIsRequired.Text = "Is Required"
        '
        'txtTextPrompt
        '
        Me.txtTextPrompt.Location = New System.Drawing.Point(92, 55)
        Me.txtTextPrompt.Name = "txtTextPrompt"
        Me.txtTextPrompt.Size = New System.Drawing.Size(144, 20)
        Me.txtTextPrompt.TabIndex = 150
        Me.txtTextPrompt.TabStop = False
        '
        'ddControlType
        '
        Me.ddControlType.DropDownAnimationEnabled = True
        RadListDataItem1.Text = "Select"
        RadListDataItem1.TextWrap = True
        RadListDataItem2.Text = "DropDown List"
        RadListDataItem2.TextWrap = True
        RadListDataItem3.Text = "Radio Button List"
        RadListDataItem3.TextWrap = True
        RadListDataItem4.Text = "Checkbox List"
        RadListDataItem4.TextWrap = True
        RadListDataItem5.Text = "Text Box"
        RadListDataItem5.TextWrap = True
        RadListDataItem6.Text = "MultiLine Textbox"
        RadListDataItem6.TextWrap = True
        RadListDataItem7.Text = "Date Picker"
        RadListDataItem7.TextWrap = True
        Me.ddControlType.Items.Add(RadListDataItem1)
        Me.ddControlType.Items.Add(RadListDataItem2)
        Me.ddControlType.Items.Add(RadListDataItem3)
        Me.ddControlType.Items.Add(RadListDataItem4)
        Me.ddControlType.Items.Add(RadListDataItem5)
        Me.ddControlType.Items.Add(RadListDataItem6)
        Me.ddControlType.Items.Add(RadListDataItem7)
        Me.ddControlType.Location = New System.Drawing.Point(92, 91)
        Me.ddControlType.Name = "ddControlType"
        Me.ddControlType.ShowImageInEditorArea = True
        Me.ddControlType.Size = New System.Drawing.Size(144, 20)
        Me.ddControlType.TabIndex = 151
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label8.Location = New System.Drawing.Point(9, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(202, 20)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "Manage Attribute Elements"
        '
        'btnManageElementsClose
        '
        Me.btnManageElementsClose.Location = New System.Drawing.Point(192, 187)
        Me.btnManageElementsClose.Name = "btnManageElementsClose"
        Me.btnManageElementsClose.Size = New System.Drawing.Size(81, 24)
        Me.btnManageElementsClose.TabIndex = 7
        Me.btnManageElementsClose.Text = "Close"
        '
        'btnManageElementsSave
        '
        Me.btnManageElementsSave.Location = New System.Drawing.Point(92, 187)
        Me.btnManageElementsSave.Name = "btnManageElementsSave"
        Me.btnManageElementsSave.Size = New System.Drawing.Size(81, 24)
        Me.btnManageElementsSave.TabIndex = 6
        Me.btnManageElementsSave.Text = "Save"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btnAddAttrClose)
        Me.Panel1.Controls.Add(Me.btnAddAttrSave)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtAddNewAttributeDesc)
        Me.Panel1.Controls.Add(Me.txtAddNewAttribute)
        Me.Panel1.Location = New System.Drawing.Point(70, 93)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(316, 227)
        Me.Panel1.TabIndex = 0
        '
        'btnAddAttrClose
        '
        Me.btnAddAttrClose.Location = New System.Drawing.Point(196, 126)
        Me.btnAddAttrClose.Name = "btnAddAttrClose"
        Me.btnAddAttrClose.Size = New System.Drawing.Size(81, 24)
        Me.btnAddAttrClose.TabIndex = 7
        Me.btnAddAttrClose.Text = "Close"
        '
        'btnAddAttrSave
        '
        Me.btnAddAttrSave.Location = New System.Drawing.Point(96, 126)
        Me.btnAddAttrSave.Name = "btnAddAttrSave"
        Me.btnAddAttrSave.Size = New System.Drawing.Size(81, 24)
        Me.btnAddAttrSave.TabIndex = 6
        Me.btnAddAttrSave.Text = "Save"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Description :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(48, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Name :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label2.Location = New System.Drawing.Point(9, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(202, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Add New Product Attribute"
        '
        'txtAddNewAttributeDesc
        '
        Me.txtAddNewAttributeDesc.Location = New System.Drawing.Point(96, 99)
        Me.txtAddNewAttributeDesc.Name = "txtAddNewAttributeDesc"
        Me.txtAddNewAttributeDesc.Size = New System.Drawing.Size(188, 20)
        Me.txtAddNewAttributeDesc.TabIndex = 2
        '
        'txtAddNewAttribute
        '
        Me.txtAddNewAttribute.Location = New System.Drawing.Point(96, 60)
        Me.txtAddNewAttribute.Name = "txtAddNewAttribute"
        Me.txtAddNewAttribute.Size = New System.Drawing.Size(188, 20)
        Me.txtAddNewAttribute.TabIndex = 0
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label15.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.Location = New System.Drawing.Point(9, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(382, 26)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Product Attribute Manager"
        Me.Label15.Visible = False
        '
        'lblProductAttributeId
        '
        Me.lblProductAttributeId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProductAttributeId.AutoSize = True
        Me.lblProductAttributeId.Location = New System.Drawing.Point(932, 3)
        Me.lblProductAttributeId.Name = "lblProductAttributeId"
        Me.lblProductAttributeId.Size = New System.Drawing.Size(102, 13)
        Me.lblProductAttributeId.TabIndex = 10010
        Me.lblProductAttributeId.Text = "lblProductAttributeId"
        Me.lblProductAttributeId.Visible = False
        '
        'lblCellOrigValue
        '
        Me.lblCellOrigValue.AutoSize = True
        Me.lblCellOrigValue.Location = New System.Drawing.Point(577, 2)
        Me.lblCellOrigValue.Name = "lblCellOrigValue"
        Me.lblCellOrigValue.Size = New System.Drawing.Size(80, 13)
        Me.lblCellOrigValue.TabIndex = 10011
        Me.lblCellOrigValue.Text = "lblCellOrigValue"
        Me.lblCellOrigValue.Visible = False
        '
        'lblQuaneRexHeaderId
        '
        Me.lblQuaneRexHeaderId.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblQuaneRexHeaderId.AutoSize = True
        Me.lblQuaneRexHeaderId.Location = New System.Drawing.Point(1038, 4)
        Me.lblQuaneRexHeaderId.Name = "lblQuaneRexHeaderId"
        Me.lblQuaneRexHeaderId.Size = New System.Drawing.Size(110, 13)
        Me.lblQuaneRexHeaderId.TabIndex = 2
        Me.lblQuaneRexHeaderId.Text = "lblQuaneRexHeaderId"
        Me.lblQuaneRexHeaderId.Visible = False
        '
        'lblhdnSelectedAttributeIdForNewRow
        '
        Me.lblhdnSelectedAttributeIdForNewRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhdnSelectedAttributeIdForNewRow.AutoSize = True
        Me.lblhdnSelectedAttributeIdForNewRow.Location = New System.Drawing.Point(742, 1)
        Me.lblhdnSelectedAttributeIdForNewRow.Name = "lblhdnSelectedAttributeIdForNewRow"
        Me.lblhdnSelectedAttributeIdForNewRow.Size = New System.Drawing.Size(184, 13)
        Me.lblhdnSelectedAttributeIdForNewRow.TabIndex = 3
        Me.lblhdnSelectedAttributeIdForNewRow.Text = "lblhdnSelectedAttributeIdForNewRow"
        Me.lblhdnSelectedAttributeIdForNewRow.Visible = False
        '
        'frmVariants
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1185, 586)
        Me.Controls.Add(Me.lblProductGridSelectedAttributeId)
        Me.Controls.Add(Me.lblPVID)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblProductAttributeId)
        Me.Controls.Add(Me.lblCellOrigValue)
        Me.Controls.Add(Me.lblQuaneRexHeaderId)
        Me.Controls.Add(Me.lblhdnSelectedAttributeIdForNewRow)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmVariants"
        CType(Me.bsAttributes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TemplateDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.btnGvProductsDelete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.btnGvProductsRefresh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvProducts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.btnManageElements, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblGvProduct2Feedback, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnGetGroups, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLoadExisting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLoadGVProducts2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvProducts2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gvProducts2.ResumeLayout(False)
        Me.pnlAttributeElements.ResumeLayout(False)
        Me.pnlAttributeElements.PerformLayout()
        CType(Me.RadCheckBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDisplayOrder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkIsRequired, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTextPrompt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddControlType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnManageElementsClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnManageElementsSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.btnAddAttrClose, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAddAttrSave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
