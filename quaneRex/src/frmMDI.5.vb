' Main window of the application. It reads the product number from the license store, takes
' edition, language and branding flags from fixed character positions in it, and uses those flags
' to shape the menu, title, theme and first page. Each menu label either opens a child form
' through SetChildPropertiesandShow, which swaps the right panel of SplitContainer1, or runs a
' bulk delete through the DAL services after two confirmations. Load must keep its order: flags
' and LanguageCode come first, then localized labels, then DecideVersion and GetLicense append
' edition and license text to the title, then the start page and theme are chosen. The flags and
' LanguageCode live in Shared fields, so every instance sees the same values.
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data
Imports quaneRex.register.quanerex.com
Imports QuaneRex.DAL
Imports quaneRex.DataComportal
Imports QuaneRex.BAL
Imports QuaneRex.DAL.dbOps
Imports System.ComponentModel

Public Class frmMDI
    Inherits frmCommon
    ''' <summary>
    ''' Service instance used by the picture, image-map, manufacturer and manufacturer-mapping
    ''' deletes. RemoveProducts, RemoveOrphanedProductVariants, RemoveProductsWithoutVariants and
    ''' the tier-price delete each create their own local svcProduct instead.
    ''' </summary>
    Dim svcProduct As New svcProduct
    ''' <summary>
    ''' Reads store settings by key; GetLicense uses it for the store version and LicenseVer for the
    ''' store URL.
    ''' </summary>
    Dim objCommon As New clsCommon
    ''' <summary>
    ''' These backing fields are Shared, so the property values below are common to every frmMDI
    ''' instance in the process; the instance properties only read and write them.
    ''' </summary>
    Private Shared blnisLicensed As Boolean
    Private Shared _takeToLicense As Boolean
    Private Shared _LanguageCode As String
    Private Shared _isBranded As Boolean
    Private Shared _isBrandedMaster As Boolean
    Private Shared _isLanguageMaster As Boolean

    ''' <summary>
    ''' Product number read in Load and again in DecideVersion; LicenseVer reads this field, so it
    ''' must be filled before GetLicense runs. It is sliced by position: characters 1-5 select the
    ''' edition, 7-8 the language, 9-11 the language master, 13-14 branding and 15-17 the branded
    ''' master, and a last character of T marks a trial.
    ''' </summary>
    Dim regno As String
    ''' <summary>
    ''' License store reader: ReadLicenseForKey returns a stored value by key, and
    ''' ReadLicenseForValue looks up the entry for the store URL in LicenseVer.
    ''' </summary>
    Dim lm As New clsLicMgr
    ''' <summary>
    ''' Web service client used only by GetNotifications to fill the news panel.
    ''' </summary>
    Dim we As New svcSoapClient
    Dim clsLang As New ClsLanguages
    ''' <summary>
    ''' Determine if Product is Licensed or Not
    ''' </summary>
    Public Property isLicensed() As Boolean
        Get
            Return blnisLicensed
        End Get
        Set(ByVal value As Boolean)
            blnisLicensed = value
        End Set
    End Property
    ''' <summary>
    ''' One-shot flag read in Load: when it is true, the license form opens at startup and the flag
    ''' is then cleared.
    ''' </summary>
    Public Property TakeToLicense() As Boolean
        Get
            Return _takeToLicense
        End Get
        Set(ByVal value As Boolean)
            _takeToLicense = value
        End Set
    End Property

    Public Property isBranded() As Boolean
        Get
            Return _isBranded
        End Get
        Set(ByVal value As Boolean)
            _isBranded = value
        End Set
    End Property

    Public Property isBrandedMaster() As Boolean
        Get
            Return _isBrandedMaster
        End Get
        Set(ByVal value As Boolean)
            _isBrandedMaster = value
        End Set
    End Property

    Public Property isLanguageMaster() As Boolean
        Get
            Return _isLanguageMaster
        End Get
        Set(ByVal value As Boolean)
            _isLanguageMaster = value
        End Set
    End Property

    ''' <summary>
    ''' Holds a numeric string from SetLanguageCode ("1" to "4") and is passed as the first argument
    ''' of the localized message lookups.
    ''' </summary>
    Public Property LanguageCode() As String
        Get
            Return _LanguageCode
        End Get
        Set(ByVal value As String)
            _LanguageCode = value
        End Set
    End Property

    Private Sub frmMDI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Everything in Load depends on this value. Mid is 1-based, so Mid(regno, 13, 2) takes the
        ' 13th and 14th characters. On a shorter string it returns an empty string, so the flag is
        ' simply off.
        regno = lm.ReadLicenseForKey("ProductNo")
        confLoadControls.Visible = False
        ' Characters 13-14 equal to BR turn on branding. Branding later hides the purchase,
        ' support and news controls and stops notifications from loading.
        Dim strFull As String = Mid(regno, 13, 2)
        If strFull = "BR" Then
            isBranded = True
        Else
            isBranded = False
        End If
        ' Characters 15-17 equal to MAS make this a branded master, which is the only case where
        ' the branding preferences entry stays visible.
        Dim brfull As String = Mid(regno, 15, 3)
        If brfull = "MAS" Then
            isBrandedMaster = True
        Else
            isBrandedMaster = False
        End If
        ' LanguageCode is Shared and keeps a numeric string once set. It is therefore derived from
        ' regno only on the first load, or when it holds something non-numeric. The Catch runs the
        ' same derivation if the test itself throws.
        Try
            If Not IsNumeric(LanguageCode) Then
                LanguageCode = SetLanguageCode(regno)
            End If
        Catch ex As Exception
            LanguageCode = SetLanguageCode(regno)
        End Try

        ' Characters 9-11 equal to MAS enable the language editor entry further down.
        Dim brMast As String = Mid(regno, 9, 3)
        If brMast = "MAS" Then
            isLanguageMaster = True
        Else
            isLanguageMaster = False
        End If
        ' Labels are localized only after LanguageCode is settled, because the text lookups depend
        ' on it.
        ClsLanguages.SetLabels(Me)
        If isBranded = True Then
            ' Branded builds hide the purchase, forum, support, website and edition-comparison
            ' links, along with the news label and text.
            lblQuanerexPurchaseQuanerex.Visible = False
            lblQuaneRexSupportForums.Visible = False
            lblQuaneRexContactSupport.Visible = False
            lblQuaneRexQuanerexdotcom.Visible = False

            lblQuaneRexCompareEditions.Visible = False
            RadLabel1.Visible = False
            txtNotify.Visible = False
        End If

        ' The split container fills the window so the child form hosted in Panel2 gets all the
        ' remaining space.
        Me.BackColor = Color.White
        Me.SplitContainer1.Dock = DockStyle.Fill
        ' Brand entries are looked up with the fixed first argument 998 rather than LanguageCode.
        ' The window title and logo file name therefore come from the brand settings, not from the
        ' current language.
        Me.Text = ClsLanguages.GetControlText(998, "Brand", "Brand", "ProdNameLong", "")
        Dim brandLogo As String = ClsLanguages.GetControlText(998, "Brand", "Brand", "LogoName", "")


        Dim startup, filepath As String
        ' The logo path is built from the application folder. If the file is missing or is not an
        ' image, the Bitmap constructor throws, a localized message is shown in place of the logo,
        ' and Load continues.
        startup = AppDomain.CurrentDomain.BaseDirectory
        filepath = startup & brandLogo
        Try
            Dim thisImage As New Bitmap(filepath)
            picquaneRexLogo.Image = thisImage
        Catch ex As Exception
            MsgBox(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "NoImage", ""))
        End Try
        
        ' DecideVersion appends the edition to the title set above, and GetLicense then appends
        ' the license text. With a premier number on trial, the title reads ProdNameLong, then "
        ' Premier Edition ", then two spaces and the trial text.
        DecideVersion()

        ' The branding preferences entry is shown only to branded masters, and the language editor
        ' only to language masters.
        If isBrandedMaster = False Then ConfigBrandPrefs.Visible = False 'If not a branded master then don't show the branding options
        If isLanguageMaster = True Then
            configLangEdit.Visible = True

        Else
            configLangEdit.Visible = False
        End If

        ' When TakeToLicense is true, the license form takes the panel instead of a start page.
        ' The flag is cleared so this happens only once, and the page strip is hidden.
        GetLicense()
        If TakeToLicense = True Then
            Dim l As New frmLicense
            SetChildPropertiesandShow(l)
            TakeToLicense = False
            RadPageView.Visible = False
        Else
            ' Characters 1-5 pick the first child form: the three product editions open product
            ' maintenance, and the two import editions open the Excel import form. Any other
            ' prefix, including NOPAM, leaves whatever DecideVersion already placed in the panel.
            Dim startPage As String = Mid(regno, 1, 5)
            If startPage = "NOPFR" Then
                Dim noP_MaintProductsFR As New noP_MaintProductsNew
                SetChildPropertiesandShow(noP_MaintProductsFR)
            ElseIf startPage = "NOPFU" Then
                Dim noP_MaintProductsFU As New noP_MaintProductsNew
                SetChildPropertiesandShow(noP_MaintProductsFU)
            ElseIf startPage = "NOPPR" Then
                Dim noP_MaintProductsPR As New noP_MaintProductsNew
                SetChildPropertiesandShow(noP_MaintProductsPR)
            ElseIf startPage = "NOPIF" Then
                ' A new import form is created here, whereas the import label shows the default
                ' instance.
                Dim frmImportf As New frmImportXLSNew
                SetChildPropertiesandShow(frmImportf)
            ElseIf startPage = "NOPIP" Then

                Dim frmImportP As New frmImportXLSNew
                SetChildPropertiesandShow(frmImportP)
            End If
            ' DecideVersion collapses the Products tab for the import editions, so the Import tab
            ' is selected in that case and Products in every other case.
            If RadPageView.Pages("Products").Item.Visibility = ElementVisibility.Collapsed Then
                RadPageView.SelectedPage = RadPageView.Pages("Import")

            Else
                RadPageView.SelectedPage = RadPageView.Pages("Products")
            End If

        End If
        ' News is fetched only for unbranded builds, which matches txtNotify being hidden in
        ' branded ones.
        If Not isBranded Then GetNotifications()
        ' GetTheme fills the dropdown before the saved theme name is placed in it.
        GetTheme()
        ddTheme.Text = ""
        ' Deserializing loads the theme definition so that the name returned by
        ' frmBrand.determineThemeName can be resolved when it is set as the application theme.
        Dim theme30 As New Office2010SilverTheme()
        theme30.DeserializeTheme()
        ThemeResolutionService.ApplicationThemeName = frmBrand.determineThemeName(ClsLanguages.GetControlText(998, "Brand", "Brand", "ThemeName", ""))
        Try
            ' With no saved brand theme, the dropdown shows the default silver name. Otherwise it
            ' shows the saved name, and any failure falls back to the default silver text.
            If ClsLanguages.GetControlText(998, "Brand", "Brand", "ThemeName", "") = "" Then
                ddTheme.SelectedText = "Office2010SilverTheme"
            Else
                ddTheme.SelectedText = ClsLanguages.GetControlText(998, "Brand", "Brand", "ThemeName", "")
            End If

        Catch ex As Exception
            ddTheme.SelectedText = "Office2010SilverTheme"
            Exit Sub
        End Try


    End Sub
    ''' <summary>
    ''' Assess the regno, to then assign a language code for control and message text
    ''' </summary>
    ''' <param name="regno"></param>
    Public Function SetLanguageCode(ByVal regno As String) As Object
        ' Characters 7-8 choose the language: FR gives "2", PO gives "3", DA gives "4", and
        ' anything else gives "1". That includes a number shorter than seven characters, where Mid
        ' returns an empty string. The result is a String returned as Object and stored into the
        ' String LanguageCode.
        Dim strFull As String = Mid(regno, 7, 2)
        Select Case strFull
            Case "FR"
                Return "2"
            Case "PO"
                Return "3"
            Case "DA"
                Return "4"
            Case Else
                Return "1"
        End Select
    End Function
    Public Sub GetNotifications()
        ' Uses a local copy of the product number and leaves the regno field untouched. The
        ' edition prefix and the stored version are sent to the service together with the MENU
        ' context.
        Dim regno As String = lm.ReadLicenseForKey("ProductNo")
        Dim strPlan As String
        Dim startPage As String
        Dim nopcversion As String = lm.ReadLicenseForKey("nopCVersion")
        startPage = Mid(regno, 1, 5)
        Try
            strPlan = we.GetNotifications("QuaneRex", nopcversion, "MENU", startPage, True)
            ' The html wrapper lets the Telerik control render the returned markup. Any service
            ' failure, such as no network, leaves a fixed English message instead of a localized
            ' one.
            txtNotify.Text = "<html>" & strPlan & "</html>"
        Catch ex As Exception
            txtNotify.Text = "Could not get news"
            Exit Sub
        End Try
    End Sub
    Public Sub DecideVersion()
        ' Re-reads the product number so this method also works when it is called outside Load.
        regno = lm.ReadLicenseForKey("ProductNo")

        ' Each edition prefix appends its name to the current title and hides the labels that
        ' edition does not offer; an unrecognized prefix changes nothing.
        Dim startPage As String = Mid(regno, 1, 5)

        If startPage = "NOPFR" Then
            Me.Text = Me.Text & " Free Edition "
            lblproductCategoryMapping.Visible = False
            lblproductmanufactmapping.Visible = False
            lblProductsEditRelatedproducts.Visible = False
            lblProductsEditVariants.Visible = False
            lblExcelImportMultiLang.Visible = False
            lblProductsAttrStock.Visible = False

        ElseIf startPage = "NOPFU" Then
            Me.Text = Me.Text & " Full Edition "
            lblExcelImportMultiLang.Visible = False
            lblProductsEditVariants.Visible = False
            lblProductsAttrStock.Visible = False
        ElseIf startPage = "NOPPR" Then
            Me.Text = Me.Text & " Premier Edition "

        ElseIf startPage = "NOPAM" Then
            ' The attribute-manager edition collapses the category, manufacturer, import and
            ' utility tabs and hides most product labels. It moves the variants label to the
            ' top-left of its panel because the labels above it are hidden.
            Me.Text = Me.Text & " Attribute Manager "

            RadPageView.Pages("Categories").Item.Visibility = ElementVisibility.Collapsed
            RadPageView.Pages("Manufacturers").Item.Visibility = ElementVisibility.Collapsed
            RadPageView.Pages("Import").Item.Visibility = ElementVisibility.Collapsed
            RadPageView.Pages("Utilities").Item.Visibility = ElementVisibility.Collapsed
            lblproductCategoryMapping.Visible = False
            lblProductsDragandDropImages.Visible = False
            lblProductsEdit.Visible = False
            lblproductmanufactmapping.Visible = False
            lblproductmanufactmapping.Visible = False
            lblProductsEditRelatedproducts.Visible = False
            lblProductsEditVariants.Location = New Point(4, 25)
            ' The variants form is opened here as the start page, through its default instance;
            ' Load adds no page of its own for this prefix.
            SetChildPropertiesandShow(frmVariants)


        ElseIf startPage = "NOPIF" Then
            Me.Text = Me.Text & " Import Full Edition "
            ' Collapsing Products here is what makes Load select the Import tab for the import
            ' editions.
            RadPageView.Pages("Products").Item.Visibility = ElementVisibility.Collapsed

            lblproductCategoryMapping.Visible = False
            lblproductmanufactmapping.Visible = False
            lblProductsEditRelatedproducts.Visible = False
            lblProductsAttrStock.Visible = False

        ElseIf startPage = "NOPIP" Then
            Me.Text = Me.Text & " Import Premier Edition "

            RadPageView.Pages("Products").Item.Visibility = ElementVisibility.Collapsed

            lblproductCategoryMapping.Visible = False
            lblproductmanufactmapping.Visible = False
            lblProductsEditRelatedproducts.Visible = False
            lblProductsAttrStock.Visible = False

        End If
    End Sub
    ''' <summary>
    ''' Get The License Key 
    ''' </summary>
    Public Sub GetLicense()
        Dim nopversion As String = objCommon.GetSettings("storeinformationsettings.currentversion")
        Dim LicVer As String = ""
        Try
            If nopversion.Trim <> "" Then
                If nopversion.Trim <> "storeinformationsettings.currentversion Not Found" Then
                End If
            End If
        Catch ex As Exception
        End Try
        ' LicenseVer fills LicVer through its ByRef parameter and sets isLicensed. The message,
        ' which is empty when no license text applies, is appended to the title after two spaces.
        LicenseVer(LicVer)
        Me.Text = Me.Text & "  " & LicVer
    End Sub

    ''' <summary>
    ''' Takes an untyped child so any form can be passed; the property assignments are late-bound
    ''' and throw at run time if the object lacks them. The child becomes a borderless, maximized,
    ''' docked form with no icon, taskbar entry or control box, so it looks like part of the main
    ''' window. It is returned to callers that want a reference.
    ''' </summary>
    Public Function SetChildPropertiesandShow(ByVal child) As Object
        child.MdiParent = Me
        child.WindowState = FormWindowState.Maximized
        child.Dock = DockStyle.Fill

        child.ShowIcon = False
        child.ShowInTaskbar = False
        child.MaximizeBox = False
        child.ControlBox = False
        child.FormBorderStyle = FormBorderStyle.None


        ' Clear detaches the previous child, which is then disposed unless it is shown again, is a
        ' default instance reused across clicks or runs an import thread, so only one child is ever
        ' hosted in Panel2.
        Dim oldChildren(Me.SplitContainer1.Panel2.Controls.Count - 1) As Control
        ' The old controls are copied out first because Clear empties the collection. When the
        ' panel is empty, the array has upper bound -1 and the loop below does nothing. The new
        ' child is shown before any old one is disposed.
        Me.SplitContainer1.Panel2.Controls.CopyTo(oldChildren, 0)
        Me.SplitContainer1.Panel2.Controls.Clear()
        Me.SplitContainer1.Panel2.Controls.Add(child)
        child.Show()
        ' The exclusion list names frmImportXLSNew, frmUtilSQL and the four noP import forms by
        ' type. Any further form that must outlive a page switch has to be added to this
        ' condition.
        For Each oldChild As Control In oldChildren
            If TypeOf oldChild Is Form AndAlso oldChild IsNot child AndAlso Not TypeOf oldChild Is frmImportXLSNew _
                    AndAlso Not TypeOf oldChild Is frmUtilSQL AndAlso Not TypeOf oldChild Is noP_frmImportManufacturers _
                    AndAlso Not TypeOf oldChild Is noP_frmImportLanguages AndAlso Not TypeOf oldChild Is noP_frmImportCategories _
                    AndAlso Not TypeOf oldChild Is noP_frmImportTierPrices Then oldChild.Dispose()
        Next
        Return child
    End Function


    Private Sub lblProductsEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductsEdit.Click
        Dim noP_MaintProducts As New noP_MaintProductsNew
        SetChildPropertiesandShow(noP_MaintProducts)
    End Sub

    Private Sub lblProductsDragandDropImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductsDragandDropImages.Click
        Dim noP_MaintImages As New noP_MaintImages
        SetChildPropertiesandShow(noP_MaintImages)
    End Sub

    Private Sub lblproductCategoryMapping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblproductCategoryMapping.Click
        Dim noP_MaintProductCategoryMapping As New noP_MaintProductCategoryMapping
        SetChildPropertiesandShow(noP_MaintProductCategoryMapping)
    End Sub

    Private Sub lblproductmanufactmapping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblproductmanufactmapping.Click
        Dim noP_MaintProductManufacturerMapping As New noP_MaintProductManufacturerMapping
        SetChildPropertiesandShow(noP_MaintProductManufacturerMapping)
    End Sub

    ''' <summary>
    ''' Opens a fresh variants form, separate from the default instance that DecideVersion shows for
    ''' the attribute-manager edition.
    ''' </summary>
    Private Sub lblProductsEditVariants_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductsEditVariants.Click
        Dim noP_MaintProductVariantsNew As New frmVariants
        SetChildPropertiesandShow(noP_MaintProductVariantsNew)
    End Sub
    Private Sub lblProductsAttrStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductsAttrStock.Click
        Dim frm As New frmProductAttrStock
        SetChildPropertiesandShow(frm)
    End Sub

    Private Sub lblEditRelatedproducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductsEditRelatedproducts.Click
        Dim noP_MaintRelatedProducts As New noP_MaintRelatedProducts
        SetChildPropertiesandShow(noP_MaintRelatedProducts)

    End Sub
    Private Sub lblCatmaintain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCatmaintain.Click
        Dim noP_Categories As New noP_Categories
        SetChildPropertiesandShow(noP_Categories)

    End Sub

    ''' <summary>
    ''' Same target as lblExcelImportCategories; both open a new category import form on each click.
    ''' </summary>
    Private Sub lblCatImportCategoriesExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCatImportCategoriesExcel.Click
        Dim noP_frmImportCategories As New noP_frmImportCategories
        SetChildPropertiesandShow(noP_frmImportCategories)


    End Sub
    Private Sub lblManufacturersMaintain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblManufacturersMaintain.Click
        Dim frmMaintManufacturers As New frmMaintManufacturers
        SetChildPropertiesandShow(frmMaintManufacturers)

    End Sub
    Private Sub lblManufacturerImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblManufacturerImport.Click
        Dim noP_frmImportManufacturers As New noP_frmImportManufacturers
        SetChildPropertiesandShow(noP_frmImportManufacturers)

    End Sub
    ''' <summary>
    ''' Passes the default instance, so the same import form comes back on every click with its
    ''' state intact.
    ''' </summary>
    Private Sub lblImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblImport.Click
        SetChildPropertiesandShow(frmImportXLSNew)
    End Sub


    Private Sub lblExcelImportCategories_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelImportCategories.Click
        SetChildPropertiesandShow(New noP_frmImportCategories)
    End Sub
    Private Sub lblExcelImportMultiLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelImportMultiLang.Click
        SetChildPropertiesandShow(New noP_frmImportLanguages)
    End Sub
    Private Sub lblExcelImportTierPrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelImportTierPrices.Click
        SetChildPropertiesandShow(New noP_frmImportTierPrices)
    End Sub

    Private Sub lblUtilRemoveImagemaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUtilRemoveImagemaps.Click
        RemoveImageMappings()
    End Sub
    Private Sub lblutilRemovedatabaseimages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblutilRemovedatabaseimages.Click
        RemoveDBImages()
    End Sub
    Private Sub lblutilremovemanufacturers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblutilremovemanufacturers.Click
        RemoveManufacturers()

    End Sub

    Private Sub lblutilRemoveManufacturer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblutilRemoveManufacturerMaps.Click
        RemoveManufacturerMappings()
    End Sub
    Private Sub lblutilremovevariantswithoutproducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblutilremovevariantswithoutproducts.Click
        RemoveOrphanedProductVariants()

    End Sub

    Private Sub lblremoveproductswithoutvariants_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblremoveproductswithoutvariants.Click
        RemoveProductsWithoutVariants()
    End Sub
    Private Sub lblutilremoveallproducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblutilremoveallproducts.Click
        RemoveProducts()
    End Sub


    Private Sub lblConfigSetDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblConfigSetDatabase.Click
        Dim noP_frmConfig As New noP_frmConfig
        SetChildPropertiesandShow(noP_frmConfig)

    End Sub

    Private Sub lblConfignopcommerceGlobals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblConfignopcommerceGlobals.Click
        Dim noP_Settings As New noP_Settings
        SetChildPropertiesandShow(noP_Settings)

    End Sub
    ''' <summary>
    ''' Opens the page in the default browser. This label and the other web links are hidden in
    ''' branded builds.
    ''' </summary>
    Private Sub lblQuaneRexCompareEditions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuaneRexCompareEditions.Click
        Process.Start("http://www.storetool.example/topic/20-fast-and-easy-nopcommerce-store-administration.aspx")
        Exit Sub

    End Sub
    Private Sub lblQuanerexPurchaseQuanerex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuanerexPurchaseQuanerex.Click
        Process.Start("http://www.storetool.example")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Opens the license form on demand; it is the same form Load shows when TakeToLicense is set.
    ''' </summary>
    Private Sub lblquanerexLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblquanerexLicense.Click
        Dim l As New frmLicense
        SetChildPropertiesandShow(l)
    End Sub

    Private Sub lblQuaneRexSupportForums_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuaneRexSupportForums.Click
        Process.Start("http://www.storetool.example/boards/")
        Exit Sub
    End Sub

    Private Sub lblQuaneRexContactSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuaneRexContactSupport.Click
        Process.Start("http://www.storetool.example/topic/14-support-options.aspx")
        Exit Sub

    End Sub

    Private Sub lblQuaneRexQuanerexdotcom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuaneRexQuanerexdotcom.Click
        Process.Start("http://www.storetool.example")
        Exit Sub

    End Sub

    Private Sub lblQuanerexAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuanerexAbout.Click
        ' The About box is a default instance shown modally and centred on the screen, so it
        ' blocks the main window until it is closed.
        noP_About.StartPosition = FormStartPosition.CenterScreen
        noP_About.ShowDialog()


    End Sub
    Private Sub lblExcelExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelExport.Click
        Dim t As New frmExportToExcel()

        SetChildPropertiesandShow(t)


    End Sub

    Private Sub lblUtilRemoveAttr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUtilRemoveAttr.Click
        RemoveProductAttributes()

    End Sub

    Private Sub lblUtilSpecs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUtilSpecs.Click
        RemoveSpecifications()
    End Sub
    Private Sub lblUtilRunSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUtilRunSQL.Click
        ' Uses the default SQL form instance, which SetChildPropertiesandShow never disposes, so
        ' the form survives switching to another page.
        Me.SetChildPropertiesandShow(frmUtilSQL)
    End Sub


    ''' <summary>
    ''' End stops the process at once, without raising FormClosing or Closed events for the open
    ''' forms.
    ''' </summary>
    Private Sub lblExitClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExitClose.Click
        End

    End Sub

    Private Sub configLangEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles configLangEdit.Click
        Dim f As New frmLanguage
        SetChildPropertiesandShow(f)


    End Sub

    Private Sub ConfigBrandPrefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigBrandPrefs.Click
        Dim f As New frmBrand
        SetChildPropertiesandShow(f)
    End Sub

    ''' <summary>
    ''' Opens the default instance of getall. Load hides this label.
    ''' </summary>
    Private Sub confLoadControls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles confLoadControls.Click
        getall.Show()

    End Sub
#Region "License Functions for Evaluation period and Registered Versions"
    ''' <summary>
    ''' Reports through retLicMessage and isLicensed rather than through its return value. NF clears
    ''' the message and leaves isLicensed unchanged. A trial number shows the trial text. The free
    ''' edition counts as licensed without a URL check, and every other edition needs a license
    ''' entry for the store URL.
    ''' </summary>
    Public Function LicenseVer(ByRef retLicMessage As String) As String
        'Purpose: Return Period of Evaluation and Check if Registered
        retLicMessage = ""

        If regno = "NF" Then
            Exit Function
        End If
        ' Mid(regno, Len(regno), 1) is the last character, so a number ending in T is a trial
        ' whatever its edition; the text Empty is also treated as a trial.
        If Mid(regno, Len(regno), 1) = "T" Or regno = "Empty" Then
            'Check Main Registration File for License, Trial will be shown.
            isLicensed = False

            retLicMessage = ClsLanguages.GetControlText(LanguageCode, "Brand", "Brand", "TrialEdition", "")
            Exit Function
        End If
        If Mid(regno, 1, 5) <> "NOPFR" Then
            Dim nopurlasp As String = objCommon.GetSettings("storeinformationsettings.storeurl")
            ' The last character of the store URL setting is dropped before the lookup, so a
            ' stored value ending in a slash is matched without it. The value from the license
            ' store is stripped of a trailing slash in the same way.
            nopurlasp = Mid(nopurlasp, 1, Len(nopurlasp) - 1)
            Dim strLP As String = lm.ReadLicenseForValue(nopurlasp)
            If Mid(strLP, Len(strLP), 1) = "/" Then
                strLP = Mid(strLP, 1, Len(strLP) - 1)
            End If
            ' NF from the lookup means no entry exists for this store URL. The product then counts
            ' as unlicensed, and the user is shown the URL that was checked, placed between the
            ' mdi1 and mdi2 texts.
            If strLP = "NF" Then
                isLicensed = False

                retLicMessage = ClsLanguages.GetControlText(LanguageCode, "Brand", "Brand", "InvalidStoreURL", "")
                MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi1", "") & nopurlasp & ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi2", ""))
            Else
                isLicensed = True
            End If

        Else
            ' The free edition is treated as licensed without consulting the store URL.
            isLicensed = True
        End If

    End Function
#End Region

#Region "Utility Functions"

    ''' <summary>
    ''' Each utility below asks twice with Yes/No/Cancel prompts under the mdi4 caption, and only
    ''' Yes on both prompts runs the delete; No or Cancel ends with nothing changed. Success shows a
    ''' message under the mdi12 caption, and a failure shows the exception text.
    ''' </summary>
    Sub RemoveProducts()
        Dim pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi3", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If pRemove = DialogResult.Yes Then
            pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi5", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If pRemove = DialogResult.Yes Then
                ' These local services shadow the svcProduct field. Variants are deleted first,
                ' and each delete has its own Try, so a failed variant delete is reported and the
                ' product delete still runs.
                Dim svcProduct As New QuaneRex.DAL.svcProduct
                Dim svcProdVar As New QuaneRex.DAL.svcProduct
                Try
                    svcProdVar.DeleteAllVariants()
                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi6", ""), MessageBoxButtons.OK)
                End Try

                Try
                    svcProduct.DeleteAllProducts()
                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi7", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi8", ""), MessageBoxButtons.OK)
                End Try

            ElseIf pRemove = DialogResult.No Then

            ElseIf pRemove = DialogResult.Cancel Then

            End If
        ElseIf pRemove = DialogResult.No Then

        ElseIf pRemove = DialogResult.Cancel Then

        End If

    End Sub

    Private Sub RemoveDBImages()

        Dim pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi9", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If pRemove = DialogResult.Yes Then
            pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi10", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If pRemove = DialogResult.Yes Then
                Try
                    ' Uses the svcProduct field rather than a local instance; an exception is
                    ' shown under the mdi13 caption.
                    svcProduct.DeleteAllPictures()
                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi11", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi13", ""), MessageBoxButtons.OK)
                End Try

            ElseIf pRemove = DialogResult.No Then

            ElseIf pRemove = DialogResult.Cancel Then

            End If
        ElseIf pRemove = DialogResult.No Then

        ElseIf pRemove = DialogResult.Cancel Then

        End If


    End Sub
    Private Sub RemoveImageMappings()

        Dim pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi14", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If pRemove = DialogResult.Yes Then
            pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi15", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If pRemove = DialogResult.Yes Then
                Try
                    ' Product-picture mappings go first and variant image maps second, inside one
                    ' Try, so if the first call throws the second is skipped.
                    svcProduct.DeleteAllProductPictures()
                    svcProduct.DeleteAllVariantsImageMaps()
                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi16", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)

                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi17", ""), MessageBoxButtons.OK)
                End Try

            ElseIf pRemove = DialogResult.No Then

            ElseIf pRemove = DialogResult.Cancel Then

            End If
        ElseIf pRemove = DialogResult.No Then

        ElseIf pRemove = DialogResult.Cancel Then

        End If

    End Sub
    Private Sub RemoveManufacturerMappings()

        Dim pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi18", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If pRemove = DialogResult.Yes Then
            pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi19", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If pRemove = DialogResult.Yes Then
                Try
                    ' Deletes the product-to-manufacturer mapping records through the svcProduct
                    ' field; errors are shown under the mdi21 caption.
                    svcProduct.DeleteAllProductManufacturerMapping()
                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi20", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi21", ""), MessageBoxButtons.OK)
                End Try

            ElseIf pRemove = DialogResult.No Then

            ElseIf pRemove = DialogResult.Cancel Then

            End If
        ElseIf pRemove = DialogResult.No Then

        ElseIf pRemove = DialogResult.Cancel Then
        End If

    End Sub
    Private Sub RemoveManufacturers()

        Dim pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi22", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If pRemove = DialogResult.Yes Then
            pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi90", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If pRemove = DialogResult.Yes Then
                Try
                    ' Deletes the manufacturer records through the svcProduct field; errors are
                    ' shown under the mdi24 caption.
                    svcProduct.DeleteAllManufacturer()
                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi23", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi24", ""), MessageBoxButtons.OK)
                End Try

            ElseIf pRemove = DialogResult.No Then

            ElseIf pRemove = DialogResult.Cancel Then

            End If
        ElseIf pRemove = DialogResult.No Then

        ElseIf pRemove = DialogResult.Cancel Then
        End If

    End Sub
    Private Sub RemoveOrphanedProductVariants()

        Dim pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi25", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If pRemove = DialogResult.Yes Then
            pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi91", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If pRemove = DialogResult.Yes Then
                Dim svcProduct As New QuaneRex.DAL.svcProduct
                Try
                    ' Delegates to DeleteVariantsWithNoProducts on a local service; errors are
                    ' shown under the mdi26 caption.
                    svcProduct.DeleteVariantsWithNoProducts()
                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi92", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi26", ""), MessageBoxButtons.OK)
                End Try

            ElseIf pRemove = DialogResult.No Then

            ElseIf pRemove = DialogResult.Cancel Then

            End If
        ElseIf pRemove = DialogResult.No Then

        ElseIf pRemove = DialogResult.Cancel Then

        End If

    End Sub
    Private Sub RemoveProductsWithoutVariants()

        Dim pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi27", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If pRemove = DialogResult.Yes Then
            pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi28", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If pRemove = DialogResult.Yes Then
                Dim svcProduct As New QuaneRex.DAL.svcProduct
                Try
                    ' Delegates to DeleteProductsWithNoVariants on a local service; errors are
                    ' shown under the mdi30 caption.
                    svcProduct.DeleteProductsWithNoVariants()
                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi29", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi30", ""), MessageBoxButtons.OK)
                End Try

            ElseIf pRemove = DialogResult.No Then

            ElseIf pRemove = DialogResult.Cancel Then

            End If
        ElseIf pRemove = DialogResult.No Then

        ElseIf pRemove = DialogResult.Cancel Then

        End If
    End Sub
    Private Sub RemoveProductAttributes()

        Dim pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi31", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If pRemove = DialogResult.Yes Then
            pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi32", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If pRemove = DialogResult.Yes Then
                Dim svcAttributes As New QuaneRex.DAL.svcAttributes
                Try
                    ' Three deletes run in order inside one Try: attributes, then variant
                    ' attribute values, then the mappings. A failure skips the remaining calls,
                    ' and nothing in this method undoes the calls already made.
                    svcAttributes.DeleteAllProductAttributes()

                    svcAttributes.DeleteAllProductVariantAttributeValues()

                    svcAttributes.DeleteAllProductVariant_ProductAttribute_Mapping()

                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi33", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi34", ""), MessageBoxButtons.OK)
                End Try

            ElseIf pRemove = DialogResult.No Then

            ElseIf pRemove = DialogResult.Cancel Then

            End If
        ElseIf pRemove = DialogResult.No Then

        ElseIf pRemove = DialogResult.Cancel Then

        End If
    End Sub
    Private Sub RemoveSpecifications()

        Dim pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi35", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If pRemove = DialogResult.Yes Then
            pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi36", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If pRemove = DialogResult.Yes Then
                Dim svcSpecifications As New QuaneRex.DAL.svcSpecifications
                Try
                    ' Specification attributes, their options and the product mappings are deleted
                    ' in that order inside one Try. A failure skips the remaining calls, and calls
                    ' already made are not undone here.
                    svcSpecifications.DeleteAllSpecificationAttributes()

                    svcSpecifications.DeleteAllSpecificationAttributeOptions()

                    svcSpecifications.DeleteAllProduct_SpecificationAttribute_Mapping()

                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi37", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi38", ""), MessageBoxButtons.OK)
                End Try

            ElseIf pRemove = DialogResult.No Then

            ElseIf pRemove = DialogResult.Cancel Then

            End If
        ElseIf pRemove = DialogResult.No Then

        ElseIf pRemove = DialogResult.Cancel Then

        End If
    End Sub

    ''' <summary>
    ''' Tier prices follow the same two-prompt pattern, written inline in the click handler rather
    ''' than in a separate method.
    ''' </summary>
    Private Sub lblUtilityRemoveTierPrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUtilityRemoveTierPrices.Click
        Dim pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi39", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If pRemove = DialogResult.Yes Then
            pRemove = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi40", ""), _
                                      ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If pRemove = DialogResult.Yes Then
                Dim svcProduct As New QuaneRex.DAL.svcProduct
                Try
                    svcProduct.DeleteAllTierPrices()
                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi41", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch exM As Exception
                    MessageBox.Show(exM.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi42", ""), MessageBoxButtons.OK)
                End Try

            ElseIf pRemove = DialogResult.No Then

            ElseIf pRemove = DialogResult.Cancel Then

            End If
        ElseIf pRemove = DialogResult.No Then

        ElseIf pRemove = DialogResult.Cancel Then

        End If

    End Sub

    Private Sub lblExitRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExitRestart.Click
        ' Application.Restart closes the application and starts a new instance, so Load runs again
        ' with fresh Shared fields and rereads the license and brand settings.
        Application.Restart()
    End Sub
#End Region
    ''' <summary>
    ''' Adds the fixed theme names offered to the user; determineThemeName turns the chosen text
    ''' into the name the theme service expects.
    ''' </summary>
    Private Sub GetTheme()
        ddTheme.Items.Add("Breeze")
        ddTheme.Items.Add("Desert")
        ddTheme.Items.Add("Office2007Silver")
        ddTheme.Items.Add("Office2007Blue")
        ddTheme.Items.Add("Office2010Silver")
        ddTheme.Items.Add("Office2010Blue")
        ddTheme.Items.Add("Office2010Black")
        ddTheme.Items.Add("Windows7")
    End Sub

    Private Sub ddTheme_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles ddTheme.SelectedIndexChanged
        ' The silver theme is deserialized so its definition is loaded before the switch. The
        ' chosen name is then applied to all Telerik controls through ThemeResolutionService and
        ' saved under the brand ThemeName key, the same key Load reads.
        Dim theme30 As New Office2007SilverTheme
        theme30.DeserializeTheme()
        ThemeResolutionService.ApplicationThemeName = determineThemeName(ddTheme.SelectedText)

        getall.LoadARow("998", "Brand", "Brand", "ThemeName", ddTheme.Text)
        Exit Sub

    End Sub

    ''' <summary>
    ''' Maps dropdown text to a theme name: Metro becomes TelerikMetro, the other recognized names
    ''' pass through unchanged, and any other text, including an empty string, yields an empty
    ''' string.
    ''' </summary>
    Public Function determineThemeName(ByVal myTheme As String) As String
        Dim nTheme As String = ""
        If myTheme = "Aqua" Then
            nTheme = "Aqua"

        ElseIf myTheme = "Breeze" Then
            nTheme = "Breeze"

        ElseIf myTheme = "Desert" Then
            nTheme = "Desert"


        ElseIf myTheme = "Office2007Silver" Then
            nTheme = "Office2007Silver"

        ElseIf myTheme = "Office2010Silver" Then
            nTheme = "Office2010Silver"

        ElseIf myTheme = "Office2010Blue" Then
            nTheme = "Office2010Blue"
        ElseIf myTheme = "Office2010Black" Then
            nTheme = "Office2010Black"


        ElseIf myTheme = "Metro" Then
            nTheme = "TelerikMetro"

        ElseIf myTheme = "Windows7" Then
            nTheme = "Windows7"

        End If
        Return nTheme
    End Function

    ''' <summary>
    ''' Opens the same manufacturer import form as lblManufacturerImport, this time from the Excel
    ''' menu.
    ''' </summary>
    Private Sub lblExcelOpManufacturers_Click(sender As System.Object, e As System.EventArgs) Handles lblExcelOpManufacturers.Click
        SetChildPropertiesandShow(New noP_frmImportManufacturers)
    End Sub
End Class
