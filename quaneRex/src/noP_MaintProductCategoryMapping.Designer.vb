<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_MaintProductCategoryMapping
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(noP_MaintProductCategoryMapping))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tvcat1 = New TreeViewMS.TreeViewMS()
        Me.chkLoadExistingAssignments = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tvProducts = New TreeViewMS.TreeViewMS()
        Me.cmbSearchBy = New System.Windows.Forms.ComboBox()
        Me.cmbSearchCriteria = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnLoadProducts = New System.Windows.Forms.Button()
        Me.numDispOrder = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtSearchBy = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPID = New System.Windows.Forms.Label()
        Me.lblNode = New System.Windows.Forms.Label()
        Me.lblDBDisplayOrder = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.numDispOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.Color.AliceBlue
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 66)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvcat1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkLoadExistingAssignments)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tvProducts)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmbSearchBy)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmbSearchCriteria)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnLoadProducts)
        Me.SplitContainer1.Panel2.Controls.Add(Me.numDispOrder)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtSearchBy)
        Me.SplitContainer1.Size = New System.Drawing.Size(906, 712)
        Me.SplitContainer1.SplitterDistance = 250
        Me.SplitContainer1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 13)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "Manufacturers"
        '
        'tvcat1
        '
        Me.tvcat1.AllowDrop = True
        Me.tvcat1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvcat1.Location = New System.Drawing.Point(2, 54)
        Me.tvcat1.Name = "tvcat1"
        Me.tvcat1.SelectedNodes = CType(resources.GetObject("tvcat1.SelectedNodes"), System.Collections.ArrayList)
        Me.tvcat1.Size = New System.Drawing.Size(245, 655)
        Me.tvcat1.TabIndex = 55
        '
        'chkLoadExistingAssignments
        '
        Me.chkLoadExistingAssignments.BackColor = System.Drawing.Color.Transparent
        Me.chkLoadExistingAssignments.Location = New System.Drawing.Point(7, 31)
        Me.chkLoadExistingAssignments.Name = "chkLoadExistingAssignments"
        Me.chkLoadExistingAssignments.Size = New System.Drawing.Size(191, 17)
        Me.chkLoadExistingAssignments.TabIndex = 54
        Me.chkLoadExistingAssignments.Text = "Load Existing Product Assignments"
        Me.chkLoadExistingAssignments.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(4, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "Products"
        '
        'tvProducts
        '
        Me.tvProducts.AllowDrop = True
        Me.tvProducts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvProducts.Location = New System.Drawing.Point(4, 54)
        Me.tvProducts.Name = "tvProducts"
        Me.tvProducts.SelectedNodes = CType(resources.GetObject("tvProducts.SelectedNodes"), System.Collections.ArrayList)
        Me.tvProducts.Size = New System.Drawing.Size(645, 655)
        Me.tvProducts.TabIndex = 53
        '
        'cmbSearchBy
        '
        Me.cmbSearchBy.FormattingEnabled = True
        Me.cmbSearchBy.Location = New System.Drawing.Point(72, 28)
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.cmbSearchBy.Size = New System.Drawing.Size(121, 21)
        Me.cmbSearchBy.TabIndex = 52
        '
        'cmbSearchCriteria
        '
        Me.cmbSearchCriteria.FormattingEnabled = True
        Me.cmbSearchCriteria.Location = New System.Drawing.Point(199, 28)
        Me.cmbSearchCriteria.Name = "cmbSearchCriteria"
        Me.cmbSearchCriteria.Size = New System.Drawing.Size(176, 21)
        Me.cmbSearchCriteria.TabIndex = 53
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(487, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "Product Order"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnLoadProducts
        '
        Me.btnLoadProducts.Location = New System.Drawing.Point(381, 28)
        Me.btnLoadProducts.Name = "btnLoadProducts"
        Me.btnLoadProducts.Size = New System.Drawing.Size(98, 22)
        Me.btnLoadProducts.TabIndex = 40
        Me.btnLoadProducts.Text = "Get Products"
        Me.btnLoadProducts.UseVisualStyleBackColor = True
        '
        'numDispOrder
        '
        Me.numDispOrder.Location = New System.Drawing.Point(583, 28)
        Me.numDispOrder.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.numDispOrder.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numDispOrder.Name = "numDispOrder"
        Me.numDispOrder.Size = New System.Drawing.Size(66, 20)
        Me.numDispOrder.TabIndex = 41
        Me.numDispOrder.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(2, 33)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 50
        Me.Label6.Text = "Search By "
        '
        'txtSearchBy
        '
        Me.txtSearchBy.Location = New System.Drawing.Point(194, 28)
        Me.txtSearchBy.Name = "txtSearchBy"
        Me.txtSearchBy.Size = New System.Drawing.Size(176, 20)
        Me.txtSearchBy.TabIndex = 51
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(4, 40)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(794, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "First select the nodes by clicking on them, then assign products to categories by" & _
    " dragging and dropping selected products at right to the appropriate category on" & _
    " the left"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label2.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label2.Location = New System.Drawing.Point(2, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(271, 26)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Product / Category Mapping"
        '
        'lblPID
        '
        Me.lblPID.Location = New System.Drawing.Point(648, 33)
        Me.lblPID.Name = "lblPID"
        Me.lblPID.Size = New System.Drawing.Size(35, 13)
        Me.lblPID.TabIndex = 42
        Me.lblPID.Text = "lblPID"
        Me.lblPID.Visible = False
        '
        'lblNode
        '
        Me.lblNode.Location = New System.Drawing.Point(689, 33)
        Me.lblNode.Name = "lblNode"
        Me.lblNode.Size = New System.Drawing.Size(43, 13)
        Me.lblNode.TabIndex = 43
        Me.lblNode.Text = "lblNode"
        Me.lblNode.Visible = False
        '
        'lblDBDisplayOrder
        '
        Me.lblDBDisplayOrder.Location = New System.Drawing.Point(738, 33)
        Me.lblDBDisplayOrder.Name = "lblDBDisplayOrder"
        Me.lblDBDisplayOrder.Size = New System.Drawing.Size(90, 13)
        Me.lblDBDisplayOrder.TabIndex = 44
        Me.lblDBDisplayOrder.Text = "lblDBDisplayorder"
        Me.lblDBDisplayOrder.Visible = False
        '
        'noP_MaintProductCategoryMapping
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(910, 780)
        Me.Controls.Add(Me.lblDBDisplayOrder)
        Me.Controls.Add(Me.lblNode)
        Me.Controls.Add(Me.lblPID)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "noP_MaintProductCategoryMapping"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.numDispOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents btnLoadProducts As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numDispOrder As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPID As System.Windows.Forms.Label
    Friend WithEvents lblNode As System.Windows.Forms.Label
    Friend WithEvents lblDBDisplayOrder As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbSearchCriteria As System.Windows.Forms.ComboBox
    Friend WithEvents cmbSearchBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSearchBy As System.Windows.Forms.TextBox
    Friend WithEvents chkLoadExistingAssignments As System.Windows.Forms.CheckBox
    Friend WithEvents tvcat1 As TreeViewMS.TreeViewMS
    Friend WithEvents tvProducts As TreeViewMS.TreeViewMS
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
