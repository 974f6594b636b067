Partial Class frmProductAttrStock
    Inherits quaneRex.frmCommon

    'Recreated layout: frmProductAttrStock.Designer.vb declares these controls but held no InitializeComponent.
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim colSKU As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim colPrice As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim colName As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim colDescription As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim colProductVariantId As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Me.Office2007SilverTheme1 = New Telerik.WinControls.Themes.Office2007SilverTheme()
        Me.Office2010BlueTheme1 = New Telerik.WinControls.Themes.Office2010BlueTheme()
        Me.Nop_ProductBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Nop_ProductVariantBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.conMenuImageDelete2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menuitem2delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.conMenuImageDelete = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDownload = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileSampleDownload = New System.Windows.Forms.OpenFileDialog()
        Me.GridViewTemplate1 = New Telerik.WinControls.UI.GridViewTemplate()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbSearchBy = New System.Windows.Forms.ComboBox()
        Me.txtSearchBy = New System.Windows.Forms.TextBox()
        Me.cmbSearchCriteria = New System.Windows.Forms.ComboBox()
        Me.btnGetProducts = New System.Windows.Forms.Button()
        Me.chkDeletedOnly = New System.Windows.Forms.CheckBox()
        Me.gvProducts = New Telerik.WinControls.UI.RadGridView()
        Me.btnShowAll = New System.Windows.Forms.Button()
        Me.btnStock = New System.Windows.Forms.Button()
        Me.hdnproductId = New System.Windows.Forms.Label()
        Me.hdnProductVariantid = New System.Windows.Forms.Label()
        Me.gvAttr = New Telerik.WinControls.UI.RadGridView()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvProducts.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAttr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAttr.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.conMenuImageDelete2.SuspendLayout()
        Me.conMenuImageDelete.SuspendLayout()
        Me.RadSplitContainer1.SuspendLayout()
        Me.SplitPanel1.SuspendLayout()
        Me.SplitPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Office2007SilverTheme1
        '
        '
        'Office2010BlueTheme1
        '
        '
        'Nop_ProductBindingSource
        '
        '
        'Nop_ProductVariantBindingSource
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
        '
        'OpenFileSampleDownload
        '
        '
        'GridViewTemplate1
        '
        colSKU.HeaderText = "SKU"
        colSKU.Name = "SKU"
        colPrice.HeaderText = "Price"
        colPrice.Name = "Price"
        colName.HeaderText = "Name"
        colName.Name = "Name"
        colDescription.HeaderText = "Description"
        colDescription.Name = "Description"
        colProductVariantId.HeaderText = "ProductVariantId"
        colProductVariantId.Name = "ProductVariantId"
        colProductVariantId.IsVisible = False
        Me.GridViewTemplate1.AllowAddNewRow = False
        Me.GridViewTemplate1.AllowDeleteRow = False
        Me.GridViewTemplate1.AllowEditRow = False
        Me.GridViewTemplate1.AutoGenerateColumns = False
        Me.GridViewTemplate1.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {colSKU, colPrice, colName, colDescription, colProductVariantId})
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(8, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(400, 26)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Product Attribute Stock"
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(420, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 30)
        Me.PictureBox1.TabIndex = 1
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer1.Location = New System.Drawing.Point(0, 40)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        Me.RadSplitContainer1.Size = New System.Drawing.Size(1200, 660)
        Me.RadSplitContainer1.TabIndex = 2
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.Label6)
        Me.SplitPanel1.Controls.Add(Me.cmbSearchBy)
        Me.SplitPanel1.Controls.Add(Me.txtSearchBy)
        Me.SplitPanel1.Controls.Add(Me.cmbSearchCriteria)
        Me.SplitPanel1.Controls.Add(Me.btnGetProducts)
        Me.SplitPanel1.Controls.Add(Me.chkDeletedOnly)
        Me.SplitPanel1.Controls.Add(Me.gvProducts)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        Me.SplitPanel1.Size = New System.Drawing.Size(400, 660)
        Me.SplitPanel1.TabIndex = 0
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.btnShowAll)
        Me.SplitPanel2.Controls.Add(Me.btnStock)
        Me.SplitPanel2.Controls.Add(Me.hdnproductId)
        Me.SplitPanel2.Controls.Add(Me.hdnProductVariantid)
        Me.SplitPanel2.Controls.Add(Me.gvAttr)
        Me.SplitPanel2.Location = New System.Drawing.Point(404, 0)
        Me.SplitPanel2.Name = "SplitPanel2"
        Me.SplitPanel2.Size = New System.Drawing.Size(796, 660)
        Me.SplitPanel2.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Search By"
        '
        'cmbSearchBy
        '
        Me.cmbSearchBy.Location = New System.Drawing.Point(70, 6)
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.cmbSearchBy.Size = New System.Drawing.Size(180, 21)
        Me.cmbSearchBy.TabIndex = 1
        Me.cmbSearchBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'txtSearchBy
        '
        Me.txtSearchBy.Location = New System.Drawing.Point(70, 32)
        Me.txtSearchBy.Name = "txtSearchBy"
        Me.txtSearchBy.Size = New System.Drawing.Size(180, 20)
        Me.txtSearchBy.TabIndex = 2
        '
        'cmbSearchCriteria
        '
        Me.cmbSearchCriteria.Location = New System.Drawing.Point(70, 32)
        Me.cmbSearchCriteria.Name = "cmbSearchCriteria"
        Me.cmbSearchCriteria.Size = New System.Drawing.Size(180, 21)
        Me.cmbSearchCriteria.TabIndex = 3
        Me.cmbSearchCriteria.Visible = False
        Me.cmbSearchCriteria.DropDownWidth = 300
        '
        'btnGetProducts
        '
        Me.btnGetProducts.Location = New System.Drawing.Point(258, 30)
        Me.btnGetProducts.Name = "btnGetProducts"
        Me.btnGetProducts.Size = New System.Drawing.Size(100, 24)
        Me.btnGetProducts.TabIndex = 4
        Me.btnGetProducts.Text = "Get Products"
        '
        'chkDeletedOnly
        '
        Me.chkDeletedOnly.Location = New System.Drawing.Point(70, 58)
        Me.chkDeletedOnly.Name = "chkDeletedOnly"
        Me.chkDeletedOnly.Size = New System.Drawing.Size(180, 20)
        Me.chkDeletedOnly.TabIndex = 5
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
        Me.gvProducts.MasterTemplate.Templates.AddRange(New Telerik.WinControls.UI.GridViewTemplate() {Me.GridViewTemplate1})
        Me.gvProducts.Location = New System.Drawing.Point(4, 84)
        Me.gvProducts.Name = "gvProducts"
        Me.gvProducts.Size = New System.Drawing.Size(392, 572)
        Me.gvProducts.TabIndex = 6
        '
        'btnShowAll
        '
        Me.btnShowAll.Location = New System.Drawing.Point(4, 6)
        Me.btnShowAll.Name = "btnShowAll"
        Me.btnShowAll.Size = New System.Drawing.Size(100, 24)
        Me.btnShowAll.TabIndex = 0
        Me.btnShowAll.Text = "Show All"
        '
        'btnStock
        '
        Me.btnStock.Location = New System.Drawing.Point(110, 6)
        Me.btnStock.Name = "btnStock"
        Me.btnStock.Size = New System.Drawing.Size(100, 24)
        Me.btnStock.TabIndex = 1
        Me.btnStock.Text = "Refresh Stock"
        '
        'hdnproductId
        '
        Me.hdnproductId.Location = New System.Drawing.Point(220, 11)
        Me.hdnproductId.Name = "hdnproductId"
        Me.hdnproductId.Size = New System.Drawing.Size(50, 13)
        Me.hdnproductId.TabIndex = 2
        Me.hdnproductId.Visible = False
        '
        'hdnProductVariantid
        '
        Me.hdnProductVariantid.Location = New System.Drawing.Point(280, 11)
        Me.hdnProductVariantid.Name = "hdnProductVariantid"
        Me.hdnProductVariantid.Size = New System.Drawing.Size(50, 13)
        Me.hdnProductVariantid.TabIndex = 3
        Me.hdnProductVariantid.Visible = False
        '
        'gvAttr
        '
        Me.gvAttr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvAttr.MasterTemplate.AllowAddNewRow = False
        Me.gvAttr.MasterTemplate.AllowDeleteRow = False
        Me.gvAttr.Location = New System.Drawing.Point(4, 36)
        Me.gvAttr.Name = "gvAttr"
        Me.gvAttr.Size = New System.Drawing.Size(788, 620)
        Me.gvAttr.TabIndex = 4
        '
        'frmProductAttrStock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 700)
        Me.Text = "Product Attribute Stock"
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.RadSplitContainer1)
        Me.Name = "frmProductAttrStock"
        CType(Me.gvAttr.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAttr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvProducts.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvProducts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        Me.SplitPanel1.ResumeLayout(False)
        Me.RadSplitContainer1.ResumeLayout(False)
        Me.conMenuImageDelete.ResumeLayout(False)
        Me.conMenuImageDelete2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
