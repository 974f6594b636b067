Imports System.Security
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports System.IO
Imports RijnDaelEncrypter
Imports System.Net.Mail
Partial Public Class frmMDI
    Inherits frmCommon

    Public Property isLicensed() As Boolean
        Get
            Return blnisLicensed
        End Get
        Set(value As Boolean)
            blnisLicensed = value
        End Set
    End Property
    Public Property TakeToLicense() As Boolean
        Get
            Return _takeToLicense
        End Get
        Set(value As Boolean)
            _takeToLicense = value
        End Set
    End Property

    ''' <summary>
    ''' True when characters 13 and 14 of the product number are "BR". Branded copies hide the
    ''' vendor links and the news box, and skip fetching notifications.
    ''' </summary>
    Public Property isBranded() As Boolean
        Get
            Return _isBranded
        End Get
        Set(value As Boolean)
            _isBranded = value
        End Set
    End Property
    ''' <summary>
    ''' True when characters 15 to 17 of the product number are "MAS". When False, the brand
    ''' preferences entry (ConfigBrandPrefs) is hidden.
    ''' </summary>
    Public Property isBrandedMaster() As Boolean
        Get
            Return _isBrandedMaster
        End Get
        Set(value As Boolean)
            _isBrandedMaster = value
        End Set
    End Property
    ''' <summary>
    ''' Set by DecideVersion to "Free", "Full" or "Premier" from the product number prefix. Any
    ''' other prefix leaves it unchanged.
    ''' </summary>
    Public Property Version() As String
        Get
            Return _Version
        End Get
        Set(value As String)
            _Version = value
        End Set
    End Property
    ''' <summary>
    ''' True when characters 9 to 11 of the product number are "MAS". This alone decides whether
    ''' configLangEdit is shown.
    ''' </summary>
    Public Property isLanguageMaster() As Boolean
        Get
            Return _isLanguageMaster
        End Get
        Set(value As Boolean)
            _isLanguageMaster = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the language as a numeric string such as "1" or "5". It is passed as the language
    ''' argument when looking up message text.
    ''' </summary>
    Public Property LanguageCode() As String
        Get
            Return _LanguageCode
        End Get
        Set(value As String)
            _LanguageCode = value
        End Set
    End Property
    ''' <summary>
    ''' Closing this main window ends the whole application, so every child form closes with it.
    ''' </summary>
    Private Sub frmMDI_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Everything below depends on regno, so it is read first. The title is built in order: the
    ''' brand name at 160, then the edition from DecideVersion, then the licence text from
    ''' GetLicense.
    ''' </summary>
    Private Sub frmMDI_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Every flag below is a fixed slice of this product number taken with 1-based Mid. A
        ' number too short for a slice yields a shorter or empty string, so that flag ends up
        ' False.
        regno = lm.ReadLicenseForKey("ProductNo")
        Me.confLoadControls.Visible = False
        Dim code As String
        ' Mid(regno, 13, 2) takes characters 13 and 14. For example "BR" in those places makes the
        ' copy branded.
        code = Mid(regno, 13, 2)
        If code = "BR" Then
            isBranded = True
        Else
            isBranded = False
        End If
        Dim branded As String
        branded = Mid(regno, 15, 3)
        If branded = "MAS" Then
            isBrandedMaster = True
        Else
            isBrandedMaster = False
        End If

        ' IsNumeric on an unset value returns False, so an empty LanguageCode is derived from the
        ' product number. A value that is already numeric, such as "3", is kept. The Catch falls
        ' back to the same derivation.
        Try
            If Not IsNumeric(LanguageCode) Then
                LanguageCode = SetLanguageCode(regno)
            End If

        Catch ex As Exception
            LanguageCode = SetLanguageCode(regno)
        End Try
        Dim lang As String
        ' "NF" from the licence reader means the Language key is absent. The current code is then
        ' appended as an encrypted key|value line so that later reads find it.
        lang = lm.ReadLicenseForKey("Language")
        If lang = "NF" Then
            Dim TempPath As String
            TempPath = LanguageCode
            WriteToLicenseFile(clsrij.strEncrypt("Language") & "|" & clsrij.strEncrypt(TempPath))
        End If

        Dim ismaster As String
        ismaster = Mid(regno, 9, 3)
        If ismaster = "MAS" Then
            isLanguageMaster = True
        Else
            isLanguageMaster = False
        End If
        ' Me.Text is overwritten at 160 after this call, so the title always starts from the
        ' brand's long product name.
        ClsLanguages.SetLabels(Me)


        If isBranded = True Then 'take off branded aspects of admin
            lblQuanerexPurchaseQuanerex.Visible = False
            lblQuaneRexSupportForums.Visible = False
            lblQuaneRexContactSupport.Visible = False
            lblQuaneRexQuanerexdotcom.Visible = False
            lblQuaneRexCompareEditions.Visible = False
            RadLabel1.Visible = False
            txtNotify.Visible = False
        End If
        Me.BackColor = Color.White
        Me.SplitContainer1.Dock = DockStyle.Fill 'forces the container to fill form on load
        ' DecideVersion and GetLicense append to this title, so it must be assigned before they
        ' run.
        Me.Text = ClsLanguages.GetControlText(998, "Brand", "Brand", "ProdNameLong", "")
        Dim logoname As String
        Dim basepath As String
        logoname = ClsLanguages.GetControlText(998, "Brand", "Brand", "LogoName", "")
        basepath = System.AppDomain.CurrentDomain.BaseDirectory
        Try
            ' LogoName is joined straight onto the program's base directory, so it is a path
            ' relative to that folder. If the file is missing or unreadable, the Bitmap
            ' constructor throws, a message appears, and the picture box keeps its previous image.
            Dim pic As New System.Drawing.Bitmap(basepath + logoname) 'brand logo
            picquaneRexLogo.Image = pic
        Catch ex As Exception
            MsgBox(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "NoImage", ""))
        End Try

        DecideVersion()
        If isBrandedMaster = False Then
            ConfigBrandPrefs.Visible = False
        End If
        If isLanguageMaster Then
            configLangEdit.Visible = True
        Else
            configLangEdit.Visible = False
        End If
        ' TakeToLicense is read right after this call to choose between the licence screen and the
        ' normal start page.
        GetLicense()
        If TakeToLicense = True Then
            Dim fLicense As New frmLicense
            SetChildPropertiesandShow(fLicense)
            TakeToLicense = False 'remove so isLicensed false wont redirect back to this form
            ' Hiding the page view leaves only the licence form on screen.
            RadPageView.Visible = False
        Else
            Dim pcode As String
            ' The first five characters select the edition. "NOPFR", "NOPFU" and "NOPPR" all open
            ' the quick product entry form. "NOPIF", "NOPIP" and any other prefix open no child
            ' form.
            pcode = Mid(regno, 1, 5)
            If pcode = "NOPFR" Then
                Dim fProducts As New noP_MaintProductsQuickEntry
                SetChildPropertiesandShow(fProducts)
            ElseIf pcode = "NOPFU" Then
                Dim fProducts As New noP_MaintProductsQuickEntry
                SetChildPropertiesandShow(fProducts)
            ElseIf pcode = "NOPPR" Then
                Dim fProducts As New noP_MaintProductsQuickEntry
                SetChildPropertiesandShow(fProducts)
            ElseIf pcode = "NOPIF" Then
            ElseIf pcode = "NOPIP" Then
            End If

            ' Pages are looked up by name. If the Products tab is collapsed, the Import tab is
            ' selected instead, so the menu never opens on a hidden page.
            If RadPageView.Pages.Item("Products").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed Then
                RadPageView.SelectedPage = RadPageView.Pages.Item("Import")
            Else
                RadPageView.SelectedPage = RadPageView.Pages.Item("Products")
            End If
        End If

        ' Matches the branded block above, which hides txtNotify. Branded copies never contact the
        ' news service.
        If isBranded = False Then
            GetNotifications()
        End If

        GetTheme()
        ddTheme.Text = ""
        ' Deserializing the Office2010Silver theme registers it with Telerik before the
        ' application theme name is resolved from the brand's ThemeName setting.
        Dim MyTheme As New Telerik.WinControls.Themes.Office2010SilverTheme

        MyTheme.DeserializeTheme()
        Telerik.WinControls.ThemeResolutionService.ApplicationThemeName = frmBrand.determineThemeName(ClsLanguages.GetControlText(998, "Brand", "Brand", "ThemeName", ""))
        Try
            ' An empty brand theme name, or any exception while setting the dropdown, shows
            ' Office2010SilverTheme as the selected theme.
            If ClsLanguages.GetControlText(998, "Brand", "Brand", "ThemeName", "") = "" Then
                ddTheme.SelectedText = "Office2010SilverTheme"
            Else
                ddTheme.SelectedText = ClsLanguages.GetControlText(998, "Brand", "Brand", "ThemeName", "")
            End If
        Catch ex As Exception
            ddTheme.SelectedText = "Office2010SilverTheme"
        End Try
    End Sub
    ''' <summary>
    ''' Maps characters 7 and 8 of the product number to a numeric language code. For example "GE"
    ''' gives "5" and "SP" gives "10". Any other pair, including one from a number too short to hold
    ''' it, gives "1".
    ''' </summary>
    Function SetLanguageCode(regno As String)
        Dim currlang As String

        currlang = Mid(regno, 7, 2)
        If currlang = "FR" Then
            Return "2"
        ElseIf currlang = "PO" Then
            Return "3"
        ElseIf currlang = "DA" Then
            Return "4"
        ElseIf currlang = "GE" Then
            Return "5"
        ElseIf currlang = "IT" Then
            Return "6"
        ElseIf currlang = "RU" Then
            Return "7"
        ElseIf currlang = "DU" Then
            Return "8"
        ElseIf currlang = "RO" Then
            Return "9"
        ElseIf currlang = "SP" Then
            Return "10"
        Else
            Return "1"
        End If

    End Function
    ''' <summary>
    ''' Sends the licence's nopCVersion value, the "MENU" context and the product number's
    ''' five-character prefix to we.GetNotifications, then shows the result wrapped in html tags in
    ''' txtNotify.
    ''' </summary>
    Sub GetNotifications()
        Dim code, orderno, bcode As String, str As String

        str = lm.ReadLicenseForKey("nopCVersion")
        code = lm.ReadLicenseForKey("ProductNo")
        orderno = lm.ReadLicenseForKey("OrderNo")
        bcode = Mid(code, 1, 5)

        Try
            str = we.GetNotifications("QuaneRex", str, "MENU", bcode, True)
            txtNotify.Text = "<html>" + str + "</html>"
        Catch ex As Exception
            txtNotify.Text = "Could not get news"
        End Try

    End Sub
    ''' <summary>
    ''' Re-reads the product number and applies edition limits. Free disables thirteen menu labels.
    ''' Full disables nine, keeping category and manufacturer mapping, related products and tier
    ''' prices. Premier disables nothing. An unknown prefix changes neither the title nor Version.
    ''' </summary>
    Sub DecideVersion()
        regno = lm.ReadLicenseForKey("ProductNo")
        Dim decide As String
        decide = Mid(regno, 1, 5)
        If decide = "NOPFR" Then 'free version no tags for 3.2 code before 3 letters (NOP) are nopcommerce itentifier
            Me.Text = Me.Text + " Free Edition "
            Version = "Free"
            Me.lblproductCategoryMapping.Enabled = False
            Me.lblproductmanufactmapping.Enabled = False
            Me.lblProductsEditRelatedproducts.Enabled = False
            Me.lblProductsEditVariants.Enabled = False
            Me.lblExcelImportMultiLang.Enabled = False
            Me.lblProductsAttrStock.Enabled = False
            Me.lblStoreManToStore.Enabled = False
            Me.lblStoreCatToStore.Enabled = False
            Me.lblStoreProducttoStoreMap.Enabled = False
            Me.lblProductStoreMapping.Enabled = False
            Me.lblCategoryStoreMap.Enabled = False
            Me.lblManMapToStore.Enabled = False
            Me.lblExcelImportTierPrices.Enabled = False
            ' Greying the labels and giving them an arrow cursor makes disabled entries look
            ' unclickable. This is in addition to Enabled being False.
            Me.lblproductCategoryMapping.ForeColor = Color.LightGray
            Me.lblproductmanufactmapping.ForeColor = Color.LightGray
            Me.lblProductsEditRelatedproducts.ForeColor = Color.LightGray
            Me.lblProductsEditVariants.ForeColor = Color.LightGray
            Me.lblExcelImportMultiLang.ForeColor = Color.LightGray
            Me.lblProductsAttrStock.ForeColor = Color.LightGray
            Me.lblStoreManToStore.ForeColor = Color.LightGray
            Me.lblStoreCatToStore.ForeColor = Color.LightGray
            Me.lblStoreProducttoStoreMap.ForeColor = Color.LightGray
            Me.lblProductStoreMapping.ForeColor = Color.LightGray
            Me.lblCategoryStoreMap.ForeColor = Color.LightGray
            Me.lblManMapToStore.ForeColor = Color.LightGray
            Me.lblExcelImportTierPrices.ForeColor = Color.LightGray

            Me.lblproductCategoryMapping.Cursor = Cursors.Arrow
            Me.lblproductmanufactmapping.Cursor = Cursors.Arrow
            Me.lblProductsEditRelatedproducts.Cursor = Cursors.Arrow
            Me.lblProductsEditVariants.Cursor = Cursors.Arrow
            Me.lblExcelImportMultiLang.Cursor = Cursors.Arrow
            Me.lblProductsAttrStock.Cursor = Cursors.Arrow
            Me.lblStoreManToStore.Cursor = Cursors.Arrow
            Me.lblStoreCatToStore.Cursor = Cursors.Arrow
            Me.lblStoreProducttoStoreMap.Cursor = Cursors.Arrow
            Me.lblProductStoreMapping.Cursor = Cursors.Arrow
            Me.lblCategoryStoreMap.Cursor = Cursors.Arrow
            Me.lblManMapToStore.Cursor = Cursors.Arrow
            Me.lblExcelImportTierPrices.Cursor = Cursors.Arrow
        ElseIf decide = "NOPFU" Then
            ' Full keeps the four features listed above and locks multi-language import, variants,
            ' attribute stock and all store mapping.
            Me.Text = Me.Text + " Full Edition "
            Version = "Full"
            Me.lblExcelImportMultiLang.Enabled = False
            Me.lblProductsEditVariants.Enabled = False
            Me.lblProductsAttrStock.Enabled = False
            Me.lblStoreManToStore.Enabled = False
            Me.lblStoreCatToStore.Enabled = False
            Me.lblStoreProducttoStoreMap.Enabled = False
            Me.lblProductStoreMapping.Enabled = False
            Me.lblCategoryStoreMap.Enabled = False
            Me.lblManMapToStore.Enabled = False

            Me.lblExcelImportMultiLang.ForeColor = Color.LightGray
            Me.lblProductsEditVariants.ForeColor = Color.LightGray
            Me.lblProductsAttrStock.ForeColor = Color.LightGray
            Me.lblStoreManToStore.ForeColor = Color.LightGray
            Me.lblStoreCatToStore.ForeColor = Color.LightGray
            Me.lblStoreProducttoStoreMap.ForeColor = Color.LightGray
            Me.lblProductStoreMapping.ForeColor = Color.LightGray
            Me.lblCategoryStoreMap.ForeColor = Color.LightGray
            Me.lblManMapToStore.ForeColor = Color.LightGray


            Me.lblExcelImportMultiLang.Cursor = Cursors.Arrow
            Me.lblProductsEditVariants.Cursor = Cursors.Arrow
            Me.lblProductsAttrStock.Cursor = Cursors.Arrow
            Me.lblStoreManToStore.Cursor = Cursors.Arrow
            Me.lblStoreCatToStore.Cursor = Cursors.Arrow
            Me.lblStoreProducttoStoreMap.Cursor = Cursors.Arrow
            Me.lblProductStoreMapping.Cursor = Cursors.Arrow
            Me.lblCategoryStoreMap.Cursor = Cursors.Arrow
            Me.lblManMapToStore.Cursor = Cursors.Arrow

        ElseIf decide = "NOPPR" Then
            ' Premier only labels the title and sets Version. Every feature stays enabled.
            Me.Text = Me.Text + " Premier Edition "
            Version = "Premier"
        End If
    End Sub

    ''' <summary>
    ''' Appends one line to the file at tmppath only when that file already exists. Otherwise
    ''' nothing is written and no error is raised. The Using block closes the writer after each
    ''' line.
    ''' </summary>
    Sub WriteToLicenseFile(ByVal str As String)
        If System.IO.File.Exists(tmppath) Then
            Using outputFile As New StreamWriter(tmppath, True)
                outputFile.WriteLine(str.ToString)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Reads the store's current version setting, passes licensever to LicenseVer, then appends
    ''' licensever after two spaces to the window title.
    ''' </summary>
    Sub GetLicense()
        Dim licensever As String
        Dim str As String
        str = a.GetSettings("storeinformationsettings.currentversion")
        licensever = ""
        Try
            If str.Trim <> "" Then
                If str.Trim = "storeinformationsettings.currentversion Not Found" Then
                Else
                End If
            End If
        Catch ex As Exception
        End Try
        Me.LicenseVer(licensever)
        Me.Text = Me.Text + "  " + licensever
    End Sub
End Class
