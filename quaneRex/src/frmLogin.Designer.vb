Imports Telerik.WinControls
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits Telerik.WinControls.UI.RadForm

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
        Me.btnLogin = New Telerik.WinControls.UI.RadButton()
        Me.txtUN = New Telerik.WinControls.UI.RadTextBoxControl()
        Me.txtPass = New Telerik.WinControls.UI.RadTextBoxControl()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RadLabel3 = New Telerik.WinControls.UI.RadLabel()
        Me.lblFeedback = New Telerik.WinControls.UI.RadLabel()
        Me.Office2010BlueTheme1 = New Telerik.WinControls.Themes.Office2010BlueTheme()
        Me.RadLabel4 = New Telerik.WinControls.UI.RadLabel()
        CType(Me.btnLogin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtUN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPass, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFeedback, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnLogin
        '
        Me.btnLogin.Location = New System.Drawing.Point(29, 180)
        Me.btnLogin.Name = "btnLogin"
        Me.btnLogin.Size = New System.Drawing.Size(110, 24)
        Me.btnLogin.TabIndex = 0
        Me.btnLogin.Text = "Login"
        '
        'txtUN
        '
        Me.txtUN.Location = New System.Drawing.Point(29, 91)
        Me.txtUN.Name = "txtUN"
        Me.txtUN.Size = New System.Drawing.Size(331, 20)
        Me.txtUN.TabIndex = 1
        '
        'txtPass
        '
        Me.txtPass.Location = New System.Drawing.Point(29, 154)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPass.Size = New System.Drawing.Size(331, 20)
        Me.txtPass.TabIndex = 2
        '
        'RadLabel1
        '
        Me.RadLabel1.Location = New System.Drawing.Point(29, 72)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(188, 18)
        Me.RadLabel1.TabIndex = 3
        Me.RadLabel1.Text = "nopCommerce Administration Login"
        '
        'RadLabel2
        '
        Me.RadLabel2.Location = New System.Drawing.Point(29, 136)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(130, 18)
        Me.RadLabel2.TabIndex = 4
        Me.RadLabel2.Text = "nopCommerce Password"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label5.Location = New System.Drawing.Point(25, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(421, 26)
        Me.Label5.TabIndex = 10001
        Me.Label5.Text = "Login to Your Store"
        '
        'RadLabel3
        '
        Me.RadLabel3.Location = New System.Drawing.Point(26, 37)
        Me.RadLabel3.Name = "RadLabel3"
        Me.RadLabel3.Size = New System.Drawing.Size(384, 18)
        Me.RadLabel3.TabIndex = 10002
        Me.RadLabel3.Text = "Login with your nopCommerce Administration account name and password"
        '
        'lblFeedback
        '
        Me.lblFeedback.AutoSize = False
        Me.lblFeedback.Location = New System.Drawing.Point(29, 217)
        Me.lblFeedback.Name = "lblFeedback"
        Me.lblFeedback.Size = New System.Drawing.Size(417, 41)
        Me.lblFeedback.TabIndex = 10003
        Me.lblFeedback.Text = "OK"
        '
        'RadLabel4
        '
        Me.RadLabel4.ForeColor = System.Drawing.Color.DimGray
        Me.RadLabel4.Location = New System.Drawing.Point(29, 114)
        Me.RadLabel4.Name = "RadLabel4"
        Me.RadLabel4.Size = New System.Drawing.Size(283, 18)
        Me.RadLabel4.TabIndex = 10004
        Me.RadLabel4.Text = "Account must be a member of the Administrator Group"
        '
        'frmLogin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(486, 267)
        Me.Controls.Add(Me.RadLabel4)
        Me.Controls.Add(Me.lblFeedback)
        Me.Controls.Add(Me.RadLabel3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.RadLabel2)
        Me.Controls.Add(Me.RadLabel1)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.txtUN)
        Me.Controls.Add(Me.btnLogin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmLogin"
        Me.RootElement.ApplyShapeToControl = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuaneRex Login"
        Me.TopMost = True
        CType(Me.btnLogin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtUN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPass, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFeedback, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnLogin As Telerik.WinControls.UI.RadButton
    Friend WithEvents txtUN As Telerik.WinControls.UI.RadTextBoxControl
    Friend WithEvents txtPass As Telerik.WinControls.UI.RadTextBoxControl
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadLabel3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblFeedback As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Office2010BlueTheme1 As Telerik.WinControls.Themes.Office2010BlueTheme
    Friend WithEvents RadLabel4 As Telerik.WinControls.UI.RadLabel
End Class
