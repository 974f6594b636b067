<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_MaintValueTables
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnProductTemplate = New System.Windows.Forms.Button()
        Me.dgProductTemplate = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.dgSettings = New System.Windows.Forms.DataGridView()
        Me.NopProductTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgProductTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NopProductTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(0, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(921, 501)
        Me.TabControl1.TabIndex = 4
        Me.TabControl1.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnProductTemplate)
        Me.TabPage2.Controls.Add(Me.dgProductTemplate)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(913, 475)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Product Templates"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnProductTemplate
        '
        Me.btnProductTemplate.Location = New System.Drawing.Point(837, 3)
        Me.btnProductTemplate.Name = "btnProductTemplate"
        Me.btnProductTemplate.Size = New System.Drawing.Size(68, 32)
        Me.btnProductTemplate.TabIndex = 2
        Me.btnProductTemplate.Text = "Save"
        Me.btnProductTemplate.UseVisualStyleBackColor = True
        '
        'dgProductTemplate
        '
        Me.dgProductTemplate.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgProductTemplate.Location = New System.Drawing.Point(3, 36)
        Me.dgProductTemplate.Name = "dgProductTemplate"
        Me.dgProductTemplate.Size = New System.Drawing.Size(914, 444)
        Me.dgProductTemplate.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnSettings)
        Me.TabPage3.Controls.Add(Me.dgSettings)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(913, 475)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Settings"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Location = New System.Drawing.Point(833, -1)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(68, 32)
        Me.btnSettings.TabIndex = 4
        Me.btnSettings.Text = "Save"
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'dgSettings
        '
        Me.dgSettings.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgSettings.Location = New System.Drawing.Point(-1, 32)
        Me.dgSettings.Name = "dgSettings"
        Me.dgSettings.Size = New System.Drawing.Size(914, 444)
        Me.dgSettings.TabIndex = 3
        '
        'NopProductTypeBindingSource
        '
        Me.NopProductTypeBindingSource.DataMember = "Nop_ProductType"
        '
        'noP_MaintValueTables
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(921, 573)
        Me.Controls.Add(Me.TabControl1)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "noP_MaintValueTables"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgProductTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NopProductTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents NopProductTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dgProductTemplate As System.Windows.Forms.DataGridView
    Friend WithEvents btnProductTemplate As System.Windows.Forms.Button
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents dgSettings As System.Windows.Forms.DataGridView
End Class
