<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_Settings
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
        Dim GridViewDataColumn1 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn2 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn3 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn4 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Me.gvSettings = New Telerik.WinControls.UI.RadGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblSettingsInstructions = New System.Windows.Forms.Label()
        Me.lblConfirm = New System.Windows.Forms.Label()
        CType(Me.gvSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gvSettings
        '
        Me.gvSettings.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gvSettings.Location = New System.Drawing.Point(1, 74)
        Me.gvSettings.MasterTemplate.AllowAddNewRow = False
        Me.gvSettings.MasterTemplate.AllowDeleteRow = False
        Me.gvSettings.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewDataColumn1.HeaderText = "Id"
        GridViewDataColumn1.IsVisible = False
        GridViewDataColumn1.Name = "Id"
        GridViewDataColumn1.ReadOnly = True
        GridViewDataColumn1.Width = 45
        GridViewDataColumn2.HeaderText = "Name"
        GridViewDataColumn2.Name = "Name"
        GridViewDataColumn2.ReadOnly = True
        GridViewDataColumn2.Width = 400
        GridViewDataColumn3.HeaderText = "Value"
        GridViewDataColumn3.Name = "Value"
        GridViewDataColumn3.Width = 600
        GridViewDataColumn4.HeaderText = "Store"
        GridViewDataColumn4.Name = "StoreId"
        GridViewDataColumn4.ReadOnly = True
        GridViewDataColumn4.Width = 60
        Me.gvSettings.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewDataColumn1, GridViewDataColumn2, GridViewDataColumn3, GridViewDataColumn4})
        Me.gvSettings.Name = "gvSettings"
        Me.gvSettings.Size = New System.Drawing.Size(1100, 520)
        Me.gvSettings.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.Location = New System.Drawing.Point(12, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(706, 26)
        Me.Label13.TabIndex = 95
        Me.Label13.Text = "Manage nopCommerce Globals"
        '
        'lblSettingsInstructions
        '
        Me.lblSettingsInstructions.AutoSize = True
        Me.lblSettingsInstructions.Location = New System.Drawing.Point(14, 35)
        Me.lblSettingsInstructions.Name = "lblSettingsInstructions"
        Me.lblSettingsInstructions.Size = New System.Drawing.Size(528, 13)
        Me.lblSettingsInstructions.TabIndex = 96
        Me.lblSettingsInstructions.Text = "Change a setting in the Value column.  The change is saved to the store when you leave the cell."
        '
        'lblConfirm
        '
        Me.lblConfirm.AutoSize = True
        Me.lblConfirm.ForeColor = System.Drawing.Color.SteelBlue
        Me.lblConfirm.Location = New System.Drawing.Point(14, 53)
        Me.lblConfirm.Name = "lblConfirm"
        Me.lblConfirm.Size = New System.Drawing.Size(0, 13)
        Me.lblConfirm.TabIndex = 97
        '
        'noP_Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(1103, 602)
        Me.Controls.Add(Me.lblConfirm)
        Me.Controls.Add(Me.lblSettingsInstructions)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.gvSettings)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "noP_Settings"
        CType(Me.gvSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gvSettings As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblSettingsInstructions As System.Windows.Forms.Label
    Friend WithEvents lblConfirm As System.Windows.Forms.Label
End Class
