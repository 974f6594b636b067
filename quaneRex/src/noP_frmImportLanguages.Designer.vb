<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_frmImportLanguages
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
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
        Me.ConTreeViewGlobal = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddTopLevel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RadSplitContainer2 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.btnPreview = New Telerik.WinControls.UI.RadButton()
        Me.gv1 = New System.Windows.Forms.DataGridView()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.btnLoad = New Telerik.WinControls.UI.RadButton()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.chkAttr1 = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnGenerate = New Telerik.WinControls.UI.RadButton()
        Me.btnPreviewBrowser = New Telerik.WinControls.UI.RadButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtImport = New System.Windows.Forms.TextBox()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.ConTreeViewGlobal.SuspendLayout()
        CType(Me.RadSplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer2.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.btnPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        CType(Me.btnLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnGenerate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPreviewBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ConTreeViewGlobal
        '
        Me.ConTreeViewGlobal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddTopLevel})
        Me.ConTreeViewGlobal.Name = "ConTreeViewGlobal"
        Me.ConTreeViewGlobal.Size = New System.Drawing.Size(202, 26)
        '
        'AddTopLevel
        '
        Me.AddTopLevel.Name = "AddTopLevel"
        Me.AddTopLevel.Size = New System.Drawing.Size(201, 22)
        Me.AddTopLevel.Text = "Add Top Level Category"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'RadSplitContainer2
        '
        Me.RadSplitContainer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.RadSplitContainer2.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer2.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer2.Location = New System.Drawing.Point(0, 101)
        Me.RadSplitContainer2.Name = "RadSplitContainer2"
        Me.RadSplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '
        '
        Me.RadSplitContainer2.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.RadSplitContainer2.Size = New System.Drawing.Size(944, 510)
        Me.RadSplitContainer2.TabIndex = 51
        Me.RadSplitContainer2.TabStop = False
        Me.RadSplitContainer2.Text = "RadSplitContainer2"
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.btnPreview)
        Me.SplitPanel1.Controls.Add(Me.gv1)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        '
        '
        '
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.SplitPanel1.Size = New System.Drawing.Size(944, 254)
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.Text = "SplitPanel1"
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
        'gv1
        '
        Me.gv1.AllowUserToAddRows = False
        Me.gv1.AllowUserToDeleteRows = False
        Me.gv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.gv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gv1.Location = New System.Drawing.Point(4, 34)
        Me.gv1.Name = "gv1"
        Me.gv1.ReadOnly = True
        Me.gv1.Size = New System.Drawing.Size(940, 220)
        Me.gv1.TabIndex = 0
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.btnLoad)
        Me.SplitPanel2.Controls.Add(Me.ListView1)
        Me.SplitPanel2.Controls.Add(Me.chkAttr1)
        Me.SplitPanel2.Location = New System.Drawing.Point(0, 257)
        Me.SplitPanel2.Name = "SplitPanel2"
        '
        '
        '
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(25, 25)
        Me.SplitPanel2.Size = New System.Drawing.Size(944, 253)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.Text = "SplitPanel2"
        '
        'btnLoad
        '
        Me.btnLoad.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.btnLoad.Location = New System.Drawing.Point(6, 5)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(207, 22)
        Me.btnLoad.TabIndex = 88
        Me.btnLoad.Text = "Load Multi Language Products Data"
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
        Me.ListView1.Size = New System.Drawing.Size(941, 222)
        Me.ListView1.TabIndex = 87
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'chkAttr1
        '
        Me.chkAttr1.BackColor = System.Drawing.Color.Transparent
        Me.chkAttr1.Checked = True
        Me.chkAttr1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAttr1.Location = New System.Drawing.Point(230, 10)
        Me.chkAttr1.Name = "chkAttr1"
        Me.chkAttr1.Size = New System.Drawing.Size(269, 17)
        Me.chkAttr1.TabIndex = 86
        Me.chkAttr1.Text = "Run Test (validation only, no updates are done)"
        Me.chkAttr1.UseVisualStyleBackColor = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label15.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.Location = New System.Drawing.Point(3, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(413, 26)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Import Multi Language Products From Excel"
        '
        'btnGenerate
        '
        Me.btnGenerate.Location = New System.Drawing.Point(785, 43)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(130, 21)
        Me.btnGenerate.TabIndex = 100
        Me.btnGenerate.Text = "View Excel Template"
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
        'lblmsg
        '
        Me.lblmsg.AutoSize = True
        Me.lblmsg.Location = New System.Drawing.Point(525, 13)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(223, 13)
        Me.lblmsg.TabIndex = 101
        Me.lblmsg.Text = "Please select an Excel file (.xls, .xlsx) to import"
        Me.lblmsg.Visible = False
        '
        'noP_frmImportLanguages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(946, 612)
        Me.Controls.Add(Me.lblmsg)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.btnPreviewBrowser)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtImport)
        Me.Controls.Add(Me.RadSplitContainer2)
        Me.Controls.Add(Me.Label15)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "noP_frmImportLanguages"
        Me.ConTreeViewGlobal.ResumeLayout(False)
        CType(Me.RadSplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer2.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        CType(Me.btnPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        CType(Me.btnLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnGenerate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPreviewBrowser, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents gv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnPreview As Telerik.WinControls.UI.RadButton
    Friend WithEvents chkAttr1 As System.Windows.Forms.CheckBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents btnLoad As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnGenerate As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnPreviewBrowser As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtImport As System.Windows.Forms.TextBox
    Friend WithEvents lblmsg As System.Windows.Forms.Label
#End Region
End Class
