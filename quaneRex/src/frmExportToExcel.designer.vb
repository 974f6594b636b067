<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExportToExcel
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
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.RadProgressBar1 = New Telerik.WinControls.UI.RadProgressBar()
        Me.lblTotal = New Telerik.WinControls.UI.RadLabel()
        Me.chk = New Telerik.WinControls.UI.RadCheckBox()
        Me.btnLoad = New Telerik.WinControls.UI.RadButton()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.txtTo = New Telerik.WinControls.UI.RadSpinEditor()
        Me.txtFrom = New Telerik.WinControls.UI.RadSpinEditor()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.dg = New Telerik.WinControls.UI.RadGridView()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        CType(Me.RadProgressBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblTotal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLoad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dg.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "xls"
        Me.SaveFileDialog1.FileName = "Products.txt"
        Me.SaveFileDialog1.InitialDirectory = "c:\"
        '
        'RadProgressBar1
        '
        Me.RadProgressBar1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RadProgressBar1.ImageIndex = -1
        Me.RadProgressBar1.ImageKey = ""
        Me.RadProgressBar1.ImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.RadProgressBar1.Location = New System.Drawing.Point(868, 7)
        Me.RadProgressBar1.Name = "RadProgressBar1"
        Me.RadProgressBar1.SeparatorColor1 = System.Drawing.Color.White
        Me.RadProgressBar1.SeparatorColor2 = System.Drawing.Color.White
        Me.RadProgressBar1.SeparatorColor3 = System.Drawing.Color.White
        Me.RadProgressBar1.SeparatorColor4 = System.Drawing.Color.White
        Me.RadProgressBar1.Size = New System.Drawing.Size(30, 23)
        Me.RadProgressBar1.TabIndex = 104
        Me.RadProgressBar1.Visible = False
        '
        'lblTotal
        '
        Me.lblTotal.Location = New System.Drawing.Point(12, 67)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(43, 16)
        Me.lblTotal.TabIndex = 103
        Me.lblTotal.Text = "lblTotal"
        '
        'chk
        '
        Me.chk.Location = New System.Drawing.Point(724, 12)
        Me.chk.Name = "chk"
        Me.chk.Size = New System.Drawing.Size(138, 18)
        Me.chk.TabIndex = 102
        Me.chk.Text = "Published Records Only"
        Me.chk.Visible = False
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(307, 42)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(87, 24)
        Me.btnLoad.TabIndex = 100
        Me.btnLoad.Text = "Load"
        '
        'RadLabel2
        '
        Me.RadLabel2.Location = New System.Drawing.Point(189, 49)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(16, 16)
        Me.RadLabel2.TabIndex = 99
        Me.RadLabel2.Text = "to"
        '
        'txtTo
        '
        Me.txtTo.Location = New System.Drawing.Point(228, 45)
        Me.txtTo.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.txtTo.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTo.Name = "txtTo"
        '
        '
        '
        Me.txtTo.RootElement.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.WrapAroundChildren
        Me.txtTo.ShowBorder = True
        Me.txtTo.Size = New System.Drawing.Size(63, 20)
        Me.txtTo.TabIndex = 98
        Me.txtTo.TabStop = False
        Me.txtTo.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(112, 45)
        Me.txtFrom.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.txtFrom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtFrom.Name = "txtFrom"
        '
        '
        '
        Me.txtFrom.RootElement.AutoSizeMode = Telerik.WinControls.RadAutoSizeMode.WrapAroundChildren
        Me.txtFrom.ShowBorder = True
        Me.txtFrom.Size = New System.Drawing.Size(63, 20)
        Me.txtFrom.TabIndex = 97
        Me.txtFrom.TabStop = False
        Me.txtFrom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RadLabel1
        '
        Me.RadLabel1.Location = New System.Drawing.Point(7, 48)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(86, 16)
        Me.RadLabel1.TabIndex = 96
        Me.RadLabel1.Text = "Select Records:"
        '
        'dg
        '
        Me.dg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dg.Location = New System.Drawing.Point(5, 92)
        Me.dg.Name = "dg"
        Me.dg.Size = New System.Drawing.Size(892, 478)
        Me.dg.TabIndex = 95
        Me.dg.Text = "dg"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.Location = New System.Drawing.Point(12, 14)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(706, 26)
        Me.Label13.TabIndex = 94
        Me.Label13.Text = "Export Your nopCommerce Data To Excel"
        '
        'RadButton1
        '
        Me.RadButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RadButton1.Location = New System.Drawing.Point(768, 42)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(124, 24)
        Me.RadButton1.TabIndex = 105
        Me.RadButton1.Text = "Export to Excel"
        '
        'frmExportToExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(904, 581)
        Me.Controls.Add(Me.RadButton1)
        Me.Controls.Add(Me.RadProgressBar1)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.chk)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.RadLabel2)
        Me.Controls.Add(Me.txtTo)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.RadLabel1)
        Me.Controls.Add(Me.dg)
        Me.Controls.Add(Me.Label13)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmExportToExcel"
        CType(Me.RadProgressBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblTotal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLoad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents dg As Telerik.WinControls.UI.RadGridView
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents txtFrom As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents txtTo As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents btnLoad As Telerik.WinControls.UI.RadButton
    Friend WithEvents chk As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents lblTotal As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents RadProgressBar1 As Telerik.WinControls.UI.RadProgressBar
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
End Class
