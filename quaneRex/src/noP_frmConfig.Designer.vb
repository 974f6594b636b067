<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class noP_frmConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(noP_frmConfig))
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabSelectDBType = New System.Windows.Forms.TabPage()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.tabSQLDatabase = New System.Windows.Forms.TabPage()
        Me.RadListControl1 = New Telerik.WinControls.UI.RadListControl()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtStoreNameSetting = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtnopCVersion = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtWinAuthUserName = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.rbWindows = New System.Windows.Forms.RadioButton()
        Me.rbSQL = New System.Windows.Forms.RadioButton()
        Me.lblconfirm = New System.Windows.Forms.Label()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblerr = New System.Windows.Forms.Label()
        Me.txtServerName = New System.Windows.Forms.TextBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.txtDBName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnDetect = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabSQLCE = New System.Windows.Forms.TabPage()
        Me.lblConfirm2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtSQLCELocation = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnBrowseSQLCE = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabImages = New System.Windows.Forms.TabPage()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblMediaInDbState = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblStoreImagesIn = New System.Windows.Forms.Label()
        Me.txtLocalImages = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabSelectDBType.SuspendLayout()
        Me.tabSQLDatabase.SuspendLayout()
        CType(Me.RadListControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSQLCE.SuspendLayout()
        Me.TabImages.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.OpenFileDialog1.Filter = "|*.sdf"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabSelectDBType)
        Me.TabControl1.Controls.Add(Me.tabSQLDatabase)
        Me.TabControl1.Controls.Add(Me.TabSQLCE)
        Me.TabControl1.Controls.Add(Me.TabImages)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(904, 573)
        Me.TabControl1.TabIndex = 33
        '
        'TabSelectDBType
        '
        Me.TabSelectDBType.BackColor = System.Drawing.Color.White
        Me.TabSelectDBType.Controls.Add(Me.Label15)
        Me.TabSelectDBType.Location = New System.Drawing.Point(4, 22)
        Me.TabSelectDBType.Name = "TabSelectDBType"
        Me.TabSelectDBType.Size = New System.Drawing.Size(896, 547)
        Me.TabSelectDBType.TabIndex = 3
        Me.TabSelectDBType.Text = "Select Database Type"
        Me.TabSelectDBType.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label15.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label15.Location = New System.Drawing.Point(8, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(190, 26)
        Me.Label15.TabIndex = 34
        Me.Label15.Text = "Database Selection"
        '
        'tabSQLDatabase
        '
        Me.tabSQLDatabase.AutoScroll = True
        Me.tabSQLDatabase.BackColor = System.Drawing.Color.White
        Me.tabSQLDatabase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.tabSQLDatabase.Controls.Add(Me.RadListControl1)
        Me.tabSQLDatabase.Controls.Add(Me.Label23)
        Me.tabSQLDatabase.Controls.Add(Me.Label22)
        Me.tabSQLDatabase.Controls.Add(Me.txtStoreNameSetting)
        Me.tabSQLDatabase.Controls.Add(Me.Label21)
        Me.tabSQLDatabase.Controls.Add(Me.Label20)
        Me.tabSQLDatabase.Controls.Add(Me.txtnopCVersion)
        Me.tabSQLDatabase.Controls.Add(Me.Label19)
        Me.tabSQLDatabase.Controls.Add(Me.Label8)
        Me.tabSQLDatabase.Controls.Add(Me.txtWinAuthUserName)
        Me.tabSQLDatabase.Controls.Add(Me.Label14)
        Me.tabSQLDatabase.Controls.Add(Me.rbWindows)
        Me.tabSQLDatabase.Controls.Add(Me.rbSQL)
        Me.tabSQLDatabase.Controls.Add(Me.lblconfirm)
        Me.tabSQLDatabase.Controls.Add(Me.btnSet)
        Me.tabSQLDatabase.Controls.Add(Me.Label9)
        Me.tabSQLDatabase.Controls.Add(Me.lblerr)
        Me.tabSQLDatabase.Controls.Add(Me.txtServerName)
        Me.tabSQLDatabase.Controls.Add(Me.txtUserName)
        Me.tabSQLDatabase.Controls.Add(Me.txtPassword)
        Me.tabSQLDatabase.Controls.Add(Me.btnTest)
        Me.tabSQLDatabase.Controls.Add(Me.txtDBName)
        Me.tabSQLDatabase.Controls.Add(Me.Label2)
        Me.tabSQLDatabase.Controls.Add(Me.btnDetect)
        Me.tabSQLDatabase.Controls.Add(Me.Label3)
        Me.tabSQLDatabase.Controls.Add(Me.Label5)
        Me.tabSQLDatabase.Controls.Add(Me.Label4)
        Me.tabSQLDatabase.Location = New System.Drawing.Point(4, 22)
        Me.tabSQLDatabase.Name = "tabSQLDatabase"
        Me.tabSQLDatabase.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSQLDatabase.Size = New System.Drawing.Size(896, 547)
        Me.tabSQLDatabase.TabIndex = 0
        Me.tabSQLDatabase.Text = "SQL Database"
        Me.tabSQLDatabase.UseVisualStyleBackColor = True
        '
        'RadListControl1
        '
        Me.RadListControl1.CaseSensitiveSort = True
        Me.RadListControl1.ItemHeight = 18
        Me.RadListControl1.Location = New System.Drawing.Point(42, 129)
        Me.RadListControl1.Name = "RadListControl1"
        Me.RadListControl1.Size = New System.Drawing.Size(344, 63)
        Me.RadListControl1.TabIndex = 109
        Me.RadListControl1.Text = "RadListControl1"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label23.Location = New System.Drawing.Point(154, 498)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(317, 13)
        Me.Label23.TabIndex = 108
        Me.Label23.Text = "Hint: you can name this connection so you can easily recall it later"
        '
        'Label22
        '
        Me.Label22.Location = New System.Drawing.Point(43, 480)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(95, 13)
        Me.Label22.TabIndex = 107
        Me.Label22.Text = "Connection Name:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtStoreNameSetting
        '
        Me.txtStoreNameSetting.Location = New System.Drawing.Point(155, 475)
        Me.txtStoreNameSetting.Name = "txtStoreNameSetting"
        Me.txtStoreNameSetting.Size = New System.Drawing.Size(220, 20)
        Me.txtStoreNameSetting.TabIndex = 106
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label21.Location = New System.Drawing.Point(219, 45)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(190, 13)
        Me.Label21.TabIndex = 105
        Me.Label21.Text = "(i.e  2.70)   "
        '
        'Label20
        '
        Me.Label20.Location = New System.Drawing.Point(37, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(116, 13)
        Me.Label20.TabIndex = 104
        Me.Label20.Text = "nopCommerce Version:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtnopCVersion
        '
        Me.txtnopCVersion.Location = New System.Drawing.Point(161, 41)
        Me.txtnopCVersion.Name = "txtnopCVersion"
        Me.txtnopCVersion.Size = New System.Drawing.Size(52, 20)
        Me.txtnopCVersion.TabIndex = 103
        Me.txtnopCVersion.Text = "2.70"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label19.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label19.Location = New System.Drawing.Point(37, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(218, 26)
        Me.Label19.TabIndex = 102
        Me.Label19.Text = "nopCommerce Version"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label8.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label8.Location = New System.Drawing.Point(37, 71)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(271, 26)
        Me.Label8.TabIndex = 101
        Me.Label8.Text = "SQL Database Configuration"
        '
        'txtWinAuthUserName
        '
        Me.txtWinAuthUserName.Location = New System.Drawing.Point(154, 370)
        Me.txtWinAuthUserName.Name = "txtWinAuthUserName"
        Me.txtWinAuthUserName.Size = New System.Drawing.Size(220, 20)
        Me.txtWinAuthUserName.TabIndex = 80
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(75, 373)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 65
        Me.Label14.Text = "User Name:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbWindows
        '
        Me.rbWindows.Location = New System.Drawing.Point(42, 345)
        Me.rbWindows.Name = "rbWindows"
        Me.rbWindows.Size = New System.Drawing.Size(213, 17)
        Me.rbWindows.TabIndex = 70
        Me.rbWindows.Text = "Connect Using Windows Authentication"
        Me.rbWindows.UseVisualStyleBackColor = True
        '
        'rbSQL
        '
        Me.rbSQL.Checked = True
        Me.rbSQL.Location = New System.Drawing.Point(42, 272)
        Me.rbSQL.Name = "rbSQL"
        Me.rbSQL.Size = New System.Drawing.Size(193, 17)
        Me.rbSQL.TabIndex = 40
        Me.rbSQL.TabStop = True
        Me.rbSQL.Text = "Connect Using SQL Authentication "
        Me.rbSQL.UseVisualStyleBackColor = True
        '
        'lblconfirm
        '
        Me.lblconfirm.Location = New System.Drawing.Point(152, 551)
        Me.lblconfirm.Name = "lblconfirm"
        Me.lblconfirm.Size = New System.Drawing.Size(319, 46)
        Me.lblconfirm.TabIndex = 62
        Me.lblconfirm.Text = "lblConfirm"
        Me.lblconfirm.Visible = False
        '
        'btnSet
        '
        Me.btnSet.Enabled = False
        Me.btnSet.Location = New System.Drawing.Point(154, 521)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(109, 26)
        Me.btnSet.TabIndex = 100
        Me.btnSet.Text = "Save Connection"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(39, 97)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(357, 36)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Please select the connection to use or set the fields below to manage data in the " & _
            "nopCommerce database"
        '
        'lblerr
        '
        Me.lblerr.Location = New System.Drawing.Point(152, 425)
        Me.lblerr.Name = "lblerr"
        Me.lblerr.Size = New System.Drawing.Size(700, 40)
        Me.lblerr.TabIndex = 28
        Me.lblerr.Text = "lblerr"
        '
        'txtServerName
        '
        Me.txtServerName.Location = New System.Drawing.Point(154, 208)
        Me.txtServerName.Name = "txtServerName"
        Me.txtServerName.Size = New System.Drawing.Size(220, 20)
        Me.txtServerName.TabIndex = 10
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(154, 292)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(220, 20)
        Me.txtUserName.TabIndex = 50
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(154, 319)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(220, 20)
        Me.txtPassword.TabIndex = 60
        '
        'btnTest
        '
        Me.btnTest.Location = New System.Drawing.Point(154, 396)
        Me.btnTest.Name = "btnTest"
        Me.btnTest.Size = New System.Drawing.Size(109, 26)
        Me.btnTest.TabIndex = 90
        Me.btnTest.Text = "Test Connection"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'txtDBName
        '
        Me.txtDBName.Location = New System.Drawing.Point(154, 234)
        Me.txtDBName.Name = "txtDBName"
        Me.txtDBName.Size = New System.Drawing.Size(220, 20)
        Me.txtDBName.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(81, 215)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(72, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Server Name:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDetect
        '
        Me.btnDetect.Location = New System.Drawing.Point(380, 208)
        Me.btnDetect.Name = "btnDetect"
        Me.btnDetect.Size = New System.Drawing.Size(119, 20)
        Me.btnDetect.TabIndex = 20
        Me.btnDetect.Text = "Get Local Machine"
        Me.btnDetect.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(75, 295)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "User Name:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(66, 237)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Database Name:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(82, 324)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Password:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabSQLCE
        '
        Me.TabSQLCE.BackColor = System.Drawing.Color.White
        Me.TabSQLCE.Controls.Add(Me.lblConfirm2)
        Me.TabSQLCE.Controls.Add(Me.Button1)
        Me.TabSQLCE.Controls.Add(Me.Label18)
        Me.TabSQLCE.Controls.Add(Me.Label10)
        Me.TabSQLCE.Controls.Add(Me.txtSQLCELocation)
        Me.TabSQLCE.Controls.Add(Me.Label11)
        Me.TabSQLCE.Controls.Add(Me.btnBrowseSQLCE)
        Me.TabSQLCE.Controls.Add(Me.Label16)
        Me.TabSQLCE.Location = New System.Drawing.Point(4, 22)
        Me.TabSQLCE.Name = "TabSQLCE"
        Me.TabSQLCE.Size = New System.Drawing.Size(896, 547)
        Me.TabSQLCE.TabIndex = 2
        Me.TabSQLCE.Text = "SQL CE (Compact Edition)"
        Me.TabSQLCE.UseVisualStyleBackColor = True
        '
        'lblConfirm2
        '
        Me.lblConfirm2.Location = New System.Drawing.Point(23, 296)
        Me.lblConfirm2.Name = "lblConfirm2"
        Me.lblConfirm2.Size = New System.Drawing.Size(52, 13)
        Me.lblConfirm2.TabIndex = 217
        Me.lblConfirm2.Text = "lblConfirm"
        Me.lblConfirm2.Visible = False
        '
        'Button1
        '
        Me.Button1.Enabled = False
        Me.Button1.Location = New System.Drawing.Point(26, 267)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 26)
        Me.Button1.TabIndex = 218
        Me.Button1.Text = "Save Settings "
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(23, 216)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(569, 77)
        Me.Label18.TabIndex = 216
        Me.Label18.Text = "Usually in the App_Data directory of your nopCommerce website, like c:\inetpub\www" & _
            "root\nopCommerce20\Presentation\Nop.Web\App_Data\Nop.Db.sdf"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(22, 77)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(782, 45)
        Me.Label10.TabIndex = 215
        Me.Label10.Text = resources.GetString("Label10.Text")
        '
        'txtSQLCELocation
        '
        Me.txtSQLCELocation.ForeColor = System.Drawing.SystemColors.Desktop
        Me.txtSQLCELocation.Location = New System.Drawing.Point(26, 184)
        Me.txtSQLCELocation.Name = "txtSQLCELocation"
        Me.txtSQLCELocation.Size = New System.Drawing.Size(282, 20)
        Me.txtSQLCELocation.TabIndex = 213
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label11.Location = New System.Drawing.Point(23, 161)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(285, 13)
        Me.Label11.TabIndex = 212
        Me.Label11.Text = "Set Your Local nopCommerce Database Location"
        '
        'btnBrowseSQLCE
        '
        Me.btnBrowseSQLCE.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btnBrowseSQLCE.Location = New System.Drawing.Point(314, 185)
        Me.btnBrowseSQLCE.Name = "btnBrowseSQLCE"
        Me.btnBrowseSQLCE.Size = New System.Drawing.Size(72, 19)
        Me.btnBrowseSQLCE.TabIndex = 214
        Me.btnBrowseSQLCE.Text = "Browse"
        Me.btnBrowseSQLCE.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label16.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label16.Location = New System.Drawing.Point(8, 13)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(469, 26)
        Me.Label16.TabIndex = 102
        Me.Label16.Text = "SQL Compact Edition (CE) Database Configuration"
        '
        'TabImages
        '
        Me.TabImages.BackColor = System.Drawing.Color.White
        Me.TabImages.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabImages.Controls.Add(Me.Label17)
        Me.TabImages.Controls.Add(Me.lblMediaInDbState)
        Me.TabImages.Controls.Add(Me.Label13)
        Me.TabImages.Controls.Add(Me.Label7)
        Me.TabImages.Controls.Add(Me.lblStoreImagesIn)
        Me.TabImages.Controls.Add(Me.txtLocalImages)
        Me.TabImages.Controls.Add(Me.Label6)
        Me.TabImages.Controls.Add(Me.Label1)
        Me.TabImages.Controls.Add(Me.btnBrowse)
        Me.TabImages.Location = New System.Drawing.Point(4, 22)
        Me.TabImages.Name = "TabImages"
        Me.TabImages.Padding = New System.Windows.Forms.Padding(3)
        Me.TabImages.Size = New System.Drawing.Size(896, 547)
        Me.TabImages.TabIndex = 1
        Me.TabImages.Text = "Images"
        Me.TabImages.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Franklin Gothic Demi", 15.75!)
        Me.Label17.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label17.Location = New System.Drawing.Point(13, 14)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(285, 26)
        Me.Label17.TabIndex = 214
        Me.Label17.Text = "Local Image Storage Location"
        '
        'lblMediaInDbState
        '
        Me.lblMediaInDbState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMediaInDbState.Location = New System.Drawing.Point(43, 52)
        Me.lblMediaInDbState.MaximumSize = New System.Drawing.Size(800, 130)
        Me.lblMediaInDbState.Name = "lblMediaInDbState"
        Me.lblMediaInDbState.Size = New System.Drawing.Size(689, 86)
        Me.lblMediaInDbState.TabIndex = 213
        Me.lblMediaInDbState.Text = "lblMediainDBState"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(40, 180)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(515, 25)
        Me.Label13.TabIndex = 212
        Me.Label13.Text = "(Does not apply if your 'storeinformationsettings.currentversion' setting is Tru" & _
            "e)"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label7.Location = New System.Drawing.Point(183, 249)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(391, 13)
        Me.Label7.TabIndex = 33
        Me.Label7.Text = "You will need to ftp these images to the web site 'images' folder from this direc" & _
            "tory."
        '
        'lblStoreImagesIn
        '
        Me.lblStoreImagesIn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStoreImagesIn.Location = New System.Drawing.Point(177, 159)
        Me.lblStoreImagesIn.MaximumSize = New System.Drawing.Size(800, 100)
        Me.lblStoreImagesIn.Name = "lblStoreImagesIn"
        Me.lblStoreImagesIn.Size = New System.Drawing.Size(463, 16)
        Me.lblStoreImagesIn.TabIndex = 32
        Me.lblStoreImagesIn.Text = "C:\Program Files\Microsoft Visual Studio 9.0\Common7\IDE\WebSiteImages\"
        '
        'txtLocalImages
        '
        Me.txtLocalImages.ForeColor = System.Drawing.SystemColors.Desktop
        Me.txtLocalImages.Location = New System.Drawing.Point(186, 217)
        Me.txtLocalImages.Name = "txtLocalImages"
        Me.txtLocalImages.Size = New System.Drawing.Size(220, 20)
        Me.txtLocalImages.TabIndex = 200
        Me.txtLocalImages.Visible = False
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(40, 159)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 16)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Store Images in:"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Desktop
        Me.Label1.Location = New System.Drawing.Point(40, 220)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 13)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Local Image Directory"
        Me.Label1.Visible = False
        '
        'btnBrowse
        '
        Me.btnBrowse.ForeColor = System.Drawing.SystemColors.Desktop
        Me.btnBrowse.Location = New System.Drawing.Point(412, 217)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(72, 19)
        Me.btnBrowse.TabIndex = 210
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        Me.btnBrowse.Visible = False
        '
        'noP_frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(904, 573)
        Me.Controls.Add(Me.TabControl1)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "noP_frmConfig"
        Me.TabControl1.ResumeLayout(False)
        Me.TabSelectDBType.ResumeLayout(False)
        Me.tabSQLDatabase.ResumeLayout(False)
        Me.tabSQLDatabase.PerformLayout()
        CType(Me.RadListControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSQLCE.ResumeLayout(False)
        Me.TabSQLCE.PerformLayout()
        Me.TabImages.ResumeLayout(False)
        Me.TabImages.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblStoreImagesIn As System.Windows.Forms.Label
   Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
   Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtLocalImages As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnDetect As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtDBName As System.Windows.Forms.TextBox
    Friend WithEvents btnTest As System.Windows.Forms.Button
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtServerName As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabSQLDatabase As System.Windows.Forms.TabPage
    Friend WithEvents lblerr As System.Windows.Forms.Label
    Friend WithEvents TabImages As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents lblconfirm As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtWinAuthUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents rbWindows As System.Windows.Forms.RadioButton
    Friend WithEvents rbSQL As System.Windows.Forms.RadioButton
    Friend WithEvents lblMediaInDbState As System.Windows.Forms.Label
    Friend WithEvents TabSQLCE As System.Windows.Forms.TabPage
    Friend WithEvents TabSelectDBType As System.Windows.Forms.TabPage
    Friend WithEvents Label15 As System.Windows.Forms.Label
   Friend WithEvents Label8 As System.Windows.Forms.Label
   Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtSQLCELocation As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnBrowseSQLCE As System.Windows.Forms.Button
   Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblConfirm2 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtnopCVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtStoreNameSetting As System.Windows.Forms.TextBox
    Friend WithEvents RadListControl1 As Telerik.WinControls.UI.RadListControl
End Class
