<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrand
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
        Me.components = New System.ComponentModel.Container()
        Me.NopProductTypeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btn = New Telerik.WinControls.UI.RadButton()
        Me.Office2010BlueTheme1 = New Telerik.WinControls.Themes.Office2010BlueTheme()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtProdName = New Telerik.WinControls.UI.RadTextBox()
        Me.txtProdnameLong = New Telerik.WinControls.UI.RadTextBox()
        Me.txtURL = New Telerik.WinControls.UI.RadTextBox()
        Me.txtEmailSales = New Telerik.WinControls.UI.RadTextBox()
        Me.txtEmailSupport = New Telerik.WinControls.UI.RadTextBox()
        Me.txtPhone1 = New Telerik.WinControls.UI.RadTextBox()
        Me.txtPhone2 = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ddTheme = New Telerik.WinControls.UI.RadDropDownList()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtLogo = New Telerik.WinControls.UI.RadTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblConfirmation = New System.Windows.Forms.Label()
        CType(Me.NopProductTypeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProdName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProdnameLong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailSales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailSupport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhone1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPhone2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddTheme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NopProductTypeBindingSource
        '
        Me.NopProductTypeBindingSource.DataMember = "Nop_ProductType"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label13.Location = New System.Drawing.Point(3, 2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(491, 26)
        Me.Label13.TabIndex = 95
        Me.Label13.Text = "Branding Preferences"
        '
        'btn
        '
        Me.btn.Location = New System.Drawing.Point(136, 358)
        Me.btn.Name = "btn"
        Me.btn.Size = New System.Drawing.Size(130, 24)
        Me.btn.TabIndex = 96
        Me.btn.Text = "Save Settings"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(710, 27)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "This screen allows you to customize the environment and contact information to yo" & _
            "ur specific company"
        '
        'txtProdName
        '
        Me.txtProdName.Location = New System.Drawing.Point(136, 85)
        Me.txtProdName.Name = "txtProdName"
        Me.txtProdName.Size = New System.Drawing.Size(346, 20)
        Me.txtProdName.TabIndex = 98
        Me.txtProdName.TabStop = False
        Me.txtProdName.Text = "txtProdname"
        '
        'txtProdnameLong
        '
        Me.txtProdnameLong.Location = New System.Drawing.Point(136, 113)
        Me.txtProdnameLong.Name = "txtProdnameLong"
        Me.txtProdnameLong.Size = New System.Drawing.Size(346, 20)
        Me.txtProdnameLong.TabIndex = 99
        Me.txtProdnameLong.TabStop = False
        Me.txtProdnameLong.Text = "RadTextBox2"
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(136, 141)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(346, 20)
        Me.txtURL.TabIndex = 100
        Me.txtURL.TabStop = False
        Me.txtURL.Text = "RadTextBox3"
        '
        'txtEmailSales
        '
        Me.txtEmailSales.Location = New System.Drawing.Point(136, 169)
        Me.txtEmailSales.Name = "txtEmailSales"
        Me.txtEmailSales.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmailSales.Size = New System.Drawing.Size(346, 20)
        Me.txtEmailSales.TabIndex = 101
        Me.txtEmailSales.TabStop = False
        Me.txtEmailSales.Text = "RadTextBox4"
        '
        'txtEmailSupport
        '
        Me.txtEmailSupport.Location = New System.Drawing.Point(136, 197)
        Me.txtEmailSupport.Name = "txtEmailSupport"
        Me.txtEmailSupport.Size = New System.Drawing.Size(346, 20)
        Me.txtEmailSupport.TabIndex = 102
        Me.txtEmailSupport.TabStop = False
        Me.txtEmailSupport.Text = "RadTextBox5"
        '
        'txtPhone1
        '
        Me.txtPhone1.Location = New System.Drawing.Point(136, 225)
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(346, 20)
        Me.txtPhone1.TabIndex = 103
        Me.txtPhone1.TabStop = False
        Me.txtPhone1.Text = "RadTextBox6"
        '
        'txtPhone2
        '
        Me.txtPhone2.Location = New System.Drawing.Point(136, 253)
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(346, 20)
        Me.txtPhone2.TabIndex = 104
        Me.txtPhone2.TabStop = False
        Me.txtPhone2.Text = "RadTextBox7"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 105
        Me.Label2.Text = "Product Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(25, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(87, 13)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "Prod Name Long"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(58, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 107
        Me.Label4.Text = "Your URL"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(51, 172)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 108
        Me.Label5.Text = "Sales Email"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(40, 199)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 109
        Me.Label6.Text = "Support Email"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(65, 226)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 13)
        Me.Label7.TabIndex = 110
        Me.Label7.Text = "Phone 1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(65, 253)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 111
        Me.Label8.Text = "Phone 2"
        '
        'ddTheme
        '
        Me.ddTheme.DropDownAnimationEnabled = True
        Me.ddTheme.Location = New System.Drawing.Point(136, 328)
        Me.ddTheme.Name = "ddTheme"
        Me.ddTheme.ShowImageInEditorArea = True
        Me.ddTheme.Size = New System.Drawing.Size(346, 20)
        Me.ddTheme.TabIndex = 113
        Me.ddTheme.Text = "RadDropDownList1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(48, 331)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(62, 13)
        Me.Label9.TabIndex = 114
        Me.Label9.Text = "App Theme"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(32, 283)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 116
        Me.Label10.Text = "Logo File Name"
        '
        'txtLogo
        '
        Me.txtLogo.Location = New System.Drawing.Point(136, 279)
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.Size = New System.Drawing.Size(346, 20)
        Me.txtLogo.TabIndex = 115
        Me.txtLogo.TabStop = False
        Me.txtLogo.Text = "txtLogo"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(134, 302)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(554, 13)
        Me.Label11.TabIndex = 117
        Me.Label11.Text = "Please copy this file to the to QuaneRex directory in C:\Program Files.  Image sho" & _
            "uld be no larger than 140x45 pixels."
        '
        'lblConfirmation
        '
        Me.lblConfirmation.AutoSize = True
        Me.lblConfirmation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConfirmation.ForeColor = System.Drawing.Color.DarkRed
        Me.lblConfirmation.Location = New System.Drawing.Point(137, 389)
        Me.lblConfirmation.Name = "lblConfirmation"
        Me.lblConfirmation.Size = New System.Drawing.Size(152, 15)
        Me.lblConfirmation.TabIndex = 118
        Me.lblConfirmation.Text = "Settings Saved Sucessfully"
        '
        'frmBrand
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(921, 573)
        Me.Controls.Add(Me.lblConfirmation)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtLogo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ddTheme)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPhone2)
        Me.Controls.Add(Me.txtPhone1)
        Me.Controls.Add(Me.txtEmailSupport)
        Me.Controls.Add(Me.txtEmailSales)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.txtProdnameLong)
        Me.Controls.Add(Me.txtProdName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn)
        Me.Controls.Add(Me.Label13)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmBrand"
        CType(Me.NopProductTypeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProdName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProdnameLong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailSales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailSupport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhone1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPhone2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddTheme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NopProductTypeBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btn As Telerik.WinControls.UI.RadButton
    Friend WithEvents Office2010BlueTheme1 As Telerik.WinControls.Themes.Office2010BlueTheme
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProdName As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtProdnameLong As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtURL As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtEmailSales As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtEmailSupport As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtPhone1 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtPhone2 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ddTheme As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtLogo As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblConfirmation As System.Windows.Forms.Label
End Class
