<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_Categories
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Label3 As System.Windows.Forms.Label
        Dim DescriptionLabel As System.Windows.Forms.Label
        Dim IdLabel As System.Windows.Forms.Label
        Dim NameLabel As System.Windows.Forms.Label
        Dim AllowCustomersToSelectPageSizeLabel As System.Windows.Forms.Label
        Dim DisplayOrderLabel As System.Windows.Forms.Label
        Dim CategoryTemplateIdLabel As System.Windows.Forms.Label
        Dim MetaDescriptionLabel As System.Windows.Forms.Label
        Dim MetaKeywordsLabel As System.Windows.Forms.Label
        Dim MetaTitleLabel As System.Windows.Forms.Label
        Dim PageSizeLabel As System.Windows.Forms.Label
        Dim PageSizeOptionsLabel As System.Windows.Forms.Label
        Dim ParentCategoryIdLabel As System.Windows.Forms.Label
        Dim PictureIdLabel As System.Windows.Forms.Label
        Dim PriceRangesLabel As System.Windows.Forms.Label
        Dim PublishedLabel As System.Windows.Forms.Label
        Dim SeNameLabel As System.Windows.Forms.Label
        Dim ShowOnHomePageLabel As System.Windows.Forms.Label
        Me.ConTreeViewGlobal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddTopLevel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.bsCategoryTemplate = New System.Windows.Forms.BindingSource(Me.components)
        Me.CategoryBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.SettingBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.conMenuImageDelete = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblWarn = New System.Windows.Forms.Label()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.tvCat = New System.Windows.Forms.TreeView()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.lblConfirm = New System.Windows.Forms.Label()
        Me.btnDelete = New Telerik.WinControls.UI.RadButton()
        Me.btnSave = New Telerik.WinControls.UI.RadButton()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.tmpSkuPictureBox = New System.Windows.Forms.PictureBox()
        Me.txtAddImage = New System.Windows.Forms.TextBox()
        Me.catTemplateList = New Telerik.WinControls.UI.RadDropDownList()
        Me.SeNameTextBox = New System.Windows.Forms.TextBox()
        Me.PublishedCheckBox = New System.Windows.Forms.CheckBox()
        Me.ShowOnHomePageCheckBox = New System.Windows.Forms.CheckBox()
        Me.PriceRangesTextBox = New System.Windows.Forms.TextBox()
        Me.PictureIdTextBox = New System.Windows.Forms.TextBox()
        Me.ParentCategoryIdTextBox = New System.Windows.Forms.TextBox()
        Me.PageSizeOptionsTextBox = New System.Windows.Forms.TextBox()
        Me.PageSizeTextBox = New System.Windows.Forms.TextBox()
        Me.DisplayOrderTextBox = New System.Windows.Forms.TextBox()
        Me.AllowCustomersToSelectPageSizeCheckBox = New System.Windows.Forms.CheckBox()
        Me.DescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.MetaTitleTextBox = New System.Windows.Forms.TextBox()
        Me.MetaKeywordsTextBox = New System.Windows.Forms.TextBox()
        Me.MetaDescriptionTextBox = New System.Windows.Forms.TextBox()
        Me.NameTextBox = New System.Windows.Forms.TextBox()
        Me.IdTextBox = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblDBDisplayOrder = New System.Windows.Forms.Label()
        Me.lblPID = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Label3 = New System.Windows.Forms.Label()
        DescriptionLabel = New System.Windows.Forms.Label()
        IdLabel = New System.Windows.Forms.Label()
        NameLabel = New System.Windows.Forms.Label()
        AllowCustomersToSelectPageSizeLabel = New System.Windows.Forms.Label()
        DisplayOrderLabel = New System.Windows.Forms.Label()
        CategoryTemplateIdLabel = New System.Windows.Forms.Label()
        MetaDescriptionLabel = New System.Windows.Forms.Label()
        MetaKeywordsLabel = New System.Windows.Forms.Label()
        MetaTitleLabel = New System.Windows.Forms.Label()
        PageSizeLabel = New System.Windows.Forms.Label()
        PageSizeOptionsLabel = New System.Windows.Forms.Label()
        ParentCategoryIdLabel = New System.Windows.Forms.Label()
        PictureIdLabel = New System.Windows.Forms.Label()
        PriceRangesLabel = New System.Windows.Forms.Label()
        PublishedLabel = New System.Windows.Forms.Label()
        SeNameLabel = New System.Windows.Forms.Label()
        ShowOnHomePageLabel = New System.Windows.Forms.Label()
        Me.ConTreeViewGlobal.SuspendLayout
        CType(Me.bsCategoryTemplate,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.CategoryBindingSource,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.SettingBindingSource,System.ComponentModel.ISupportInitialize).BeginInit
        Me.conMenuImageDelete.SuspendLayout
        CType(Me.RadSplitContainer1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.RadSplitContainer1.SuspendLayout
        CType(Me.SplitPanel1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SplitPanel1.SuspendLayout
        CType(Me.SplitPanel2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SplitPanel2.SuspendLayout
        CType(Me.btnDelete,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.btnSave,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.RadButton1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.tmpSkuPictureBox,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.catTemplateList,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Label3
        '
        Label3.Location = New System.Drawing.Point(11, 331)
        Label3.Name = "Label2"
        Label3.Size = New System.Drawing.Size(160, 20)
        Label3.TabIndex = 10002
        Label3.Text = "Picture:"
        Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ShowOnHomePageLabel
        '
        ShowOnHomePageLabel.AutoSize = true
        ShowOnHomePageLabel.Location = New System.Drawing.Point(413, 31)
        ShowOnHomePageLabel.Name = "ShowOnHomePageLabel"
        ShowOnHomePageLabel.Size = New System.Drawing.Size(119, 13)
        ShowOnHomePageLabel.TabIndex = 32
        ShowOnHomePageLabel.Text = "Show On Home Page:"
        ShowOnHomePageLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'SeNameLabel
        '
        SeNameLabel.Location = New System.Drawing.Point(413, 416)
        SeNameLabel.Name = "SeNameLabel"
        SeNameLabel.Size = New System.Drawing.Size(160, 20)
        SeNameLabel.TabIndex = 30
        SeNameLabel.Text = "Search Engine Name:"
        SeNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        SeNameLabel.Visible = false
        '
        'PublishedLabel
        '
        PublishedLabel.AutoSize = true
        PublishedLabel.Location = New System.Drawing.Point(470, 11)
        PublishedLabel.Name = "PublishedLabel"
        PublishedLabel.Size = New System.Drawing.Size(61, 13)
        PublishedLabel.TabIndex = 28
        PublishedLabel.Text = "Published:"
        PublishedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PriceRangesLabel
        '
        PriceRangesLabel.Location = New System.Drawing.Point(11, 304)
        PriceRangesLabel.Name = "PriceRangesLabel"
        PriceRangesLabel.Size = New System.Drawing.Size(160, 20)
        PriceRangesLabel.TabIndex = 26
        PriceRangesLabel.Text = "Price Ranges:"
        PriceRangesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureIdLabel
        '
        PictureIdLabel.Location = New System.Drawing.Point(390, 330)
        PictureIdLabel.Name = "PictureIdLabel"
        PictureIdLabel.Size = New System.Drawing.Size(91, 17)
        PictureIdLabel.TabIndex = 24
        PictureIdLabel.Text = "Picture Id:"
        PictureIdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        PictureIdLabel.Visible = false
        '
        'ParentCategoryIdLabel
        '
        ParentCategoryIdLabel.Location = New System.Drawing.Point(11, 252)
        ParentCategoryIdLabel.Name = "ParentCategoryIdLabel"
        ParentCategoryIdLabel.Size = New System.Drawing.Size(160, 20)
        ParentCategoryIdLabel.TabIndex = 22
        ParentCategoryIdLabel.Text = "Parent Category Id:"
        ParentCategoryIdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PageSizeOptionsLabel
        '
        PageSizeOptionsLabel.Location = New System.Drawing.Point(320, 273)
        PageSizeOptionsLabel.Name = "PageSizeOptionsLabel"
        PageSizeOptionsLabel.Size = New System.Drawing.Size(161, 20)
        PageSizeOptionsLabel.TabIndex = 20
        PageSizeOptionsLabel.Text = "Page Size Options:"
        PageSizeOptionsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PageSizeLabel
        '
        PageSizeLabel.Location = New System.Drawing.Point(381, 252)
        PageSizeLabel.Name = "PageSizeLabel"
        PageSizeLabel.Size = New System.Drawing.Size(99, 13)
        PageSizeLabel.TabIndex = 18
        PageSizeLabel.Text = "Page Size:"
        PageSizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DisplayOrderLabel
        '
        DisplayOrderLabel.Location = New System.Drawing.Point(11, 278)
        DisplayOrderLabel.Name = "DisplayOrderLabel"
        DisplayOrderLabel.Size = New System.Drawing.Size(160, 20)
        DisplayOrderLabel.TabIndex = 16
        DisplayOrderLabel.Text = "Display Order:"
        DisplayOrderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AllowCustomersToSelectPageSizeLabel
        '
        AllowCustomersToSelectPageSizeLabel.Location = New System.Drawing.Point(342, 224)
        AllowCustomersToSelectPageSizeLabel.Name = "AllowCustomersToSelectPageSizeLabel"
        AllowCustomersToSelectPageSizeLabel.Size = New System.Drawing.Size(223, 21)
        AllowCustomersToSelectPageSizeLabel.TabIndex = 14
        AllowCustomersToSelectPageSizeLabel.Text = "Allow Customers To Select Page Size:"
        AllowCustomersToSelectPageSizeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CategoryTemplateIdLabel
        '
        CategoryTemplateIdLabel.Location = New System.Drawing.Point(11, 226)
        CategoryTemplateIdLabel.Name = "CategoryTemplateIdLabel"
        CategoryTemplateIdLabel.Size = New System.Drawing.Size(160, 20)
        CategoryTemplateIdLabel.TabIndex = 12
        CategoryTemplateIdLabel.Text = "Category Template Id:"
        CategoryTemplateIdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DescriptionLabel
        '
        DescriptionLabel.Location = New System.Drawing.Point(11, 79)
        DescriptionLabel.Name = "DescriptionLabel"
        DescriptionLabel.Size = New System.Drawing.Size(160, 20)
        DescriptionLabel.TabIndex = 10
        DescriptionLabel.Text = "Description:"
        DescriptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MetaTitleLabel
        '
        MetaTitleLabel.Location = New System.Drawing.Point(11, 165)
        MetaTitleLabel.Name = "MetaTitleLabel"
        MetaTitleLabel.Size = New System.Drawing.Size(160, 20)
        MetaTitleLabel.TabIndex = 8
        MetaTitleLabel.Text = "Meta Title:"
        MetaTitleLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MetaKeywordsLabel
        '
        MetaKeywordsLabel.Location = New System.Drawing.Point(11, 139)
        MetaKeywordsLabel.Name = "MetaKeywordsLabel"
        MetaKeywordsLabel.Size = New System.Drawing.Size(160, 20)
        MetaKeywordsLabel.TabIndex = 7
        MetaKeywordsLabel.Text = "Meta Keywords:"
        MetaKeywordsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MetaDescriptionLabel
        '
        MetaDescriptionLabel.Location = New System.Drawing.Point(11, 115)
        MetaDescriptionLabel.Name = "MetaDescriptionLabel"
        MetaDescriptionLabel.Size = New System.Drawing.Size(160, 20)
        MetaDescriptionLabel.TabIndex = 6
        MetaDescriptionLabel.Text = "Meta Description:"
        MetaDescriptionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NameLabel
        '
        NameLabel.Location = New System.Drawing.Point(11, 53)
        NameLabel.Name = "NameLabel"
        NameLabel.Size = New System.Drawing.Size(160, 20)
        NameLabel.TabIndex = 5
        NameLabel.Text = "Name:"
        NameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'IdLabel
        '
        IdLabel.Location = New System.Drawing.Point(11, 24)
        IdLabel.Name = "IdLabel"
        IdLabel.Size = New System.Drawing.Size(160, 20)
        IdLabel.TabIndex = 4
        IdLabel.Text = "Id:"
        IdLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        AddHandler IdLabel.Click, AddressOf Me.IdLabel_Click
        '
        'ConTreeViewGlobal
        '
        Me.ConTreeViewGlobal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddTopLevel})
        Me.ConTreeViewGlobal.Name = "ConTreeViewGlobal"
        Me.ConTreeViewGlobal.Size = New System.Drawing.Size(191, 26)
        '
        'AddTopLevel
        '
        Me.AddTopLevel.Name = "AddTopLevel"
        Me.AddTopLevel.Size = New System.Drawing.Size(190, 22)
        Me.AddTopLevel.Text = "Add Top Level Category"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'bsCategoryTemplate
        '
        Me.bsCategoryTemplate.DataSource = GetType(QuaneRex.DAL.CategoryTemplate)
        '
        'CategoryBindingSource
        '
        Me.CategoryBindingSource.DataSource = GetType(QuaneRex.DAL.Category)
        '
        'SettingBindingSource
        '
        Me.SettingBindingSource.DataSource = GetType(QuaneRex.DAL.Setting)
        '
        'conMenuImageDelete
        '
        Me.conMenuImageDelete.AllowDrop = true
        Me.conMenuImageDelete.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolDelete})
        Me.conMenuImageDelete.Name = "conMenuImageDelete"
        Me.conMenuImageDelete.ShowImageMargin = false
        Me.conMenuImageDelete.ShowItemToolTips = false
        Me.conMenuImageDelete.Size = New System.Drawing.Size(114, 26)
        '
        'ToolDelete
        '
        Me.ToolDelete.Name = "ToolDelete"
        Me.ToolDelete.Size = New System.Drawing.Size(113, 22)
        Me.ToolDelete.Text = "Delete Image"
        '
        'lblWarn
        '
        Me.lblWarn.AutoSize = true
        Me.lblWarn.Location = New System.Drawing.Point(851, 26)
        Me.lblWarn.Name = "lblWarn"
        Me.lblWarn.Size = New System.Drawing.Size(47, 13)
        Me.lblWarn.TabIndex = 57
        Me.lblWarn.Text = "Warning"
        Me.lblWarn.Visible = false
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer1.Location = New System.Drawing.Point(1, 64)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        '
        '
        '
        Me.RadSplitContainer1.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.RadSplitContainer1.Size = New System.Drawing.Size(981, 462)
        Me.RadSplitContainer1.TabIndex = 50
        Me.RadSplitContainer1.TabStop = false
        Me.RadSplitContainer1.Text = "RadSplitContainer1"
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.tvCat)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        '
        '
        '
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.SplitPanel1.Size = New System.Drawing.Size(257, 462)
        Me.SplitPanel1.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(-0.2370166!, 0!)
        Me.SplitPanel1.SizeInfo.SplitterCorrection = New System.Drawing.Size(-214, 0)
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = false
        Me.SplitPanel1.Text = "SplitPanel1"
        '
        'tvCat
        '
        Me.tvCat.BackColor = System.Drawing.Color.White
        Me.tvCat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvCat.ContextMenuStrip = Me.ConTreeViewGlobal
        Me.tvCat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvCat.HideSelection = false
        Me.tvCat.LabelEdit = true
        Me.tvCat.Location = New System.Drawing.Point(0, 0)
        Me.tvCat.Name = "tvCat"
        Me.tvCat.Size = New System.Drawing.Size(257, 462)
        Me.tvCat.TabIndex = 3
        '
        'SplitPanel2
        '
        Me.SplitPanel2.AutoScroll = true
        Me.SplitPanel2.Controls.Add(Me.lblConfirm)
        Me.SplitPanel2.Controls.Add(Me.btnDelete)
        Me.SplitPanel2.Controls.Add(Me.btnSave)
        Me.SplitPanel2.Controls.Add(Me.RadButton1)
        Me.SplitPanel2.Controls.Add(Label3)
        Me.SplitPanel2.Controls.Add(Me.tmpSkuPictureBox)
        Me.SplitPanel2.Controls.Add(Me.txtAddImage)
        Me.SplitPanel2.Controls.Add(Me.catTemplateList)
        Me.SplitPanel2.Controls.Add(ShowOnHomePageLabel)
        Me.SplitPanel2.Controls.Add(SeNameLabel)
        Me.SplitPanel2.Controls.Add(Me.SeNameTextBox)
        Me.SplitPanel2.Controls.Add(PublishedLabel)
        Me.SplitPanel2.Controls.Add(Me.PublishedCheckBox)
        Me.SplitPanel2.Controls.Add(Me.ShowOnHomePageCheckBox)
        Me.SplitPanel2.Controls.Add(PriceRangesLabel)
        Me.SplitPanel2.Controls.Add(Me.PriceRangesTextBox)
        Me.SplitPanel2.Controls.Add(PictureIdLabel)
        Me.SplitPanel2.Controls.Add(Me.PictureIdTextBox)
        Me.SplitPanel2.Controls.Add(ParentCategoryIdLabel)
        Me.SplitPanel2.Controls.Add(Me.ParentCategoryIdTextBox)
        Me.SplitPanel2.Controls.Add(PageSizeOptionsLabel)
        Me.SplitPanel2.Controls.Add(Me.PageSizeOptionsTextBox)
        Me.SplitPanel2.Controls.Add(PageSizeLabel)
        Me.SplitPanel2.Controls.Add(Me.PageSizeTextBox)
        Me.SplitPanel2.Controls.Add(DisplayOrderLabel)
        Me.SplitPanel2.Controls.Add(Me.DisplayOrderTextBox)
        Me.SplitPanel2.Controls.Add(AllowCustomersToSelectPageSizeLabel)
        Me.SplitPanel2.Controls.Add(Me.AllowCustomersToSelectPageSizeCheckBox)
        Me.SplitPanel2.Controls.Add(CategoryTemplateIdLabel)
        Me.SplitPanel2.Controls.Add(DescriptionLabel)
        Me.SplitPanel2.Controls.Add(Me.DescriptionTextBox)
        Me.SplitPanel2.Controls.Add(MetaTitleLabel)
        Me.SplitPanel2.Controls.Add(Me.MetaTitleTextBox)
        Me.SplitPanel2.Controls.Add(MetaKeywordsLabel)
        Me.SplitPanel2.Controls.Add(Me.MetaKeywordsTextBox)
        Me.SplitPanel2.Controls.Add(MetaDescriptionLabel)
        Me.SplitPanel2.Controls.Add(Me.MetaDescriptionTextBox)
        Me.SplitPanel2.Controls.Add(NameLabel)
        Me.SplitPanel2.Controls.Add(Me.NameTextBox)
        Me.SplitPanel2.Controls.Add(IdLabel)
        Me.SplitPanel2.Controls.Add(Me.IdTextBox)
        Me.SplitPanel2.Location = New System.Drawing.Point(260, 0)
        Me.SplitPanel2.Name = "SplitPanel2"
        '
        '
        '
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.SplitPanel2.Size = New System.Drawing.Size(721, 462)
        Me.SplitPanel2.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.2370166!, 0!)
        Me.SplitPanel2.SizeInfo.SplitterCorrection = New System.Drawing.Size(214, 0)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = false
        Me.SplitPanel2.Text = "SplitPanel2"
        '
        'lblConfirm
        '
        Me.lblConfirm.AutoSize = true
        Me.lblConfirm.ForeColor = System.Drawing.Color.Maroon
        Me.lblConfirm.Location = New System.Drawing.Point(159, 5)
        Me.lblConfirm.Name = "lblConfirm"
        Me.lblConfirm.Size = New System.Drawing.Size(40, 13)
        Me.lblConfirm.TabIndex = 10007
        Me.lblConfirm.Text = "Label3"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(570, 76)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(127, 24)
        Me.btnDelete.TabIndex = 19
        Me.btnDelete.Text = "Delete"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(570, 44)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(127, 24)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Text = "Save Changes"
        '
        'RadButton1
        '
        Me.RadButton1.Location = New System.Drawing.Point(570, 11)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(127, 24)
        Me.RadButton1.TabIndex = 17
        Me.RadButton1.Text = "Clear All / Add"
        '
        'tmpSkuPictureBox
        '
        Me.tmpSkuPictureBox.Location = New System.Drawing.Point(178, 359)
        Me.tmpSkuPictureBox.Name = "tmpSkuPictureBox"
        Me.tmpSkuPictureBox.Size = New System.Drawing.Size(104, 77)
        Me.tmpSkuPictureBox.TabIndex = 10003
        Me.tmpSkuPictureBox.TabStop = false
        '
        'txtAddImage
        '
        Me.txtAddImage.AllowDrop = true
        Me.txtAddImage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtAddImage.ForeColor = System.Drawing.Color.SteelBlue
        Me.txtAddImage.Location = New System.Drawing.Point(176, 333)
        Me.txtAddImage.Name = "txtAddImage"
        Me.txtAddImage.Size = New System.Drawing.Size(106, 20)
        Me.txtAddImage.TabIndex = 12
        Me.txtAddImage.Text = "Drop Image Here"
        Me.txtAddImage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'catTemplateList
        '
        Me.catTemplateList.AutoCompleteDisplayMember = "Name"
        Me.catTemplateList.AutoCompleteValueMember = "Id"
        Me.catTemplateList.DataSource = Me.bsCategoryTemplate
        Me.catTemplateList.DisplayMember = "Name"
        Me.catTemplateList.DropDownAnimationEnabled = true
        Me.catTemplateList.Location = New System.Drawing.Point(176, 226)
        Me.catTemplateList.MaxDropDownItems = 0
        Me.catTemplateList.Name = "catTemplateList"
        Me.catTemplateList.ShowImageInEditorArea = true
        Me.catTemplateList.Size = New System.Drawing.Size(160, 20)
        Me.catTemplateList.TabIndex = 8
        Me.catTemplateList.Text = "RadDropDownList1"
        Me.catTemplateList.ValueMember = "Id"
        '
        'SeNameTextBox
        '
        Me.SeNameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "SeName", true))
        Me.SeNameTextBox.Location = New System.Drawing.Point(580, 416)
        Me.SeNameTextBox.Name = "SeNameTextBox"
        Me.SeNameTextBox.Size = New System.Drawing.Size(34, 20)
        Me.SeNameTextBox.TabIndex = 7
        Me.SeNameTextBox.Visible = false
        '
        'PublishedCheckBox
        '
        Me.PublishedCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", Me.CategoryBindingSource, "Published", true))
        Me.PublishedCheckBox.Location = New System.Drawing.Point(539, 6)
        Me.PublishedCheckBox.Name = "PublishedCheckBox"
        Me.PublishedCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.PublishedCheckBox.TabIndex = 0
        Me.PublishedCheckBox.UseVisualStyleBackColor = true
        '
        'ShowOnHomePageCheckBox
        '
        Me.ShowOnHomePageCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", Me.CategoryBindingSource, "ShowOnHomePage", true))
        Me.ShowOnHomePageCheckBox.Location = New System.Drawing.Point(539, 26)
        Me.ShowOnHomePageCheckBox.Name = "ShowOnHomePageCheckBox"
        Me.ShowOnHomePageCheckBox.Size = New System.Drawing.Size(104, 24)
        Me.ShowOnHomePageCheckBox.TabIndex = 1
        Me.ShowOnHomePageCheckBox.UseVisualStyleBackColor = true
        '
        'PriceRangesTextBox
        '
        Me.PriceRangesTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "PriceRanges", true))
        Me.PriceRangesTextBox.Location = New System.Drawing.Point(177, 304)
        Me.PriceRangesTextBox.Name = "PriceRangesTextBox"
        Me.PriceRangesTextBox.Size = New System.Drawing.Size(105, 20)
        Me.PriceRangesTextBox.TabIndex = 11
        '
        'PictureIdTextBox
        '
        Me.PictureIdTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "PictureId", true))
        Me.PictureIdTextBox.Location = New System.Drawing.Point(483, 327)
        Me.PictureIdTextBox.Name = "PictureIdTextBox"
        Me.PictureIdTextBox.Size = New System.Drawing.Size(100, 20)
        Me.PictureIdTextBox.TabIndex = 16
        Me.PictureIdTextBox.Visible = false
        '
        'ParentCategoryIdTextBox
        '
        Me.ParentCategoryIdTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "ParentCategoryId", true))
        Me.ParentCategoryIdTextBox.Location = New System.Drawing.Point(178, 252)
        Me.ParentCategoryIdTextBox.Name = "ParentCategoryIdTextBox"
        Me.ParentCategoryIdTextBox.Size = New System.Drawing.Size(104, 20)
        Me.ParentCategoryIdTextBox.TabIndex = 9
        '
        'PageSizeOptionsTextBox
        '
        Me.PageSizeOptionsTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "PageSizeOptions", true))
        Me.PageSizeOptionsTextBox.Location = New System.Drawing.Point(483, 273)
        Me.PageSizeOptionsTextBox.Name = "PageSizeOptionsTextBox"
        Me.PageSizeOptionsTextBox.Size = New System.Drawing.Size(100, 20)
        Me.PageSizeOptionsTextBox.TabIndex = 15
        '
        'PageSizeTextBox
        '
        Me.PageSizeTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "PageSize", true))
        Me.PageSizeTextBox.Location = New System.Drawing.Point(483, 248)
        Me.PageSizeTextBox.Name = "PageSizeTextBox"
        Me.PageSizeTextBox.Size = New System.Drawing.Size(100, 20)
        Me.PageSizeTextBox.TabIndex = 14
        '
        'DisplayOrderTextBox
        '
        Me.DisplayOrderTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "DisplayOrder", true))
        Me.DisplayOrderTextBox.Location = New System.Drawing.Point(178, 278)
        Me.DisplayOrderTextBox.Name = "DisplayOrderTextBox"
        Me.DisplayOrderTextBox.Size = New System.Drawing.Size(104, 20)
        Me.DisplayOrderTextBox.TabIndex = 10
        '
        'AllowCustomersToSelectPageSizeCheckBox
        '
        Me.AllowCustomersToSelectPageSizeCheckBox.DataBindings.Add(New System.Windows.Forms.Binding("CheckState", Me.CategoryBindingSource, "AllowCustomersToSelectPageSize", true))
        Me.AllowCustomersToSelectPageSizeCheckBox.Location = New System.Drawing.Point(571, 224)
        Me.AllowCustomersToSelectPageSizeCheckBox.Name = "AllowCustomersToSelectPageSizeCheckBox"
        Me.AllowCustomersToSelectPageSizeCheckBox.Size = New System.Drawing.Size(31, 24)
        Me.AllowCustomersToSelectPageSizeCheckBox.TabIndex = 13
        Me.AllowCustomersToSelectPageSizeCheckBox.UseVisualStyleBackColor = true
        '
        'DescriptionTextBox
        '
        Me.DescriptionTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "Description", true))
        Me.DescriptionTextBox.Location = New System.Drawing.Point(179, 79)
        Me.DescriptionTextBox.Name = "DescriptionTextBox"
        Me.DescriptionTextBox.Size = New System.Drawing.Size(381, 20)
        Me.DescriptionTextBox.TabIndex = 3
        '
        'MetaTitleTextBox
        '
        Me.MetaTitleTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "MetaTitle", true))
        Me.MetaTitleTextBox.Location = New System.Drawing.Point(178, 165)
        Me.MetaTitleTextBox.Name = "MetaTitleTextBox"
        Me.MetaTitleTextBox.Size = New System.Drawing.Size(381, 20)
        Me.MetaTitleTextBox.TabIndex = 6
        '
        'MetaKeywordsTextBox
        '
        Me.MetaKeywordsTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "MetaKeywords", true))
        Me.MetaKeywordsTextBox.Location = New System.Drawing.Point(178, 139)
        Me.MetaKeywordsTextBox.Name = "MetaKeywordsTextBox"
        Me.MetaKeywordsTextBox.Size = New System.Drawing.Size(381, 20)
        Me.MetaKeywordsTextBox.TabIndex = 5
        '
        'MetaDescriptionTextBox
        '
        Me.MetaDescriptionTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "MetaDescription", true))
        Me.MetaDescriptionTextBox.Location = New System.Drawing.Point(178, 115)
        Me.MetaDescriptionTextBox.Name = "MetaDescriptionTextBox"
        Me.MetaDescriptionTextBox.Size = New System.Drawing.Size(381, 20)
        Me.MetaDescriptionTextBox.TabIndex = 4
        '
        'NameTextBox
        '
        Me.NameTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "Name", true))
        Me.NameTextBox.Location = New System.Drawing.Point(178, 53)
        Me.NameTextBox.Name = "NameTextBox"
        Me.NameTextBox.Size = New System.Drawing.Size(381, 20)
        Me.NameTextBox.TabIndex = 2
        '
        'IdTextBox
        '
        Me.IdTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IdTextBox.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.CategoryBindingSource, "Id", true))
        Me.IdTextBox.Enabled = false
        Me.IdTextBox.Location = New System.Drawing.Point(177, 24)
        Me.IdTextBox.Name = "IdTextBox"
        Me.IdTextBox.Size = New System.Drawing.Size(66, 20)
        Me.IdTextBox.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label15.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.Location = New System.Drawing.Point(4, 9)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(225, 26)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Category  Maintenance"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(3, 555)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(547, 13)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Add a subcategory by first selecting its parent, then right click to add a subcat"& _ 
            "egory or delete the selected category"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(4, 538)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(517, 13)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Add a new top level category by right clicking below the category list and select"& _ 
            "ing 'Add Top Level Category'"
        '
        'lblDBDisplayOrder
        '
        Me.lblDBDisplayOrder.Location = New System.Drawing.Point(738, 33)
        Me.lblDBDisplayOrder.Name = "lblDBDisplayOrder"
        Me.lblDBDisplayOrder.Size = New System.Drawing.Size(90, 13)
        Me.lblDBDisplayOrder.TabIndex = 44
        Me.lblDBDisplayOrder.Text = "lblDBDisplayorder"
        Me.lblDBDisplayOrder.Visible = false
        '
        'lblPID
        '
        Me.lblPID.Location = New System.Drawing.Point(648, 33)
        Me.lblPID.Name = "lblPID"
        Me.lblPID.Size = New System.Drawing.Size(35, 13)
        Me.lblPID.TabIndex = 42
        Me.lblPID.Text = "lblPID"
        Me.lblPID.Visible = false
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Category List"
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.AliceBlue
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRefresh.Location = New System.Drawing.Point(137, 38)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(75, 23)
        Me.btnRefresh.TabIndex = 46
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = false
        '
        'noP_Categories
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.ClientSize = New System.Drawing.Size(983, 586)
        Me.Controls.Add(Me.lblWarn)
        Me.Controls.Add(Me.RadSplitContainer1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblDBDisplayOrder)
        Me.Controls.Add(Me.lblPID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnRefresh)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "noP_Categories"
        Me.ConTreeViewGlobal.ResumeLayout(false)
        CType(Me.bsCategoryTemplate,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.CategoryBindingSource,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.SettingBindingSource,System.ComponentModel.ISupportInitialize).EndInit
        Me.conMenuImageDelete.ResumeLayout(false)
        CType(Me.RadSplitContainer1,System.ComponentModel.ISupportInitialize).EndInit
        Me.RadSplitContainer1.ResumeLayout(false)
        CType(Me.SplitPanel1,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitPanel1.ResumeLayout(false)
        CType(Me.SplitPanel2,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitPanel2.ResumeLayout(false)
        Me.SplitPanel2.PerformLayout
        CType(Me.btnDelete,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btnSave,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.RadButton1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.tmpSkuPictureBox,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.catTemplateList,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblPID As System.Windows.Forms.Label
    Friend WithEvents lblDBDisplayOrder As System.Windows.Forms.Label
    Friend WithEvents tvCat As System.Windows.Forms.TreeView
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConTreeViewGlobal As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddTopLevel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RadSplitContainer1 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SettingBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ShowOnHomePageCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents CategoryBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SeNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PublishedCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PriceRangesTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PictureIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ParentCategoryIdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PageSizeOptionsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents PageSizeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DisplayOrderTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AllowCustomersToSelectPageSizeCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MetaTitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MetaKeywordsTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MetaDescriptionTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents IdTextBox As System.Windows.Forms.TextBox
    Friend WithEvents catTemplateList As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents bsCategoryTemplate As System.Windows.Forms.BindingSource
    Friend WithEvents tmpSkuPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents txtAddImage As System.Windows.Forms.TextBox
    Friend WithEvents conMenuImageDelete As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDelete As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblConfirm As System.Windows.Forms.Label
    Friend WithEvents lblWarn As System.Windows.Forms.Label
End Class
