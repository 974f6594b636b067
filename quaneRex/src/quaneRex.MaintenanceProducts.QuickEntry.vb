Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Common
Imports QuaneRex.BAL
Imports QuaneRex.DAL
Imports Microsoft.VisualBasic.PowerPacks
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports Telerik.WinControls.Data
Imports System.Threading
Imports System.ComponentModel
Imports System.Collections.Generic


Partial Public Class noP_MaintProductsQuickEntry
    Inherits frmCommon

#Region "Declarations"

    Dim clsconn As New clsConnStrings
    ''' <summary>
    ''' Captured once when the form object is created and never refreshed in this code, so every use
    ''' of gblNow sees the construction time.
    ''' </summary>
    Dim gblNow As Date = Now
    Private WithEvents ItemTemplate As DataRepeaterItem
    ''' <summary>
    ''' fck1 and fck2 are created with the form, but fck1 only appears on screen after
    ''' initProductEditor adds it to the long-description page.
    ''' </summary>
    Dim fck1 As New quaneRex.WinFckEditor.FckEditor
    Dim fck2 As New quaneRex.WinFckEditor.FckEditor
    Dim a As New clsCommon

    ''' <summary>
    ''' Built from the application's base directory, which normally ends with a separator, so the
    ''' result is a WebSiteImages folder beside the executable, with a trailing backslash so file
    ''' names can be appended directly.
    ''' </summary>
    Dim myImageDir As String = AppDomain.CurrentDomain.BaseDirectory + "WebSiteImages\"

    'Get all rows products
    Dim tblProduct As New List(Of Product)
    ''' <summary>
    ''' Each service and business object is a separate instance owned by this form; svcCategory is
    ''' the one the category search uses, even though BAL_Categories has the same type.
    ''' </summary>
    Dim svcProduct As New DAL.svcProduct
    Dim svcLookup As New DAL.svcLookup
    Dim svcCategory As New BAL.Categories
    Dim svcLanguage As New DAL.svcLanguage
    Dim svcUrlRec As New BAL.UrlRecord
    Dim BAL_Categories As New BAL.Categories
    Dim BAL_Category_Mappings As New BAL.Category_Mappings
    Dim svcQuaneRexAttr As New DAL.svcQuaneRexAttributes
    Dim svcAttributes As New DAL.svcAttributes
    Dim vwProductImages As New vwProductImages
    Dim isCatPopulated As Boolean = False
    Dim gblTotalCats As Integer = 0
    Dim gblMaxCatsToPrint As Integer = 999
    Dim gblSpecsBound As Boolean = False
    Dim gblCatLevel As Integer = 0
    Dim gblCatIndent As String = ""

    ''' <summary>
    ''' Created unconfigured; a FileSystemWatcher raises no events until a path is set and
    ''' EnableRaisingEvents is turned on.
    ''' </summary>
    Dim WithEvents watcher As New FileSystemWatcher()

#Region "Declare Const"
    ''' <summary>
    ''' Public defaults for a new product, readable and writable from outside the form; numeric
    ''' defaults are kept as strings to match text entry, and on/off flags are Boolean to match
    ''' check boxes.
    ''' </summary>
    Public tmpMetaTitleTextBox As String = ""
    Public tmpMetaDescriptionTextBox As String = ""
    Public tmpMetaKeywordsTextBox As String = ""
    Public tmpSENameTextBox As String = ""
    Public tmpCreatedOnDateTimePicker As String = ""
    Public tmpUpdatedOnDateTimePicker As String = ""
    Public tmpAdminCommentTextBox1 As String = ""

    Public tmpPublishedCheckBox1 As Boolean = True
    Public tmpchkACL As Boolean = False
    Public tmpAllowCustomerReviewsCheckBox As Boolean = True
    Public tmpShowOnHomePageCheckBox As Boolean = False
    Public tmpDeletedCheckBox1 As Boolean = False
    Public tmplblConfirmProduct As String = ""
    Public tmpRatingSumTextBox As String = ""
    Public tmpProductVariantId As String = ""
    Public tmplblConfirmPV As String = ""
    Public tmpLowStockActivityID As String = "1"


    Public tmpProductID As String = ""
    Public tmpsku As String = ""
    Public tmpName As String = ""
    Public tmpDescription As String = ""
    Public tmpAdminComments As String = ""
    Public tmpPrice As String = ""
    Public tmpOldPrice As String = ""
    Public tmpManufacturerPartNo As String = ""
    Public tmpPublished As Boolean = True
    Public tmpDisplayOrder As String = "1"
    Public tmpWeight As String = ""
    Public tmpWidth As String = ""
    Public tmpLength As String = ""
    Public tmpHeight As String = ""
    Public tmpPicture As String = ""
    Public tmpAllowedQuantities As String = ""
    Public tmpIsShipEnabled As Boolean = True
    Public tmpIsFreeShipping As Boolean = False
    Public tmpDisableBuyButton As Boolean = False
    Public tmpAvailableForPreOrder As Boolean = True
    Public tmpAddShippingCharge As String = "0"
    Public tmpManageInventory As String = "0"
    Public tmpStockQuantity As String = "1"
    Public tmpMinStockQuantity As String = "1"
    Public tmpTaxCategoryID As String = "0"
    Public tmpNotifyAdmin As String = ""
    ''' <summary>
    ''' An Integer literal assigned to a String is converted implicitly, so this holds "1" and the
    ''' next field holds "99999".
    ''' </summary>
    Public tmpOrderMininumQty As String = 1
    Public tmpOrderMaximumQty As String = 99999
    Public tmpAvailableStartDate As String = ""
    Public tmpAvailableEndDate As String = ""
    Public tmpIsTaxExempt As Boolean = False
    Public tmpDeleted As Boolean = False
    Public tmpIsGiftCard As Boolean = False
    Public tmpProductCost As String = ""
    Public tmpIsRecurring As Boolean = False
    Public tmpCycleLength As String = "0"
    Public tmpCyclePeriod As String = "0"
    Public tmpTotalCycles As String = "0"
    Public tmpGTIN As String = ""
    Public tmpProductTemplateId As String = "1"
    Public tmpCustomerEntersPrice As Boolean = False
    Public tmpMinimumCustomerEnteredPrice As String = "0"
    Public tmpMaximumCustomerEnteredPrice As String = "0"
    Public tmpGiftCardType As String = "0"
    Public tmpBackOrders As String = "0"
    Public tmpCallForPrice As Boolean = False
    Public tmpDisplayStockQty As Boolean = True
    Public tmpIsDownload As Boolean = False
    Public tmpUmlimitedDownloads As Boolean = True
    Public tmpHasSampleDownload As Boolean = False
    Public tmpDownloadID As String = "0"
    Public tmpSampleDownloadID As String = "0"
    Public tmpMaxNumberOfDownloads As String = "0"
    Public tmpDownloadExpirationDays As String = "0"
    Public tmpHasUserAgreement As Boolean = False
    Public tmpUserAgreement As String = ""
    Public tmpDownloadURL As String = ""
    Public tmpSampleDownloadURL As String = ""
    Public tmpDownloadActivityType As String = "0"
    Public tmpchkUseSampleDownloadURL As Boolean = False
    Public tmpchkUseDownloadURL As Boolean = False
    Public tmpdisplaystockavailability As Boolean = False
    Public gblFullDescription As String = ""

    ''' <summary>
    ''' Guards initProductEditor so the long-description editor is placed and primed only once per
    ''' form instance.
    ''' </summary>
    Dim IsProductEditorInitialized As Boolean = False
    Public tmpOnlyAddExistingAttrCombos As Boolean = False

#End Region

#End Region

#Region "Constructor"
    ''' <summary>
    ''' Order matters: InitializeComponent must run first because every later step touches its
    ''' controls; the lists and labels are filled before the product fields are cleared and the
    ''' specifications, categories and attributes are loaded.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        ' The setting is read once per form instance; if GetSettings throws, or its result cannot
        ' be assigned to gblMediaStoreInDb, images are treated as stored in the database.
        Try
            gblMediaStoreInDb = a.GetSettings("Media.Images.StoreInDB")
        Catch ex As Exception
            gblMediaStoreInDb = True
        End Try

        resizeForm()
        initLanguage()
        initDataGrid()
        ' The file page is always hidden, and the free edition also disables the specifications
        ' and attributes pages, so those tabs stay visible but cannot be opened.
        pg.Pages("pgFile").Item.Visibility = Telerik.WinControls.ElementVisibility.Hidden
        If frmMDI.Version = "Free" Then
            pg.Pages("pgSpecs").Item.Enabled = False
            pg.Pages("pgAttr").Item.Enabled = False
        End If
 
        ' The picture monitor and backup folders are restored from the user settings each time the
        ' form opens.
        txtPicFolderMonitor.Value = My.Settings.PictureFolderMonitor.ToString
        txtPicFolderBackup.Value = My.Settings.PictureFolderBackup.ToString

        ' The search choices are filled before SetLabels so their localized texts exist when the
        ' rest of the form is labelled; selecting the first choice also runs
        ' cmbSearchBy_SelectedIndexChanged once here.
        PopulateSearchCriteria()
        ClsLanguages.SetLabels(Me)
        ClearProductFields()
        BindProductSpecifications()
        GetCatsThread()
        BindAttributes(0)
    End Sub

    ''' <summary>
    ''' Rebuilds ddLanguage from scratch, one item per language, showing the name and carrying the
    ''' language Id as the value; the first language returned becomes the selection.
    ''' </summary>
    Public Sub initLanguage()
        Dim ddLanguageDataItem As RadListDataItem
        ddLanguage.Items.Clear()
        Dim allLanguages As List(Of Language) = svcLanguage.GetLanguagesAll()
        For Each l In allLanguages
            ddLanguageDataItem = New RadListDataItem
            ddLanguageDataItem.Text = l.Name
            ddLanguageDataItem.Value = l.Id
            ddLanguage.Items.Add(ddLanguageDataItem)
        Next
        ddLanguage.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Places fck1 on the long-description page at a fixed position and size, then leaves it empty.
    ''' Repeated calls do nothing once the flag is set.
    ''' </summary>
    Public Sub initProductEditor()
        If IsProductEditorInitialized = False Then
            'fck1
            Me.fck1.Location = New System.Drawing.Point(30, 162)
            Me.fck1.Name = "fck1"
            ' The large TabIndex puts the editor after the page's other controls in tab order.
            Me.fck1.TabIndex = 50000
            Me.fck1.Size = New System.Drawing.Size(600, 400)
            Me.fck1.BringToFront()
            ' Looking the control up by its Name ("fck1") keeps it from being added to the page
            ' twice.
            If pgLongDesc.Controls("fck1") Is Nothing Then
                pgLongDesc.Controls.Add(fck1)
            End If
            ' The editor ends empty, but only after first holding a non-empty value, so the final
            ' assignment changes it from non-empty to empty rather than repeating whatever it
            ' started with.
            fck1.HtmlContent = "init"
            fck1.HtmlContent = ""

            IsProductEditorInitialized = True
        End If
    End Sub

    ''' <summary>
    ''' Does more than docking: it also clears the hidden product Id and the confirmation texts,
    ''' shows the products panel and hides the results grid, returning the form to its no-product
    ''' state.
    ''' </summary>
    Public Sub resizeForm()
        Me.RadSplitContainerHorizontal.Dock = DockStyle.Fill
        Me.SplitPanel1.Dock = DockStyle.Fill
        hdnProductID.Text = ""
        pnlProducts.Visible = True
        gvProducts.Visible = False
        Me.SplitPanel2.Dock = DockStyle.Fill
        Me.RadSplitContainerHorizontal.Dock = DockStyle.Fill
        tmplblConfirmPV = ""
        lblConfirmProduct.Text = ""


    End Sub

#End Region

#Region "Searching"

    ''' <summary>
    ''' Each choice is the localized text for a fixed key in frmMDI.languagecode;
    ''' cmbSearchBy_SelectedIndexChanged recognizes the selection by comparing against these same
    ''' lookups, so the keys must stay in step. Keys 1 to 3 are free-text searches, 4 is category
    ''' and 5 is manufacturer.
    ''' </summary>
    Public Sub PopulateSearchCriteria()
        cmbSearchBy.items.add(ClsLanguages.GetControlText(frmMDI.languagecode, "Constant", "dropdownlist", "cmbsearchby1", ""))
        cmbSearchBy.items.add(ClsLanguages.GetControlText(frmMDI.languagecode, "Constant", "dropdownlist", "cmbsearchby2", ""))
        cmbSearchBy.items.add(ClsLanguages.GetControlText(frmMDI.languagecode, "Constant", "dropdownlist", "cmbsearchby3", ""))
        cmbSearchBy.items.add(ClsLanguages.GetControlText(frmMDI.languagecode, "Constant", "dropdownlist", "cmbsearchby4", ""))
        cmbSearchBy.items.add(ClsLanguages.GetControlText(frmMDI.languagecode, "Constant", "dropdownlist", "cmbsearchby5", ""))

        ' Moving the selection from none to the first item raises SelectedIndexChanged, so the
        ' matching input box is set up immediately.
        cmbSearchBy.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Resets the search text and the highlight colours, then chooses between the free-text box and
    ''' the criteria list by comparing the selected text with each localized choice in turn. If two
    ''' choices had the same text, the first matching branch wins; if none match, only the reset
    ''' happens.
    ''' </summary>
    Private Sub cmbSearchBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSearchBy.SelectedIndexChanged

        txtSearchBy.Text = ""
        cmbSearchCriteria.backcolor = Color.White
        txtSearchBy.backcolor = Color.White

        If cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.languagecode, "Constant", "dropdownlist", "cmbsearchby1", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.languagecode, "Constant", "dropdownlist", "cmbsearchby2", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.languagecode, "Constant", "dropdownlist", "cmbsearchby3", "") Then
            cmbSearchCriteria.Visible = False
            txtSearchBy.Visible = True
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.languagecode, "Constant", "dropdownlist", "cmbsearchby4", "") Then
            ' Clearing the items and text first keeps repeated switches between category and
            ' manufacturer from piling up duplicate entries or leaving an old selection.
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            ' Only active categories are listed, in the order the service returns them.
            Dim tblCat As List(Of Category) = svcCategory.GetDataOrderByActiveOnly
            Dim catName As Object
            For Each c In tblCat
                ' Child categories show their parent in parentheses, for example "Shirts
                ' (Clothing)", so same-named categories under different parents can be told apart;
                ' top-level ones show the bare name.
                If c.ParentCategoryName = "" Then
                    catName = c.Name
                Else
                    catName = c.Name + " (" + c.ParentCategoryName + ")"
                End If

                ' Each entry carries the category Id as its value, so the search works by Id
                ' rather than by the displayed text.
                cmbSearchCriteria.items.Add(New ComboBoxItem(catName, c.Id))
            Next
            ' These member names tell the list which part of each ComboBoxItem is the Id and which
            ' is the text shown.
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        ElseIf cmbSearchBy.SelectedItem = ClsLanguages.GetControlText(frmMDI.languagecode, "Constant", "dropdownlist", "cmbsearchby5", "") Then
            cmbSearchCriteria.Items.Clear()
            cmbSearchCriteria.Text = ""
            cmbSearchCriteria.Visible = True
            txtSearchBy.Visible = False
            ' Only active manufacturers are offered, each shown by name and carrying its Id.
            Dim tblMfg As List(Of Manufacturer) = svcLookup.GetManufacturerActiveOnly
            For Each m In tblMfg
                cmbSearchCriteria.items.Add(New ComboBoxItem(m.Name, m.Id))
            Next
            cmbSearchCriteria.ValueMember = "Value"
            cmbSearchCriteria.DisplayMember = "Display"
        End If
    End Sub

    Public Sub initDataGrid()
    End Sub

    ''' <summary>
    ''' Only hides the grid; its rows and data source are left as they are.
    ''' </summary>
    Public Sub ClearDatagrid()
        gvProducts.Visible = False
    End Sub

#End Region

End Class
