Partial Class frmImportXLSNew
    Inherits quaneRex.frmCommon

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Office2007SilverTheme1 = New Telerik.WinControls.Themes.Office2007SilverTheme()
        Me.Windows7Theme1 = New Telerik.WinControls.Themes.Windows7Theme()
        Me.TelerikMetroTheme1 = New Telerik.WinControls.Themes.TelerikMetroTheme()
        Me.Office2010BlueTheme1 = New Telerik.WinControls.Themes.Office2010BlueTheme()
        Me.lblInfo = New Telerik.WinControls.UI.RadLabel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnGenerate = New Telerik.WinControls.UI.RadButton()
        Me.btnPreviewBrowser = New Telerik.WinControls.UI.RadButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtImport = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadPageView1 = New Telerik.WinControls.UI.RadPageView()
        Me.pgPreviewFile = New Telerik.WinControls.UI.RadPageViewPage()
        Me.btnPreview = New System.Windows.Forms.Button()
        Me.radGridPreview = New Telerik.WinControls.UI.RadGridView()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.pgLoadProducts = New Telerik.WinControls.UI.RadPageViewPage()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SmoothProgressBar1 = New usrSmoothProgressbar.SmoothProgressBar()
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.chkOnlyShowErrors = New System.Windows.Forms.CheckBox()
        Me.chkRunTest = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnProductClear = New System.Windows.Forms.Button()
        Me.btnProductViewResults = New System.Windows.Forms.Button()
        Me.btnProductImport = New System.Windows.Forms.Button()
        Me.pgLoadAttributes = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SplitContainerattr1of3 = New System.Windows.Forms.SplitContainer()
        Me.gvAttr1 = New Telerik.WinControls.UI.RadGridView()
        Me.btnAttr1Preview = New System.Windows.Forms.Button()
        Me.btnAttr1Load = New System.Windows.Forms.Button()
        Me.chkAttr1 = New System.Windows.Forms.CheckBox()
        Me.ListViewAttr1 = New System.Windows.Forms.ListView()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pgAttrProducts = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SplitContainerAttr2of3 = New System.Windows.Forms.SplitContainer()
        Me.gvAttr2 = New Telerik.WinControls.UI.RadGridView()
        Me.btnAttr2Preview = New System.Windows.Forms.Button()
        Me.btnAttr2Load = New System.Windows.Forms.Button()
        Me.chkAttr2 = New System.Windows.Forms.CheckBox()
        Me.ListViewAttr2 = New System.Windows.Forms.ListView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.pgAttrDetails = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SplitContainerattr3of3 = New System.Windows.Forms.SplitContainer()
        Me.gvAttr3 = New Telerik.WinControls.UI.RadGridView()
        Me.btnAttr3Preview = New System.Windows.Forms.Button()
        Me.btnAttr3Load = New System.Windows.Forms.Button()
        Me.chkAttr3 = New System.Windows.Forms.CheckBox()
        Me.ListViewAttr3 = New System.Windows.Forms.ListView()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pgSpecifications = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SplitContainerSpec1of3 = New System.Windows.Forms.SplitContainer()
        Me.gvspec1 = New Telerik.WinControls.UI.RadGridView()
        Me.btnSpec1Preview = New System.Windows.Forms.Button()
        Me.btnspec1Load = New System.Windows.Forms.Button()
        Me.chkspec1load = New System.Windows.Forms.CheckBox()
        Me.ListViewspec1 = New System.Windows.Forms.ListView()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.pgSpecDetails = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SplitContainerSpec2of3 = New System.Windows.Forms.SplitContainer()
        Me.btnspecpreview2 = New System.Windows.Forms.Button()
        Me.gvspec2 = New Telerik.WinControls.UI.RadGridView()
        Me.btnspec2load = New System.Windows.Forms.Button()
        Me.chkspec2 = New System.Windows.Forms.CheckBox()
        Me.ListViewspec2 = New System.Windows.Forms.ListView()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.pgSpecProducts = New Telerik.WinControls.UI.RadPageViewPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.gvspec3 = New Telerik.WinControls.UI.RadGridView()
        Me.btnSpec3Preview = New System.Windows.Forms.Button()
        Me.RadGridView1 = New Telerik.WinControls.UI.RadGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnspec3load = New System.Windows.Forms.Button()
        Me.chkspec3 = New System.Windows.Forms.CheckBox()
        Me.ListViewSpec3 = New System.Windows.Forms.ListView()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.ListView2 = New System.Windows.Forms.ListView()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.lblInfo.SuspendLayout()
        CType(Me.btnGenerate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPreviewBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPageView1.SuspendLayout()
        Me.pgPreviewFile.SuspendLayout()
        CType(Me.radGridPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.radGridPreview.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgLoadProducts.SuspendLayout()
        Me.pgLoadAttributes.SuspendLayout()
        CType(Me.SplitContainerattr1of3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerattr1of3.Panel1.SuspendLayout()
        Me.SplitContainerattr1of3.Panel2.SuspendLayout()
        Me.SplitContainerattr1of3.SuspendLayout()
        CType(Me.gvAttr1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAttr1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgAttrProducts.SuspendLayout()
        CType(Me.SplitContainerAttr2of3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerAttr2of3.Panel1.SuspendLayout()
        Me.SplitContainerAttr2of3.Panel2.SuspendLayout()
        Me.SplitContainerAttr2of3.SuspendLayout()
        CType(Me.gvAttr2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAttr2.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgAttrDetails.SuspendLayout()
        CType(Me.SplitContainerattr3of3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerattr3of3.Panel1.SuspendLayout()
        Me.SplitContainerattr3of3.Panel2.SuspendLayout()
        Me.SplitContainerattr3of3.SuspendLayout()
        CType(Me.gvAttr3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAttr3.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgSpecifications.SuspendLayout()
        CType(Me.SplitContainerSpec1of3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerSpec1of3.Panel1.SuspendLayout()
        Me.SplitContainerSpec1of3.Panel2.SuspendLayout()
        Me.SplitContainerSpec1of3.SuspendLayout()
        CType(Me.gvspec1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvspec1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgSpecDetails.SuspendLayout()
        CType(Me.SplitContainerSpec2of3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerSpec2of3.Panel1.SuspendLayout()
        Me.SplitContainerSpec2of3.Panel2.SuspendLayout()
        Me.SplitContainerSpec2of3.SuspendLayout()
        CType(Me.gvspec2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvspec2.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pgSpecProducts.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.gvspec3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvspec3.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Office2007SilverTheme1
        '
        '
        'Windows7Theme1
        '
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblInfo.Controls.Add(Me.Button2)
        Me.lblInfo.Location = New System.Drawing.Point(278, 9)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(662, 40)
        Me.lblInfo.TabIndex = 102
        Me.lblInfo.Text = "RadLabel1"
        Me.lblInfo.ThemeName = "ControlDefault"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(457, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 0
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(796, 57)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(130, 21)
        Me.btnGenerate.TabIndex = 101
        Me.btnGenerate.Text = "View Excel Template"
        '
        'btnPreviewBrowser
        '
        Me.btnPreviewBrowser.Location = New System.Drawing.Point(568, 56)
        Me.btnPreviewBrowser.Name = "btnPreviewBrowser"
        Me.btnPreviewBrowser.Size = New System.Drawing.Size(130, 21)
        Me.btnPreviewBrowser.TabIndex = 100
        Me.btnPreviewBrowser.Text = "Browse"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(14, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(191, 13)
        Me.Label10.TabIndex = 98
        Me.Label10.Text = "Excel Spreadsheet (.xls, .xlsx ) to Load:"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.Location = New System.Drawing.Point(12, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(194, 26)
        Me.Label13.TabIndex = 99
        Me.Label13.Text = "Excel File Selection"
        '
        'txtImport
        '
        Me.txtImport.Location = New System.Drawing.Point(13, 57)
        Me.txtImport.Name = "txtImport"
        Me.txtImport.Size = New System.Drawing.Size(548, 20)
        Me.txtImport.TabIndex = 97
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.RadPageView1)
        Me.Panel1.Location = New System.Drawing.Point(2, 87)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(938, 662)
        Me.Panel1.TabIndex = 0
        '
        'RadPageView1
        '
        Me.RadPageView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RadPageView1.Controls.Add(Me.pgPreviewFile)
        Me.RadPageView1.Controls.Add(Me.pgLoadProducts)
        Me.RadPageView1.Controls.Add(Me.pgLoadAttributes)
        Me.RadPageView1.Controls.Add(Me.pgAttrProducts)
        Me.RadPageView1.Controls.Add(Me.pgAttrDetails)
        Me.RadPageView1.Controls.Add(Me.pgSpecifications)
        Me.RadPageView1.Controls.Add(Me.pgSpecDetails)
        Me.RadPageView1.Controls.Add(Me.pgSpecProducts)
        Me.RadPageView1.Location = New System.Drawing.Point(0, 0)
        Me.RadPageView1.Name = "RadPageView1"
        Me.RadPageView1.SelectedPage = Me.pgPreviewFile
        Me.RadPageView1.Size = New System.Drawing.Size(936, 660)
        Me.RadPageView1.TabIndex = 0
        Me.RadPageView1.Text = "RadPageView1"
        Me.RadPageView1.ThemeName = "Office2010Blue"
        '
        'pgPreviewFile
        '
        Me.pgPreviewFile.Controls.Add(Me.btnPreview)
        Me.pgPreviewFile.Controls.Add(Me.radGridPreview)
        Me.pgPreviewFile.Controls.Add(Me.Label16)
        Me.pgPreviewFile.Controls.Add(Me.Label9)
        Me.pgPreviewFile.Location = New System.Drawing.Point(12, 40)
        Me.pgPreviewFile.Name = "pgPreviewFile"
        Me.pgPreviewFile.Size = New System.Drawing.Size(912, 608)
        Me.pgPreviewFile.Text = "Preview Excel File"
        '
        'btnPreview
        '
        Me.btnPreview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPreview.Location = New System.Drawing.Point(2, 52)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(85, 25)
        Me.btnPreview.TabIndex = 94
        Me.btnPreview.Text = "Preview XLS"
        Me.btnPreview.UseVisualStyleBackColor = True
        '
        'radGridPreview
        '
        Me.radGridPreview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.radGridPreview.AutoScroll = True
        Me.radGridPreview.EnableFastScrolling = True
        Me.radGridPreview.Location = New System.Drawing.Point(0, 80)
        Me.radGridPreview.Margin = New System.Windows.Forms.Padding(0)
        Me.radGridPreview.MasterTemplate.AllowAddNewRow = False
        Me.radGridPreview.MasterTemplate.AllowDeleteRow = False
        Me.radGridPreview.MasterTemplate.AllowEditRow = False
        Me.radGridPreview.MasterTemplate.EnableFiltering = True
        Me.radGridPreview.MasterTemplate.VerticalScrollState = Telerik.WinControls.UI.ScrollState.AlwaysHide
        Me.radGridPreview.Name = "radGridPreview"
        Me.radGridPreview.ReadOnly = True
        Me.radGridPreview.Size = New System.Drawing.Size(912, 528)
        Me.radGridPreview.TabIndex = 93
        Me.radGridPreview.Text = "RadGridView1"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label16.Location = New System.Drawing.Point(0, -2)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(279, 26)
        Me.Label16.TabIndex = 91
        Me.Label16.Text = "Preview Your Excel File"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(3, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(913, 26)
        Me.Label9.TabIndex = 90
        Me.Label9.Text = "Verify your Excel nopCommerce product spreadsheet by previewing it in the area be" & _
            "low.  Note that you cannot edit this grid - all changes must be made in your Exce" & _
            "l spreadsheet."
        '
        'pgLoadProducts
        '
        Me.pgLoadProducts.Controls.Add(Me.ListView1)
        Me.pgLoadProducts.Controls.Add(Me.Label8)
        Me.pgLoadProducts.Controls.Add(Me.SmoothProgressBar1)
        Me.pgLoadProducts.Controls.Add(Me.lblProgress)
        Me.pgLoadProducts.Controls.Add(Me.chkOnlyShowErrors)
        Me.pgLoadProducts.Controls.Add(Me.chkRunTest)
        Me.pgLoadProducts.Controls.Add(Me.Label1)
        Me.pgLoadProducts.Controls.Add(Me.btnProductClear)
        Me.pgLoadProducts.Controls.Add(Me.btnProductViewResults)
        Me.pgLoadProducts.Controls.Add(Me.btnProductImport)
        Me.pgLoadProducts.Location = New System.Drawing.Point(12, 40)
        Me.pgLoadProducts.Name = "pgLoadProducts"
        Me.pgLoadProducts.Size = New System.Drawing.Size(912, 608)
        Me.pgLoadProducts.Text = "Load Products and Variants"
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.AutoArrange = False
        Me.ListView1.Location = New System.Drawing.Point(-3, 85)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(919, 532)
        Me.ListView1.TabIndex = 100
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label8.Location = New System.Drawing.Point(1, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(361, 26)
        Me.Label8.TabIndex = 99
        Me.Label8.Text = "Import Product Data From Excel"
        '
        'SmoothProgressBar1
        '
        Me.SmoothProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SmoothProgressBar1.Location = New System.Drawing.Point(653, 2)
        Me.SmoothProgressBar1.Maximum = 100
        Me.SmoothProgressBar1.Minimum = 0
        Me.SmoothProgressBar1.Name = "SmoothProgressBar1"
        Me.SmoothProgressBar1.ProgressBarColor = System.Drawing.Color.Blue
        Me.SmoothProgressBar1.Size = New System.Drawing.Size(259, 22)
        Me.SmoothProgressBar1.TabIndex = 98
        Me.SmoothProgressBar1.Value = 0
        '
        'lblProgress
        '
        Me.lblProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProgress.BackColor = System.Drawing.Color.Transparent
        Me.lblProgress.Location = New System.Drawing.Point(589, 6)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(54, 13)
        Me.lblProgress.TabIndex = 97
        Me.lblProgress.Text = "Progress:"
        '
        'chkOnlyShowErrors
        '
        Me.chkOnlyShowErrors.BackColor = System.Drawing.Color.Transparent
        Me.chkOnlyShowErrors.Checked = True
        Me.chkOnlyShowErrors.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOnlyShowErrors.Location = New System.Drawing.Point(93, 48)
        Me.chkOnlyShowErrors.Name = "chkOnlyShowErrors"
        Me.chkOnlyShowErrors.Size = New System.Drawing.Size(295, 17)
        Me.chkOnlyShowErrors.TabIndex = 96
        Me.chkOnlyShowErrors.Text = "Only Show Errors in Results (does not apply to tests)"
        Me.chkOnlyShowErrors.UseVisualStyleBackColor = False
        '
        'chkRunTest
        '
        Me.chkRunTest.BackColor = System.Drawing.Color.Transparent
        Me.chkRunTest.Checked = True
        Me.chkRunTest.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRunTest.Location = New System.Drawing.Point(93, 30)
        Me.chkRunTest.Name = "chkRunTest"
        Me.chkRunTest.Size = New System.Drawing.Size(269, 17)
        Me.chkRunTest.TabIndex = 92
        Me.chkRunTest.Text = "Run Test (validation only, no updates are done)"
        Me.chkRunTest.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(3, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(912, 31)
        Me.Label1.TabIndex = 91
        Me.Label1.Text = "Label1"
        '
        'btnProductClear
        '
        Me.btnProductClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProductClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProductClear.Location = New System.Drawing.Point(653, 35)
        Me.btnProductClear.Name = "btnProductClear"
        Me.btnProductClear.Size = New System.Drawing.Size(85, 23)
        Me.btnProductClear.TabIndex = 95
        Me.btnProductClear.Text = "Clear All"
        Me.btnProductClear.UseVisualStyleBackColor = True
        '
        'btnProductViewResults
        '
        Me.btnProductViewResults.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProductViewResults.Location = New System.Drawing.Point(744, 36)
        Me.btnProductViewResults.Name = "btnProductViewResults"
        Me.btnProductViewResults.Size = New System.Drawing.Size(82, 23)
        Me.btnProductViewResults.TabIndex = 94
        Me.btnProductViewResults.Text = "View Results"
        Me.btnProductViewResults.UseVisualStyleBackColor = True
        '
        'btnProductImport
        '
        Me.btnProductImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnProductImport.Location = New System.Drawing.Point(2, 35)
        Me.btnProductImport.Name = "btnProductImport"
        Me.btnProductImport.Size = New System.Drawing.Size(85, 25)
        Me.btnProductImport.TabIndex = 93
        Me.btnProductImport.Text = "Import XLS"
        Me.btnProductImport.UseVisualStyleBackColor = True
        '
        'pgLoadAttributes
        '
        Me.pgLoadAttributes.Controls.Add(Me.SplitContainerattr1of3)
        Me.pgLoadAttributes.Controls.Add(Me.Label11)
        Me.pgLoadAttributes.Controls.Add(Me.Label12)
        Me.pgLoadAttributes.Location = New System.Drawing.Point(12, 40)
        Me.pgLoadAttributes.Name = "pgLoadAttributes"
        Me.pgLoadAttributes.Size = New System.Drawing.Size(912, 608)
        Me.pgLoadAttributes.Text = "Load Attributes"
        '
        'SplitContainerattr1of3
        '
        Me.SplitContainerattr1of3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerattr1of3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerattr1of3.Location = New System.Drawing.Point(-2, 42)
        Me.SplitContainerattr1of3.Name = "SplitContainerattr1of3"
        Me.SplitContainerattr1of3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerattr1of3.Panel1
        '
        Me.SplitContainerattr1of3.Panel1.Controls.Add(Me.gvAttr1)
        Me.SplitContainerattr1of3.Panel1.Controls.Add(Me.btnAttr1Preview)
        '
        'SplitContainerattr1of3.Panel2
        '
        Me.SplitContainerattr1of3.Panel2.Controls.Add(Me.btnAttr1Load)
        Me.SplitContainerattr1of3.Panel2.Controls.Add(Me.chkAttr1)
        Me.SplitContainerattr1of3.Panel2.Controls.Add(Me.ListViewAttr1)
        Me.SplitContainerattr1of3.Size = New System.Drawing.Size(916, 557)
        Me.SplitContainerattr1of3.SplitterDistance = 285
        Me.SplitContainerattr1of3.TabIndex = 95
        '
        'gvAttr1
        '
        Me.gvAttr1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gvAttr1.AutoScroll = True
        Me.gvAttr1.Location = New System.Drawing.Point(4, 34)
        '
        'gvAttr1
        '
        Me.gvAttr1.MasterTemplate.AllowAddNewRow = False
        Me.gvAttr1.MasterTemplate.AllowDeleteRow = False
        Me.gvAttr1.MasterTemplate.AllowEditRow = False
        Me.gvAttr1.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.gvAttr1.Name = "gvAttr1"
        Me.gvAttr1.ReadOnly = True
        Me.gvAttr1.Size = New System.Drawing.Size(910, 243)
        Me.gvAttr1.TabIndex = 0
        Me.gvAttr1.Text = "RadGridView1"
        '
        'btnAttr1Preview
        '
        Me.btnAttr1Preview.Location = New System.Drawing.Point(7, 5)
        Me.btnAttr1Preview.Name = "btnAttr1Preview"
        Me.btnAttr1Preview.Size = New System.Drawing.Size(150, 23)
        Me.btnAttr1Preview.TabIndex = 1
        Me.btnAttr1Preview.Text = "Preview Attributes"
        Me.btnAttr1Preview.UseVisualStyleBackColor = True
        '
        'btnAttr1Load
        '
        Me.btnAttr1Load.Location = New System.Drawing.Point(2, 5)
        Me.btnAttr1Load.Name = "btnAttr1Load"
        Me.btnAttr1Load.Size = New System.Drawing.Size(150, 23)
        Me.btnAttr1Load.TabIndex = 77
        Me.btnAttr1Load.Text = "Load Attributes"
        Me.btnAttr1Load.UseVisualStyleBackColor = True
        '
        'chkAttr1
        '
        Me.chkAttr1.BackColor = System.Drawing.Color.Transparent
        Me.chkAttr1.Checked = True
        Me.chkAttr1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAttr1.Location = New System.Drawing.Point(158, 9)
        Me.chkAttr1.Name = "chkAttr1"
        Me.chkAttr1.Size = New System.Drawing.Size(269, 17)
        Me.chkAttr1.TabIndex = 84
        Me.chkAttr1.Text = "Run Test (validation only, no updates are done)"
        Me.chkAttr1.UseVisualStyleBackColor = False
        '
        'ListViewAttr1
        '
        Me.ListViewAttr1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewAttr1.Location = New System.Drawing.Point(3, 34)
        Me.ListViewAttr1.Name = "ListViewAttr1"
        Me.ListViewAttr1.Size = New System.Drawing.Size(909, 232)
        Me.ListViewAttr1.TabIndex = 76
        Me.ListViewAttr1.UseCompatibleStateImageBehavior = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label11.Location = New System.Drawing.Point(-3, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(334, 26)
        Me.Label11.TabIndex = 94
        Me.Label11.Text = "Load Attributes - Step 1 of 3"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Location = New System.Drawing.Point(1, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(457, 13)
        Me.Label12.TabIndex = 93
        Me.Label12.Text = "This step will load the attributes you have defined in the worksheet 'ProductAttr" & _
            "ibutes' "
        '
        'pgAttrProducts
        '
        Me.pgAttrProducts.Controls.Add(Me.SplitContainerAttr2of3)
        Me.pgAttrProducts.Controls.Add(Me.Label2)
        Me.pgAttrProducts.Controls.Add(Me.Label17)
        Me.pgAttrProducts.Location = New System.Drawing.Point(12, 40)
        Me.pgAttrProducts.Name = "pgAttrProducts"
        Me.pgAttrProducts.Size = New System.Drawing.Size(912, 629)
        Me.pgAttrProducts.Text = "Load Product Attributes"
        '
        'SplitContainerAttr2of3
        '
        Me.SplitContainerAttr2of3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerAttr2of3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerAttr2of3.Location = New System.Drawing.Point(-2, 43)
        Me.SplitContainerAttr2of3.Name = "SplitContainerAttr2of3"
        Me.SplitContainerAttr2of3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerAttr2of3.Panel1
        '
        Me.SplitContainerAttr2of3.Panel1.Controls.Add(Me.gvAttr2)
        Me.SplitContainerAttr2of3.Panel1.Controls.Add(Me.btnAttr2Preview)
        '
        'SplitContainerAttr2of3.Panel2
        '
        Me.SplitContainerAttr2of3.Panel2.Controls.Add(Me.btnAttr2Load)
        Me.SplitContainerAttr2of3.Panel2.Controls.Add(Me.chkAttr2)
        Me.SplitContainerAttr2of3.Panel2.Controls.Add(Me.ListViewAttr2)
        Me.SplitContainerAttr2of3.Size = New System.Drawing.Size(916, 593)
        Me.SplitContainerAttr2of3.SplitterDistance = 328
        Me.SplitContainerAttr2of3.TabIndex = 98
        '
        'gvAttr2
        '
        Me.gvAttr2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gvAttr2.AutoScroll = True
        Me.gvAttr2.Location = New System.Drawing.Point(2, 31)
        '
        'gvAttr2
        '
        Me.gvAttr2.MasterTemplate.AllowAddNewRow = False
        Me.gvAttr2.MasterTemplate.AllowDeleteRow = False
        Me.gvAttr2.MasterTemplate.AllowEditRow = False
        Me.gvAttr2.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.gvAttr2.Name = "gvAttr2"
        Me.gvAttr2.ReadOnly = True
        Me.gvAttr2.Size = New System.Drawing.Size(910, 292)
        Me.gvAttr2.TabIndex = 0
        Me.gvAttr2.Text = "RadGridView1"
        '
        'btnAttr2Preview
        '
        Me.btnAttr2Preview.Location = New System.Drawing.Point(1, 3)
        Me.btnAttr2Preview.Name = "btnAttr2Preview"
        Me.btnAttr2Preview.Size = New System.Drawing.Size(150, 23)
        Me.btnAttr2Preview.TabIndex = 1
        Me.btnAttr2Preview.Text = "Preview Worksheet"
        Me.btnAttr2Preview.UseVisualStyleBackColor = True
        '
        'btnAttr2Load
        '
        Me.btnAttr2Load.Location = New System.Drawing.Point(2, 5)
        Me.btnAttr2Load.Name = "btnAttr2Load"
        Me.btnAttr2Load.Size = New System.Drawing.Size(150, 23)
        Me.btnAttr2Load.TabIndex = 77
        Me.btnAttr2Load.Text = "Load Worksheet"
        Me.btnAttr2Load.UseVisualStyleBackColor = True
        '
        'chkAttr2
        '
        Me.chkAttr2.BackColor = System.Drawing.Color.Transparent
        Me.chkAttr2.Checked = True
        Me.chkAttr2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAttr2.Location = New System.Drawing.Point(158, 9)
        Me.chkAttr2.Name = "chkAttr2"
        Me.chkAttr2.Size = New System.Drawing.Size(269, 17)
        Me.chkAttr2.TabIndex = 84
        Me.chkAttr2.Text = "Run Test (validation only, no updates are done)"
        Me.chkAttr2.UseVisualStyleBackColor = False
        '
        'ListViewAttr2
        '
        Me.ListViewAttr2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewAttr2.Location = New System.Drawing.Point(1, 34)
        Me.ListViewAttr2.Name = "ListViewAttr2"
        Me.ListViewAttr2.Size = New System.Drawing.Size(913, 217)
        Me.ListViewAttr2.TabIndex = 76
        Me.ListViewAttr2.UseCompatibleStateImageBehavior = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.Location = New System.Drawing.Point(-3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(526, 26)
        Me.Label2.TabIndex = 97
        Me.Label2.Text = "Map Attributes to Product Variants - Step 2 of 3"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Location = New System.Drawing.Point(1, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(538, 13)
        Me.Label17.TabIndex = 96
        Me.Label17.Text = "This step will map your attributes to the product variants in worksheet 'ProductV" & _
            "ariantToAttributeMap' "
        '
        'pgAttrDetails
        '
        Me.pgAttrDetails.Controls.Add(Me.SplitContainerattr3of3)
        Me.pgAttrDetails.Controls.Add(Me.Label18)
        Me.pgAttrDetails.Controls.Add(Me.Label19)
        Me.pgAttrDetails.Location = New System.Drawing.Point(12, 40)
        Me.pgAttrDetails.Name = "pgAttrDetails"
        Me.pgAttrDetails.Size = New System.Drawing.Size(912, 629)
        Me.pgAttrDetails.Text = "Load Attribute Details"
        '
        'SplitContainerattr3of3
        '
        Me.SplitContainerattr3of3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerattr3of3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerattr3of3.Location = New System.Drawing.Point(-4, 42)
        Me.SplitContainerattr3of3.Name = "SplitContainerattr3of3"
        Me.SplitContainerattr3of3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerattr3of3.Panel1
        '
        Me.SplitContainerattr3of3.Panel1.Controls.Add(Me.gvAttr3)
        Me.SplitContainerattr3of3.Panel1.Controls.Add(Me.btnAttr3Preview)
        '
        'SplitContainerattr3of3.Panel2
        '
        Me.SplitContainerattr3of3.Panel2.Controls.Add(Me.btnAttr3Load)
        Me.SplitContainerattr3of3.Panel2.Controls.Add(Me.chkAttr3)
        Me.SplitContainerattr3of3.Panel2.Controls.Add(Me.ListViewAttr3)
        Me.SplitContainerattr3of3.Size = New System.Drawing.Size(920, 601)
        Me.SplitContainerattr3of3.SplitterDistance = 310
        Me.SplitContainerattr3of3.TabIndex = 101
        '
        'gvAttr3
        '
        Me.gvAttr3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gvAttr3.AutoScroll = True
        Me.gvAttr3.Location = New System.Drawing.Point(3, 29)
        '
        'gvAttr3
        '
        Me.gvAttr3.MasterTemplate.AllowAddNewRow = False
        Me.gvAttr3.MasterTemplate.AllowDeleteRow = False
        Me.gvAttr3.MasterTemplate.AllowEditRow = False
        Me.gvAttr3.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.gvAttr3.Name = "gvAttr3"
        Me.gvAttr3.ReadOnly = True
        Me.gvAttr3.Size = New System.Drawing.Size(916, 276)
        Me.gvAttr3.TabIndex = 0
        Me.gvAttr3.Text = "RadGridView1"
        '
        'btnAttr3Preview
        '
        Me.btnAttr3Preview.Location = New System.Drawing.Point(3, 3)
        Me.btnAttr3Preview.Name = "btnAttr3Preview"
        Me.btnAttr3Preview.Size = New System.Drawing.Size(150, 23)
        Me.btnAttr3Preview.TabIndex = 1
        Me.btnAttr3Preview.Text = "Preview Worksheet"
        Me.btnAttr3Preview.UseVisualStyleBackColor = True
        '
        'btnAttr3Load
        '
        Me.btnAttr3Load.Location = New System.Drawing.Point(3, 3)
        Me.btnAttr3Load.Name = "btnAttr3Load"
        Me.btnAttr3Load.Size = New System.Drawing.Size(150, 23)
        Me.btnAttr3Load.TabIndex = 77
        Me.btnAttr3Load.Text = "Load Worksheet"
        Me.btnAttr3Load.UseVisualStyleBackColor = True
        '
        'chkAttr3
        '
        Me.chkAttr3.BackColor = System.Drawing.Color.Transparent
        Me.chkAttr3.Checked = True
        Me.chkAttr3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAttr3.Location = New System.Drawing.Point(159, 6)
        Me.chkAttr3.Name = "chkAttr3"
        Me.chkAttr3.Size = New System.Drawing.Size(269, 17)
        Me.chkAttr3.TabIndex = 84
        Me.chkAttr3.Text = "Run Test (validation only, no updates are done)"
        Me.chkAttr3.UseVisualStyleBackColor = False
        '
        'ListViewAttr3
        '
        Me.ListViewAttr3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewAttr3.Location = New System.Drawing.Point(1, 26)
        Me.ListViewAttr3.Name = "ListViewAttr3"
        Me.ListViewAttr3.Size = New System.Drawing.Size(918, 250)
        Me.ListViewAttr3.TabIndex = 76
        Me.ListViewAttr3.UseCompatibleStateImageBehavior = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label18.Location = New System.Drawing.Point(-3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(565, 26)
        Me.Label18.TabIndex = 100
        Me.Label18.Text = "Map Attribute Details to Product Variants - Step 3 of 3"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Location = New System.Drawing.Point(1, 26)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(656, 13)
        Me.Label19.TabIndex = 99
        Me.Label19.Text = "This step will load the values for each product variant attribute you have create" & _
            "d in worksheet 'ProductVaraintAttributeDetails'"
        '
        'pgSpecifications
        '
        Me.pgSpecifications.Controls.Add(Me.SplitContainerSpec1of3)
        Me.pgSpecifications.Controls.Add(Me.Label20)
        Me.pgSpecifications.Controls.Add(Me.Label21)
        Me.pgSpecifications.Location = New System.Drawing.Point(12, 40)
        Me.pgSpecifications.Name = "pgSpecifications"
        Me.pgSpecifications.Size = New System.Drawing.Size(912, 629)
        Me.pgSpecifications.Text = "Load Specifications"
        '
        'SplitContainerSpec1of3
        '
        Me.SplitContainerSpec1of3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerSpec1of3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerSpec1of3.Location = New System.Drawing.Point(-4, 41)
        Me.SplitContainerSpec1of3.Name = "SplitContainerSpec1of3"
        Me.SplitContainerSpec1of3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerSpec1of3.Panel1
        '
        Me.SplitContainerSpec1of3.Panel1.Controls.Add(Me.gvspec1)
        Me.SplitContainerSpec1of3.Panel1.Controls.Add(Me.btnSpec1Preview)
        '
        'SplitContainerSpec1of3.Panel2
        '
        Me.SplitContainerSpec1of3.Panel2.Controls.Add(Me.btnspec1Load)
        Me.SplitContainerSpec1of3.Panel2.Controls.Add(Me.chkspec1load)
        Me.SplitContainerSpec1of3.Panel2.Controls.Add(Me.ListViewspec1)
        Me.SplitContainerSpec1of3.Size = New System.Drawing.Size(920, 592)
        Me.SplitContainerSpec1of3.SplitterDistance = 305
        Me.SplitContainerSpec1of3.TabIndex = 103
        '
        'gvspec1
        '
        Me.gvspec1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gvspec1.AutoScroll = True
        Me.gvspec1.Location = New System.Drawing.Point(3, 31)
        '
        'gvspec1
        '
        Me.gvspec1.MasterTemplate.AllowAddNewRow = False
        Me.gvspec1.MasterTemplate.AllowDeleteRow = False
        Me.gvspec1.MasterTemplate.AllowEditRow = False
        Me.gvspec1.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.gvspec1.Name = "gvspec1"
        Me.gvspec1.ReadOnly = True
        Me.gvspec1.Size = New System.Drawing.Size(912, 274)
        Me.gvspec1.TabIndex = 0
        Me.gvspec1.Text = "RadGridView1"
        '
        'btnSpec1Preview
        '
        Me.btnSpec1Preview.Location = New System.Drawing.Point(3, 3)
        Me.btnSpec1Preview.Name = "btnSpec1Preview"
        Me.btnSpec1Preview.Size = New System.Drawing.Size(150, 23)
        Me.btnSpec1Preview.TabIndex = 1
        Me.btnSpec1Preview.Text = "Preview Worksheet"
        Me.btnSpec1Preview.UseVisualStyleBackColor = True
        '
        'btnspec1Load
        '
        Me.btnspec1Load.Location = New System.Drawing.Point(3, 3)
        Me.btnspec1Load.Name = "btnspec1Load"
        Me.btnspec1Load.Size = New System.Drawing.Size(150, 23)
        Me.btnspec1Load.TabIndex = 86
        Me.btnspec1Load.Text = "Load Worksheet"
        Me.btnspec1Load.UseVisualStyleBackColor = True
        '
        'chkspec1load
        '
        Me.chkspec1load.BackColor = System.Drawing.Color.Transparent
        Me.chkspec1load.Checked = True
        Me.chkspec1load.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkspec1load.Location = New System.Drawing.Point(159, 7)
        Me.chkspec1load.Name = "chkspec1load"
        Me.chkspec1load.Size = New System.Drawing.Size(269, 17)
        Me.chkspec1load.TabIndex = 87
        Me.chkspec1load.Text = "Run Test (validation only, no updates are done)"
        Me.chkspec1load.UseVisualStyleBackColor = False
        '
        'ListViewspec1
        '
        Me.ListViewspec1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewspec1.Location = New System.Drawing.Point(0, 31)
        Me.ListViewspec1.Name = "ListViewspec1"
        Me.ListViewspec1.Size = New System.Drawing.Size(918, 253)
        Me.ListViewspec1.TabIndex = 85
        Me.ListViewspec1.UseCompatibleStateImageBehavior = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label20.Location = New System.Drawing.Point(-3, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(369, 26)
        Me.Label20.TabIndex = 102
        Me.Label20.Text = "Load Specifications - Step 1 of 3"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Location = New System.Drawing.Point(1, 24)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(432, 13)
        Me.Label21.TabIndex = 101
        Me.Label21.Text = "This step will load the specifications you have created in worksheet 'Specificatio" & _
            "ns'"
        '
        'pgSpecDetails
        '
        Me.pgSpecDetails.Controls.Add(Me.SplitContainerSpec2of3)
        Me.pgSpecDetails.Controls.Add(Me.Label22)
        Me.pgSpecDetails.Controls.Add(Me.Label23)
        Me.pgSpecDetails.Location = New System.Drawing.Point(12, 40)
        Me.pgSpecDetails.Name = "pgSpecDetails"
        Me.pgSpecDetails.Size = New System.Drawing.Size(912, 629)
        Me.pgSpecDetails.Text = "Load Specification Details"
        '
        'SplitContainerSpec2of3
        '
        Me.SplitContainerSpec2of3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainerSpec2of3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainerSpec2of3.Location = New System.Drawing.Point(-4, 40)
        Me.SplitContainerSpec2of3.Name = "SplitContainerSpec2of3"
        Me.SplitContainerSpec2of3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerSpec2of3.Panel1
        '
        Me.SplitContainerSpec2of3.Panel1.Controls.Add(Me.btnspecpreview2)
        Me.SplitContainerSpec2of3.Panel1.Controls.Add(Me.gvspec2)
        '
        'SplitContainerSpec2of3.Panel2
        '
        Me.SplitContainerSpec2of3.Panel2.Controls.Add(Me.btnspec2load)
        Me.SplitContainerSpec2of3.Panel2.Controls.Add(Me.chkspec2)
        Me.SplitContainerSpec2of3.Panel2.Controls.Add(Me.ListViewspec2)
        Me.SplitContainerSpec2of3.Size = New System.Drawing.Size(920, 592)
        Me.SplitContainerSpec2of3.SplitterDistance = 305
        Me.SplitContainerSpec2of3.TabIndex = 105
        '
        'btnspecpreview2
        '
        Me.btnspecpreview2.Location = New System.Drawing.Point(3, 3)
        Me.btnspecpreview2.Name = "btnspecpreview2"
        Me.btnspecpreview2.Size = New System.Drawing.Size(150, 23)
        Me.btnspecpreview2.TabIndex = 2
        Me.btnspecpreview2.Text = "Preview Worksheet"
        Me.btnspecpreview2.UseVisualStyleBackColor = True
        '
        'gvspec2
        '
        Me.gvspec2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gvspec2.AutoScroll = True
        Me.gvspec2.Location = New System.Drawing.Point(3, 32)
        '
        'gvspec2
        '
        Me.gvspec2.MasterTemplate.AllowAddNewRow = False
        Me.gvspec2.MasterTemplate.AllowDeleteRow = False
        Me.gvspec2.MasterTemplate.AllowEditRow = False
        Me.gvspec2.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.gvspec2.Name = "gvspec2"
        Me.gvspec2.ReadOnly = True
        Me.gvspec2.Size = New System.Drawing.Size(912, 266)
        Me.gvspec2.TabIndex = 1
        Me.gvspec2.Text = "RadGridView1"
        '
        'btnspec2load
        '
        Me.btnspec2load.Location = New System.Drawing.Point(3, 3)
        Me.btnspec2load.Name = "btnspec2load"
        Me.btnspec2load.Size = New System.Drawing.Size(150, 23)
        Me.btnspec2load.TabIndex = 89
        Me.btnspec2load.Text = "Load Worksheet"
        Me.btnspec2load.UseVisualStyleBackColor = True
        '
        'chkspec2
        '
        Me.chkspec2.BackColor = System.Drawing.Color.Transparent
        Me.chkspec2.Checked = True
        Me.chkspec2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkspec2.Location = New System.Drawing.Point(159, 7)
        Me.chkspec2.Name = "chkspec2"
        Me.chkspec2.Size = New System.Drawing.Size(269, 17)
        Me.chkspec2.TabIndex = 90
        Me.chkspec2.Text = "Run Test (validation only, no updates are done)"
        Me.chkspec2.UseVisualStyleBackColor = False
        '
        'ListViewspec2
        '
        Me.ListViewspec2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewspec2.Location = New System.Drawing.Point(0, 30)
        Me.ListViewspec2.Name = "ListViewspec2"
        Me.ListViewspec2.Size = New System.Drawing.Size(918, 253)
        Me.ListViewspec2.TabIndex = 88
        Me.ListViewspec2.UseCompatibleStateImageBehavior = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label22.Location = New System.Drawing.Point(-3, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(417, 26)
        Me.Label22.TabIndex = 104
        Me.Label22.Text = "Load Specification Details - Step 2 of 3"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Location = New System.Drawing.Point(1, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(490, 13)
        Me.Label23.TabIndex = 103
        Me.Label23.Text = "This step will load the values for each specification that are in worksheet 'Spec" & _
            "ificationDetails'"
        '
        'pgSpecProducts
        '
        Me.pgSpecProducts.Controls.Add(Me.SplitContainer1)
        Me.pgSpecProducts.Controls.Add(Me.Label24)
        Me.pgSpecProducts.Controls.Add(Me.Label25)
        Me.pgSpecProducts.Location = New System.Drawing.Point(12, 40)
        Me.pgSpecProducts.Name = "pgSpecProducts"
        Me.pgSpecProducts.Size = New System.Drawing.Size(912, 629)
        Me.pgSpecProducts.Text = "Load Product Specifications"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(-4, 38)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.gvspec3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnSpec3Preview)
        Me.SplitContainer1.Panel1.Controls.Add(Me.RadGridView1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnspec3load)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkspec3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListViewSpec3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBox2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.CheckBox3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView2)
        Me.SplitContainer1.Size = New System.Drawing.Size(920, 592)
        Me.SplitContainer1.SplitterDistance = 305
        Me.SplitContainer1.TabIndex = 105
        '
        'gvspec3
        '
        Me.gvspec3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gvspec3.AutoScroll = True
        Me.gvspec3.Location = New System.Drawing.Point(3, 28)
        '
        'gvspec3
        '
        Me.gvspec3.MasterTemplate.AllowAddNewRow = False
        Me.gvspec3.MasterTemplate.AllowDeleteRow = False
        Me.gvspec3.MasterTemplate.AllowEditRow = False
        Me.gvspec3.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.gvspec3.Name = "gvspec3"
        Me.gvspec3.ReadOnly = True
        Me.gvspec3.Size = New System.Drawing.Size(916, 271)
        Me.gvspec3.TabIndex = 0
        Me.gvspec3.Text = "RadGridView1"
        '
        'btnSpec3Preview
        '
        Me.btnSpec3Preview.Location = New System.Drawing.Point(6, 3)
        Me.btnSpec3Preview.Name = "btnSpec3Preview"
        Me.btnSpec3Preview.Size = New System.Drawing.Size(150, 23)
        Me.btnSpec3Preview.TabIndex = 1
        Me.btnSpec3Preview.Text = "Preview Worksheet"
        Me.btnSpec3Preview.UseVisualStyleBackColor = True
        '
        'RadGridView1
        '
        Me.RadGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RadGridView1.AutoScroll = True
        Me.RadGridView1.Location = New System.Drawing.Point(3, 28)
        '
        'RadGridView1
        '
        Me.RadGridView1.MasterTemplate.AllowAddNewRow = False
        Me.RadGridView1.MasterTemplate.AllowDeleteRow = False
        Me.RadGridView1.MasterTemplate.AllowEditRow = False
        Me.RadGridView1.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        Me.RadGridView1.Name = "RadGridView1"
        Me.RadGridView1.ReadOnly = True
        Me.RadGridView1.Size = New System.Drawing.Size(916, 271)
        Me.RadGridView1.TabIndex = 0
        Me.RadGridView1.Text = "RadGridView1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(6, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Preview Worksheet"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnspec3load
        '
        Me.btnspec3load.Location = New System.Drawing.Point(3, 2)
        Me.btnspec3load.Name = "btnspec3load"
        Me.btnspec3load.Size = New System.Drawing.Size(150, 23)
        Me.btnspec3load.TabIndex = 90
        Me.btnspec3load.Text = "Load Worksheet"
        Me.btnspec3load.UseVisualStyleBackColor = True
        '
        'chkspec3
        '
        Me.chkspec3.BackColor = System.Drawing.Color.Transparent
        Me.chkspec3.Checked = True
        Me.chkspec3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkspec3.Location = New System.Drawing.Point(160, 5)
        Me.chkspec3.Name = "chkspec3"
        Me.chkspec3.Size = New System.Drawing.Size(269, 17)
        Me.chkspec3.TabIndex = 84
        Me.chkspec3.Text = "Run Test (validation only, no updates are done)"
        Me.chkspec3.UseVisualStyleBackColor = False
        '
        'ListViewSpec3
        '
        Me.ListViewSpec3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListViewSpec3.Location = New System.Drawing.Point(1, 29)
        Me.ListViewSpec3.Name = "ListViewSpec3"
        Me.ListViewSpec3.Size = New System.Drawing.Size(918, 253)
        Me.ListViewSpec3.TabIndex = 76
        Me.ListViewSpec3.UseCompatibleStateImageBehavior = False
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(160, 5)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(269, 17)
        Me.CheckBox2.TabIndex = 84
        Me.CheckBox2.Text = "Run Test (validation only, no updates are done)"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.Checked = True
        Me.CheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox3.Location = New System.Drawing.Point(160, 5)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(269, 17)
        Me.CheckBox3.TabIndex = 84
        Me.CheckBox3.Text = "Run Test (validation only, no updates are done)"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'ListView2
        '
        Me.ListView2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView2.Location = New System.Drawing.Point(1, 58)
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(918, 253)
        Me.ListView2.TabIndex = 76
        Me.ListView2.UseCompatibleStateImageBehavior = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label24.Location = New System.Drawing.Point(-5, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(431, 26)
        Me.Label24.TabIndex = 104
        Me.Label24.Text = "Load Product Specifications - Step 3 of 3"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Location = New System.Drawing.Point(-1, 24)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(659, 13)
        Me.Label25.TabIndex = 103
        Me.Label25.Text = "This step will load the values for each product variant specification you have cr" & _
            "eated in worksheet 'ProductToSpecificationMap'"
        '
        'frmImportXLSNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(943, 753)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.btnPreviewBrowser)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtImport)
        Me.Controls.Add(Me.Panel1)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmImportXLSNew"
        Me.Text = "frmImportXLSNew"
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.lblInfo.ResumeLayout(False)
        CType(Me.btnGenerate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPreviewBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.RadPageView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPageView1.ResumeLayout(False)
        Me.pgPreviewFile.ResumeLayout(False)
        CType(Me.radGridPreview.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.radGridPreview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgLoadProducts.ResumeLayout(False)
        Me.pgLoadAttributes.ResumeLayout(False)
        Me.SplitContainerattr1of3.Panel1.ResumeLayout(False)
        Me.SplitContainerattr1of3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerattr1of3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerattr1of3.ResumeLayout(False)
        CType(Me.gvAttr1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAttr1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgAttrProducts.ResumeLayout(False)
        Me.SplitContainerAttr2of3.Panel1.ResumeLayout(False)
        Me.SplitContainerAttr2of3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerAttr2of3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerAttr2of3.ResumeLayout(False)
        CType(Me.gvAttr2.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAttr2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgAttrDetails.ResumeLayout(False)
        Me.SplitContainerattr3of3.Panel1.ResumeLayout(False)
        Me.SplitContainerattr3of3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerattr3of3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerattr3of3.ResumeLayout(False)
        CType(Me.gvAttr3.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAttr3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgSpecifications.ResumeLayout(False)
        Me.SplitContainerSpec1of3.Panel1.ResumeLayout(False)
        Me.SplitContainerSpec1of3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerSpec1of3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSpec1of3.ResumeLayout(False)
        CType(Me.gvspec1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvspec1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgSpecDetails.ResumeLayout(False)
        Me.SplitContainerSpec2of3.Panel1.ResumeLayout(False)
        Me.SplitContainerSpec2of3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerSpec2of3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerSpec2of3.ResumeLayout(False)
        CType(Me.gvspec2.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvspec2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pgSpecProducts.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.gvspec3.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvspec3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView1.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
