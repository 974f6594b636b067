<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_MaintProductStoreMapping
    Inherits quaneRex.frmCommon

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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkLoadExistingAssignments = New System.Windows.Forms.CheckBox()
        Me.tvStores = New TreeViewMS.TreeViewMS()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbSearchBy = New System.Windows.Forms.ComboBox()
        Me.txtSearchBy = New System.Windows.Forms.TextBox()
        Me.btnFilterProd = New System.Windows.Forms.Button()
        Me.tvProducts = New TreeViewMS.TreeViewMS()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label2.Location = New System.Drawing.Point(0, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(314, 26)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Product To Store Mapping"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(4, 36)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(814, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Limit products to stores by dragging the selected products at right onto a store at left.  Drag a product from under a store back to the right to remove it."
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 56)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkLoadExistingAssignments)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvStores)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmbSearchBy)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtSearchBy)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnFilterProd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tvProducts)
        Me.SplitContainer1.Size = New System.Drawing.Size(906, 514)
        Me.SplitContainer1.SplitterDistance = 378
        Me.SplitContainer1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "Stores"
        '
        'chkLoadExistingAssignments
        '
        Me.chkLoadExistingAssignments.BackColor = System.Drawing.Color.Transparent
        Me.chkLoadExistingAssignments.Location = New System.Drawing.Point(5, 13)
        Me.chkLoadExistingAssignments.Name = "chkLoadExistingAssignments"
        Me.chkLoadExistingAssignments.Size = New System.Drawing.Size(366, 23)
        Me.chkLoadExistingAssignments.TabIndex = 56
        Me.chkLoadExistingAssignments.Text = "Load Existing Product Assignments When I Select Store"
        Me.chkLoadExistingAssignments.UseVisualStyleBackColor = False
        '
        'tvStores
        '
        Me.tvStores.AllowDrop = True
        Me.tvStores.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvStores.Location = New System.Drawing.Point(3, 35)
        Me.tvStores.Name = "tvStores"
        Me.tvStores.Size = New System.Drawing.Size(372, 476)
        Me.tvStores.TabIndex = 55
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Products"
        '
        'cmbSearchBy
        '
        Me.cmbSearchBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchBy.FormattingEnabled = True
        Me.cmbSearchBy.Location = New System.Drawing.Point(80, 12)
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.cmbSearchBy.Size = New System.Drawing.Size(121, 21)
        Me.cmbSearchBy.TabIndex = 58
        '
        'txtSearchBy
        '
        Me.txtSearchBy.Location = New System.Drawing.Point(207, 12)
        Me.txtSearchBy.Name = "txtSearchBy"
        Me.txtSearchBy.Size = New System.Drawing.Size(176, 20)
        Me.txtSearchBy.TabIndex = 59
        '
        'btnFilterProd
        '
        Me.btnFilterProd.Location = New System.Drawing.Point(389, 11)
        Me.btnFilterProd.Name = "btnFilterProd"
        Me.btnFilterProd.Size = New System.Drawing.Size(67, 21)
        Me.btnFilterProd.TabIndex = 60
        Me.btnFilterProd.Text = "Go"
        Me.btnFilterProd.UseVisualStyleBackColor = True
        '
        'tvProducts
        '
        Me.tvProducts.AllowDrop = True
        Me.tvProducts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvProducts.Location = New System.Drawing.Point(3, 35)
        Me.tvProducts.Name = "tvProducts"
        Me.tvProducts.Size = New System.Drawing.Size(518, 476)
        Me.tvProducts.TabIndex = 61
        '
        'noP_MaintProductStoreMapping
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(910, 586)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "noP_MaintProductStoreMapping"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkLoadExistingAssignments As System.Windows.Forms.CheckBox
    Friend WithEvents tvStores As TreeViewMS.TreeViewMS
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSearchBy As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearchBy As System.Windows.Forms.TextBox
    Friend WithEvents btnFilterProd As System.Windows.Forms.Button
    Friend WithEvents tvProducts As TreeViewMS.TreeViewMS
End Class
