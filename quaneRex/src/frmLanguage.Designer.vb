<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLanguage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridViewDataColumn1 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn2 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn3 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn4 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDataColumn5 As Telerik.WinControls.UI.GridViewDataColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.RadGridView1 = New Telerik.WinControls.UI.RadGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblLangInstructions = New System.Windows.Forms.Label()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'RadGridView1
        Me.RadGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadGridView1.EnableFastScrolling = True
        Me.RadGridView1.Location = New System.Drawing.Point(1, 58)
        Me.RadGridView1.MasterTemplate.AllowAddNewRow = False
        Me.RadGridView1.MasterTemplate.AllowDeleteRow = False
        Me.RadGridView1.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewDataColumn1.FormatString = ""
        GridViewDataColumn1.HeaderText = "Id"
        GridViewDataColumn1.IsVisible = False
        GridViewDataColumn1.Name = "Id"
        GridViewDataColumn1.Width = 45
        GridViewDataColumn2.FormatString = ""
        GridViewDataColumn2.HeaderText = "Language"
        GridViewDataColumn2.Name = "LangNo"
        GridViewDataColumn2.Width = 288
        GridViewDataColumn3.FormatString = ""
        GridViewDataColumn3.HeaderText = "Form Name"
        GridViewDataColumn3.Name = "FormName"
        GridViewDataColumn3.Width = 288
        GridViewDataColumn4.FormatString = ""
        GridViewDataColumn4.HeaderText = "Control Type"
        GridViewDataColumn4.Name = "ControlType"
        GridViewDataColumn4.Width = 288
        GridViewDataColumn5.FormatString = ""
        GridViewDataColumn5.HeaderText = "Text"
        GridViewDataColumn5.Name = "ControlText"
        GridViewDataColumn5.Width = 289
        Me.RadGridView1.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewDataColumn1, GridViewDataColumn2, GridViewDataColumn3, GridViewDataColumn4, GridViewDataColumn5})
        Me.RadGridView1.MasterTemplate.DataSource = Me.BindingSource1
        Me.RadGridView1.MasterTemplate.ShowGroupedColumns = True
        Me.RadGridView1.Name = "RadGridView1"
        Me.RadGridView1.Size = New System.Drawing.Size(1170, 532)
        Me.RadGridView1.TabIndex = 0
        Me.RadGridView1.Text = "RadGridView1"
        'Label13
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.Location = New System.Drawing.Point(12, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(706, 26)
        Me.Label13.TabIndex = 95
        Me.Label13.Text = "Maintain Language Settings"
        'lblLangInstructions
        Me.lblLangInstructions.AutoSize = True
        Me.lblLangInstructions.Location = New System.Drawing.Point(14, 35)
        Me.lblLangInstructions.Name = "lblLangInstructions"
        Me.lblLangInstructions.Size = New System.Drawing.Size(528, 13)
        Me.lblLangInstructions.TabIndex = 96
        Me.lblLangInstructions.Text = "Change the text in the Text Column to edit the labels on the forms.  Changes are " & _
            "saved when you change rows"
        'frmLanguage
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.ClientSize = New System.Drawing.Size(1173, 602)
        Me.Controls.Add(Me.lblLangInstructions)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.RadGridView1)
        Me.Name = "frmLanguage"
        Me.Text = "frmLanguage"
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents RadGridView1 As Telerik.WinControls.UI.RadGridView
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblLangInstructions As System.Windows.Forms.Label
End Class
