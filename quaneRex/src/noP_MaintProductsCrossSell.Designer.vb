<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_MaintProductsCrossSell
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
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.txtSearchBy = New System.Windows.Forms.TextBox()
        Me.cmbSearchBy = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFilterRel = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.tvMap = New System.Windows.Forms.TreeView()
        Me.txtSearchByProd = New System.Windows.Forms.TextBox()
        Me.cmbSearchbyProd = New System.Windows.Forms.ComboBox()
        Me.btnFilterProd = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tvProducts = New System.Windows.Forms.TreeView()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(3, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(691, 29)
        Me.Label9.TabIndex = 36
        Me.Label9.Text = "Create cross sells by dragging the cross-sell product name at right under the main product at left.  " & _
            "Remove cross sells by dragging the product from under the main product back to the product tree."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label5.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label5.Location = New System.Drawing.Point(1, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(215, 26)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Edit Cross Sells"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 66)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtSearchBy)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbSearchBy)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnFilterRel)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvMap)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel2.Controls.Add(Me.txtSearchByProd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.cmbSearchbyProd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btnFilterProd)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel2.Controls.Add(Me.tvProducts)
        Me.SplitContainer1.Size = New System.Drawing.Size(967, 507)
        Me.SplitContainer1.SplitterDistance = 479
        Me.SplitContainer1.TabIndex = 5
        '
        'txtSearchBy
        '
        Me.txtSearchBy.Location = New System.Drawing.Point(207, 22)
        Me.txtSearchBy.Name = "txtSearchBy"
        Me.txtSearchBy.Size = New System.Drawing.Size(176, 20)
        Me.txtSearchBy.TabIndex = 56
        '
        'cmbSearchBy
        '
        Me.cmbSearchBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchBy.FormattingEnabled = True
        Me.cmbSearchBy.Location = New System.Drawing.Point(80, 22)
        Me.cmbSearchBy.Name = "cmbSearchBy"
        Me.cmbSearchBy.Size = New System.Drawing.Size(121, 21)
        Me.cmbSearchBy.TabIndex = 54
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 15)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Cross Sells"
        '
        'btnFilterRel
        '
        Me.btnFilterRel.Location = New System.Drawing.Point(389, 21)
        Me.btnFilterRel.Name = "btnFilterRel"
        Me.btnFilterRel.Size = New System.Drawing.Size(67, 21)
        Me.btnFilterRel.TabIndex = 30
        Me.btnFilterRel.Text = "Go"
        Me.btnFilterRel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(2, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Filter"
        '
        'tvMap
        '
        Me.tvMap.AllowDrop = True
        Me.tvMap.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvMap.HotTracking = True
        Me.tvMap.Location = New System.Drawing.Point(0, 46)
        Me.tvMap.Name = "tvMap"
        Me.tvMap.Size = New System.Drawing.Size(479, 458)
        Me.tvMap.TabIndex = 3
        '
        'txtSearchByProd
        '
        Me.txtSearchByProd.Location = New System.Drawing.Point(213, 23)
        Me.txtSearchByProd.Name = "txtSearchByProd"
        Me.txtSearchByProd.Size = New System.Drawing.Size(176, 20)
        Me.txtSearchByProd.TabIndex = 63
        '
        'cmbSearchbyProd
        '
        Me.cmbSearchbyProd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSearchbyProd.FormattingEnabled = True
        Me.cmbSearchbyProd.Location = New System.Drawing.Point(86, 23)
        Me.cmbSearchbyProd.Name = "cmbSearchbyProd"
        Me.cmbSearchbyProd.Size = New System.Drawing.Size(121, 21)
        Me.cmbSearchbyProd.TabIndex = 61
        '
        'btnFilterProd
        '
        Me.btnFilterProd.Location = New System.Drawing.Point(395, 21)
        Me.btnFilterProd.Name = "btnFilterProd"
        Me.btnFilterProd.Size = New System.Drawing.Size(63, 21)
        Me.btnFilterProd.TabIndex = 60
        Me.btnFilterProd.Text = "Go"
        Me.btnFilterProd.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 15)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Product Master"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Filter"
        '
        'tvProducts
        '
        Me.tvProducts.AllowDrop = True
        Me.tvProducts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvProducts.FullRowSelect = True
        Me.tvProducts.Location = New System.Drawing.Point(2, 46)
        Me.tvProducts.Name = "tvProducts"
        Me.tvProducts.Size = New System.Drawing.Size(482, 458)
        Me.tvProducts.TabIndex = 4
        '
        'noP_MaintProductsCrossSell
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(967, 573)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "noP_MaintProductsCrossSell"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tvProducts As System.Windows.Forms.TreeView
    Friend WithEvents tvMap As System.Windows.Forms.TreeView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnFilterRel As System.Windows.Forms.Button
    Friend WithEvents btnFilterProd As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbSearchBy As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtSearchBy As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchByProd As System.Windows.Forms.TextBox
    Friend WithEvents cmbSearchbyProd As System.Windows.Forms.ComboBox
End Class
