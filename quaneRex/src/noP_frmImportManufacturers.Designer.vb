<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_frmImportManufacturers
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
        Me.components = New System.ComponentModel.Container
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn12 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn13 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Dim GridViewTextBoxColumn14 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn
        Me.ConTreeViewGlobal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddTopLevel = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.btnPreviewBrowser = New Telerik.WinControls.UI.RadButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.txtImport = New System.Windows.Forms.TextBox
        Me.RadSplitContainer2 = New Telerik.WinControls.UI.RadSplitContainer
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel
        Me.gv1 = New Telerik.WinControls.UI.RadGridView
        Me.btnPreview = New Telerik.WinControls.UI.RadButton
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel
        Me.gvHiddenTemplate = New Telerik.WinControls.UI.RadGridView
        Me.btnLoad = New Telerik.WinControls.UI.RadButton
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.chkMans = New System.Windows.Forms.CheckBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnGenerate = New Telerik.WinControls.UI.RadButton
        Me.ConTreeViewGlobal.SuspendLayout()
        CType(Me.btnPreviewBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadSplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer2.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gv1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        CType(Me.gvHiddenTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvHiddenTemplate.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnGenerate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.FileName = "QuaneRexManufacturers.txt"
        '
        'btnPreviewBrowser
        '
        Me.btnPreviewBrowser.Location = New System.Drawing.Point(561, 42)
        Me.btnPreviewBrowser.Name = "btnPreviewBrowser"
        Me.btnPreviewBrowser.Size = New System.Drawing.Size(130, 21)
        Me.btnPreviewBrowser.TabIndex = 99
        Me.btnPreviewBrowser.Text = "Browse"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(7, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(191, 13)
        Me.Label10.TabIndex = 97
        Me.Label10.Text = "Excel Spreadsheet (.xls, .xlsx ) to Load:"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.Location = New System.Drawing.Point(5, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(194, 26)
        Me.Label13.TabIndex = 98
        Me.Label13.Text = "Excel File Selection"
        '
        'txtImport
        '
        Me.txtImport.Location = New System.Drawing.Point(6, 43)
        Me.txtImport.Name = "txtImport"
        Me.txtImport.Size = New System.Drawing.Size(548, 20)
        Me.txtImport.TabIndex = 96
        '
        'RadSplitContainer2
        '
        Me.RadSplitContainer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RadSplitContainer2.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer2.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer2.Location = New System.Drawing.Point(0, 113)
        Me.RadSplitContainer2.Name = "RadSplitContainer2"
        Me.RadSplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '
        '
        Me.RadSplitContainer2.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.RadSplitContainer2.Size = New System.Drawing.Size(944, 498)
        Me.RadSplitContainer2.TabIndex = 51
        Me.RadSplitContainer2.TabStop = False
        Me.RadSplitContainer2.Text = "RadSplitContainer2"
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.gv1)
        Me.SplitPanel1.Controls.Add(Me.btnPreview)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        '
        '
        '
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.SplitPanel1.Size = New System.Drawing.Size(944, 248)
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.Text = "SplitPanel1"
        '
        'gv1
        '
        Me.gv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gv1.Location = New System.Drawing.Point(0, 34)
        '
        '
        '
        Me.gv1.MasterTemplate.AllowAddNewRow = False
        Me.gv1.MasterTemplate.AllowDeleteRow = False
        Me.gv1.MasterTemplate.AllowDragToGroup = False
        Me.gv1.MasterTemplate.AllowEditRow = False
        Me.gv1.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.gv1.Name = "gv1"
        Me.gv1.ShowGroupPanel = False
        Me.gv1.ShowNoDataText = False
        Me.gv1.Size = New System.Drawing.Size(941, 211)
        Me.gv1.TabIndex = 2
        Me.gv1.Text = "RadGridView1"
        '
        'btnPreview
        '
        Me.btnPreview.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.btnPreview.Location = New System.Drawing.Point(6, 6)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(130, 22)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "Preview"
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.gvHiddenTemplate)
        Me.SplitPanel2.Controls.Add(Me.btnLoad)
        Me.SplitPanel2.Controls.Add(Me.ListView1)
        Me.SplitPanel2.Controls.Add(Me.chkMans)
        Me.SplitPanel2.Location = New System.Drawing.Point(0, 251)
        Me.SplitPanel2.Name = "SplitPanel2"
        '
        '
        '
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.SplitPanel2.Size = New System.Drawing.Size(944, 247)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.Text = "SplitPanel2"
        '
        'gvHiddenTemplate
        '
        Me.gvHiddenTemplate.Location = New System.Drawing.Point(48, 60)
        '
        '
        '
        Me.gvHiddenTemplate.MasterTemplate.AutoGenerateColumns = False
        GridViewTextBoxColumn1.Expression = """True"""
        GridViewTextBoxColumn1.FormatString = ""
        GridViewTextBoxColumn1.HeaderText = "ProcessThis"
        GridViewTextBoxColumn1.Name = "ProcessThis"
        GridViewTextBoxColumn2.FieldName = "Name"
        GridViewTextBoxColumn2.FormatString = ""
        GridViewTextBoxColumn2.HeaderText = "Name"
        GridViewTextBoxColumn2.Name = "column1"
        GridViewTextBoxColumn3.FieldName = "Description"
        GridViewTextBoxColumn3.FormatString = ""
        GridViewTextBoxColumn3.HeaderText = "Description"
        GridViewTextBoxColumn3.Name = "column4"
        GridViewTextBoxColumn4.FieldName = "MetaDescription"
        GridViewTextBoxColumn4.FormatString = ""
        GridViewTextBoxColumn4.HeaderText = "MetaDescription"
        GridViewTextBoxColumn4.Name = "MetaDescription"
        GridViewTextBoxColumn5.FieldName = "MetaKeywords"
        GridViewTextBoxColumn5.FormatString = ""
        GridViewTextBoxColumn5.HeaderText = "MetaKeywords"
        GridViewTextBoxColumn5.Name = "MetaKeywords"
        GridViewTextBoxColumn6.FieldName = "MetaTitle"
        GridViewTextBoxColumn6.FormatString = ""
        GridViewTextBoxColumn6.HeaderText = "MetaTitle"
        GridViewTextBoxColumn6.Name = "MetaTitle"
        GridViewTextBoxColumn7.FieldName = "ManufacturerTemplateId"
        GridViewTextBoxColumn7.FormatString = ""
        GridViewTextBoxColumn7.HeaderText = "ManufacturerTemplateId"
        GridViewTextBoxColumn7.Name = "ManufacturerTemplateId"
        GridViewTextBoxColumn8.FieldName = "AllowCustomersToSelectPageSize"
        GridViewTextBoxColumn8.FormatString = ""
        GridViewTextBoxColumn8.HeaderText = "AllowCustomersToSelectPageSize"
        GridViewTextBoxColumn8.Name = "column2"
        GridViewTextBoxColumn9.FieldName = "PageSize"
        GridViewTextBoxColumn9.FormatString = ""
        GridViewTextBoxColumn9.HeaderText = "PageSize"
        GridViewTextBoxColumn9.Name = "PageSize"
        GridViewTextBoxColumn10.FieldName = "PageSizeOptions"
        GridViewTextBoxColumn10.FormatString = ""
        GridViewTextBoxColumn10.HeaderText = "PageSizeOptions"
        GridViewTextBoxColumn10.Name = "PageSizeOptions"
        GridViewTextBoxColumn11.FieldName = "PriceRanges"
        GridViewTextBoxColumn11.FormatString = ""
        GridViewTextBoxColumn11.HeaderText = "PriceRanges"
        GridViewTextBoxColumn11.Name = "PriceRanges"
        GridViewTextBoxColumn12.FieldName = "DisplayOrder"
        GridViewTextBoxColumn12.FormatString = ""
        GridViewTextBoxColumn12.HeaderText = "DisplayOrder"
        GridViewTextBoxColumn12.Name = "column5"
        GridViewTextBoxColumn13.FieldName = "Deleted"
        GridViewTextBoxColumn13.FormatString = ""
        GridViewTextBoxColumn13.HeaderText = "Deleted"
        GridViewTextBoxColumn13.Name = "column3"
        GridViewTextBoxColumn14.FieldName = "Published"
        GridViewTextBoxColumn14.FormatString = ""
        GridViewTextBoxColumn14.HeaderText = "Published"
        GridViewTextBoxColumn14.Name = "Published"
        Me.gvHiddenTemplate.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn11, GridViewTextBoxColumn12, GridViewTextBoxColumn13, GridViewTextBoxColumn14})
        Me.gvHiddenTemplate.Name = "gvHiddenTemplate"
        Me.gvHiddenTemplate.Size = New System.Drawing.Size(839, 151)
        Me.gvHiddenTemplate.TabIndex = 89
        Me.gvHiddenTemplate.Text = "gvHiddenTemplate"
        Me.gvHiddenTemplate.Visible = False
        '
        'btnLoad
        '
        Me.btnLoad.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.btnLoad.Location = New System.Drawing.Point(6, 5)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(207, 22)
        Me.btnLoad.TabIndex = 88
        Me.btnLoad.Text = "Load Tier Prices Data"
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.AutoArrange = False
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.Location = New System.Drawing.Point(3, 31)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(941, 216)
        Me.ListView1.TabIndex = 87
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'chkMans
        '
        Me.chkMans.BackColor = System.Drawing.Color.Transparent
        Me.chkMans.Checked = True
        Me.chkMans.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMans.Location = New System.Drawing.Point(230, 10)
        Me.chkMans.Name = "chkMans"
        Me.chkMans.Size = New System.Drawing.Size(269, 17)
        Me.chkMans.TabIndex = 86
        Me.chkMans.Text = "Run Test (validation only, no updates are done)"
        Me.chkMans.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label15.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.Location = New System.Drawing.Point(5, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(413, 26)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Import Manufacturers From Excel"
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(721, 42)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(189, 21)
        Me.btnGenerate.TabIndex = 100
        Me.btnGenerate.Text = "Generate Template Using My Data"
        '
        'noP_frmImportManufacturers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(946, 612)
        Me.Controls.Add(Me.btnPreviewBrowser)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtImport)
        Me.Controls.Add(Me.RadSplitContainer2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnGenerate)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "noP_frmImportManufacturers"
        Me.ConTreeViewGlobal.ResumeLayout(False)
        CType(Me.btnPreviewBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadSplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer2.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        CType(Me.gv1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        CType(Me.gvHiddenTemplate.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvHiddenTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnGenerate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ConTreeViewGlobal As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents AddTopLevel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents RadSplitContainer2 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents btnPreview As Telerik.WinControls.UI.RadButton
    Friend WithEvents chkMans As System.Windows.Forms.CheckBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents btnLoad As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnGenerate As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnPreviewBrowser As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtImport As System.Windows.Forms.TextBox
    Friend WithEvents gvHiddenTemplate As Telerik.WinControls.UI.RadGridView
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents gv1 As Telerik.WinControls.UI.RadGridView
End Class
