<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_About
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(noP_About))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.RadPanel1 = New Telerik.WinControls.UI.RadPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPhone1 = New Telerik.WinControls.UI.RadTextBox()
        Me.txtEmailSupport = New Telerik.WinControls.UI.RadTextBox()
        Me.txtEmailSales = New Telerik.WinControls.UI.RadTextBox()
        Me.txtURL = New Telerik.WinControls.UI.RadTextBox()
        Me.txtProdnameLong = New Telerik.WinControls.UI.RadTextBox()
        Me.RadButton1 = New Telerik.WinControls.UI.RadButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtappversion = New Telerik.WinControls.UI.RadTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnopcversion = New Telerik.WinControls.UI.RadTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtprodKey = New Telerik.WinControls.UI.RadTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtorder = New Telerik.WinControls.UI.RadTextBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadPanel1.SuspendLayout()
        CType(Me.txtPhone1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailSupport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEmailSales, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtProdnameLong, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtappversion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtnopcversion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtprodKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtorder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(4, 364)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(150, 38)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.Label9)
        Me.RadPanel1.Controls.Add(Me.txtorder)
        Me.RadPanel1.Controls.Add(Me.Label8)
        Me.RadPanel1.Controls.Add(Me.txtprodKey)
        Me.RadPanel1.Controls.Add(Me.Label2)
        Me.RadPanel1.Controls.Add(Me.txtnopcversion)
        Me.RadPanel1.Controls.Add(Me.Label1)
        Me.RadPanel1.Controls.Add(Me.txtappversion)
        Me.RadPanel1.Controls.Add(Me.RadButton1)
        Me.RadPanel1.Controls.Add(Me.Label7)
        Me.RadPanel1.Controls.Add(Me.Label6)
        Me.RadPanel1.Controls.Add(Me.Label5)
        Me.RadPanel1.Controls.Add(Me.Label4)
        Me.RadPanel1.Controls.Add(Me.Label3)
        Me.RadPanel1.Controls.Add(Me.txtPhone1)
        Me.RadPanel1.Controls.Add(Me.txtEmailSupport)
        Me.RadPanel1.Controls.Add(Me.txtEmailSales)
        Me.RadPanel1.Controls.Add(Me.txtURL)
        Me.RadPanel1.Controls.Add(Me.txtProdnameLong)
        Me.RadPanel1.Controls.Add(Me.PictureBox1)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPanel1.Location = New System.Drawing.Point(9, 9)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.Size = New System.Drawing.Size(580, 405)
        Me.RadPanel1.TabIndex = 133
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(111, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 146
        Me.Label7.Text = "Phone"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(72, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 145
        Me.Label6.Text = "Support Email"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(88, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(63, 13)
        Me.Label5.TabIndex = 144
        Me.Label5.Text = "Sales Email"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(98, 63)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 143
        Me.Label4.Text = "Web Site"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(54, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(98, 13)
        Me.Label3.TabIndex = 142
        Me.Label3.Text = "Application Name"
        '
        'txtPhone1
        '
        Me.txtPhone1.Location = New System.Drawing.Point(161, 162)
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.ReadOnly = True
        Me.txtPhone1.Size = New System.Drawing.Size(375, 22)
        Me.txtPhone1.TabIndex = 139
        Me.txtPhone1.TabStop = False
        '
        'txtEmailSupport
        '
        Me.txtEmailSupport.Location = New System.Drawing.Point(161, 127)
        Me.txtEmailSupport.Name = "txtEmailSupport"
        Me.txtEmailSupport.ReadOnly = True
        Me.txtEmailSupport.Size = New System.Drawing.Size(375, 22)
        Me.txtEmailSupport.TabIndex = 138
        Me.txtEmailSupport.TabStop = False
        '
        'txtEmailSales
        '
        Me.txtEmailSales.Location = New System.Drawing.Point(161, 92)
        Me.txtEmailSales.Name = "txtEmailSales"
        Me.txtEmailSales.ReadOnly = True
        Me.txtEmailSales.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtEmailSales.Size = New System.Drawing.Size(375, 22)
        Me.txtEmailSales.TabIndex = 137
        Me.txtEmailSales.TabStop = False
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(161, 57)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.ReadOnly = True
        Me.txtURL.Size = New System.Drawing.Size(375, 22)
        Me.txtURL.TabIndex = 136
        Me.txtURL.TabStop = False
        '
        'txtProdnameLong
        '
        Me.txtProdnameLong.Location = New System.Drawing.Point(161, 22)
        Me.txtProdnameLong.Name = "txtProdnameLong"
        Me.txtProdnameLong.ReadOnly = True
        Me.txtProdnameLong.Size = New System.Drawing.Size(375, 22)
        Me.txtProdnameLong.TabIndex = 135
        Me.txtProdnameLong.TabStop = False
        '
        'RadButton1
        '
        Me.RadButton1.Location = New System.Drawing.Point(406, 364)
        Me.RadButton1.Name = "RadButton1"
        Me.RadButton1.Size = New System.Drawing.Size(130, 24)
        Me.RadButton1.TabIndex = 150
        Me.RadButton1.Text = "Close"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(43, 201)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 13)
        Me.Label1.TabIndex = 152
        Me.Label1.Text = "Application Version"
        '
        'txtappversion
        '
        Me.txtappversion.Location = New System.Drawing.Point(161, 197)
        Me.txtappversion.Name = "txtappversion"
        Me.txtappversion.ReadOnly = True
        Me.txtappversion.Size = New System.Drawing.Size(375, 20)
        Me.txtappversion.TabIndex = 151
        Me.txtappversion.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(28, 234)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 13)
        Me.Label2.TabIndex = 154
        Me.Label2.Text = "nopCommerce Version"
        '
        'txtnopcversion
        '
        Me.txtnopcversion.Location = New System.Drawing.Point(161, 230)
        Me.txtnopcversion.Name = "txtnopcversion"
        Me.txtnopcversion.ReadOnly = True
        Me.txtnopcversion.Size = New System.Drawing.Size(375, 20)
        Me.txtnopcversion.TabIndex = 153
        Me.txtnopcversion.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(80, 270)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 156
        Me.Label8.Text = "Product Key"
        '
        'txtprodKey
        '
        Me.txtprodKey.Location = New System.Drawing.Point(161, 265)
        Me.txtprodKey.Name = "txtprodKey"
        Me.txtprodKey.ReadOnly = True
        Me.txtprodKey.Size = New System.Drawing.Size(375, 20)
        Me.txtprodKey.TabIndex = 155
        Me.txtprodKey.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(65, 304)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(81, 13)
        Me.Label9.TabIndex = 158
        Me.Label9.Text = "Order Number"
        '
        'txtorder
        '
        Me.txtorder.Location = New System.Drawing.Point(161, 301)
        Me.txtorder.Name = "txtorder"
        Me.txtorder.ReadOnly = True
        Me.txtorder.Size = New System.Drawing.Size(375, 20)
        Me.txtorder.TabIndex = 157
        Me.txtorder.TabStop = False
        '
        'noP_About
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(598, 423)
        Me.Controls.Add(Me.RadPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "noP_About"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadPanel1.ResumeLayout(False)
        Me.RadPanel1.PerformLayout()
        CType(Me.txtPhone1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailSupport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEmailSales, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtProdnameLong, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadButton1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtappversion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtnopcversion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtprodKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtorder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents RadPanel1 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPhone1 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtEmailSupport As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtEmailSales As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtURL As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtProdnameLong As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadButton1 As Telerik.WinControls.UI.RadButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnopcversion As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtappversion As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtprodKey As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtorder As Telerik.WinControls.UI.RadTextBox
End Class
