<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_frmImportRelatedProducts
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
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtImport = New System.Windows.Forms.TextBox()
        Me.btnPreviewBrowser = New Telerik.WinControls.UI.RadButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnPreview = New Telerik.WinControls.UI.RadButton()
        Me.gv1 = New System.Windows.Forms.DataGridView()
        Me.btnLoad = New Telerik.WinControls.UI.RadButton()
        Me.chkTest = New System.Windows.Forms.CheckBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        CType(Me.btnPreviewBrowser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(7, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(300, 13)
        Me.Label10.TabIndex = 97
        Me.Label10.Text = "Excel Spreadsheet (.xls, .xlsx ) to Load:"
        '
        'txtImport
        '
        Me.txtImport.Location = New System.Drawing.Point(6, 43)
        Me.txtImport.Name = "txtImport"
        Me.txtImport.Size = New System.Drawing.Size(548, 20)
        Me.txtImport.TabIndex = 96
        '
        'btnPreviewBrowser
        '
        Me.btnPreviewBrowser.Location = New System.Drawing.Point(561, 42)
        Me.btnPreviewBrowser.Name = "btnPreviewBrowser"
        Me.btnPreviewBrowser.Size = New System.Drawing.Size(130, 21)
        Me.btnPreviewBrowser.TabIndex = 99
        Me.btnPreviewBrowser.Text = "Browse"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label15.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.Location = New System.Drawing.Point(5, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(460, 26)
        Me.Label15.TabIndex = 49
        Me.Label15.Text = "Import Related Products From Excel"
        '
        'btnPreview
        '
        Me.btnPreview.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.btnPreview.Location = New System.Drawing.Point(6, 113)
        Me.btnPreview.Name = "btnPreview"
        Me.btnPreview.Size = New System.Drawing.Size(130, 22)
        Me.btnPreview.TabIndex = 1
        Me.btnPreview.Text = "Preview"
        '
        'gv1
        '
        Me.gv1.AllowUserToAddRows = False
        Me.gv1.AllowUserToDeleteRows = False
        Me.gv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gv1.Location = New System.Drawing.Point(4, 141)
        Me.gv1.Name = "gv1"
        Me.gv1.ReadOnly = True
        Me.gv1.Size = New System.Drawing.Size(940, 214)
        Me.gv1.TabIndex = 2
        '
        'btnLoad
        '
        Me.btnLoad.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.btnLoad.Location = New System.Drawing.Point(6, 363)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(207, 22)
        Me.btnLoad.TabIndex = 3
        Me.btnLoad.Text = "Load Related Products Data"
        '
        'chkTest
        '
        Me.chkTest.BackColor = System.Drawing.Color.Transparent
        Me.chkTest.Checked = True
        Me.chkTest.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTest.Location = New System.Drawing.Point(230, 367)
        Me.chkTest.Name = "chkTest"
        Me.chkTest.Size = New System.Drawing.Size(300, 17)
        Me.chkTest.TabIndex = 4
        Me.chkTest.Text = "Run Test (validation only, no updates are done)"
        Me.chkTest.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.Location = New System.Drawing.Point(3, 391)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(941, 216)
        Me.ListView1.TabIndex = 5
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'noP_frmImportRelatedProducts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(946, 612)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.chkTest)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.gv1)
        Me.Controls.Add(Me.btnPreview)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.btnPreviewBrowser)
        Me.Controls.Add(Me.txtImport)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label13)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "noP_frmImportRelatedProducts"
        CType(Me.btnPreviewBrowser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLoad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtImport As System.Windows.Forms.TextBox
    Friend WithEvents btnPreviewBrowser As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnPreview As Telerik.WinControls.UI.RadButton
    Friend WithEvents gv1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnLoad As Telerik.WinControls.UI.RadButton
    Friend WithEvents chkTest As System.Windows.Forms.CheckBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
End Class
