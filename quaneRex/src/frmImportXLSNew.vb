' Declares fields and setup for an import form that reads product rows from an Excel worksheet
' named Products. Dispose releases the designer's component container and then always hands off to
' the frmCommon base. Most fields are scratch values whose names match the columns in selectQuery.
' There are also lookup lists, running counters for inserts, updates and exceptions, and service
' and helper objects created with the form. Field initializers run before the constructor body, so
' all of these defaults exist before InitializeComponent builds the controls.
Imports System.IO
Imports QuaneRex.BAL
Imports QuaneRex.DAL
Imports Telerik.WinControls.UI

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportXLSNew
    Inherits frmCommon

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures the base class still disposes even if disposing the container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call (disposing True), not on
            ' the finalizer path. components stays Nothing when the designer added no components,
            ' hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs on both paths, so frmCommon always gets to release its own resources.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region " Variables "

    ''' <summary>
    ''' This has no New, so it is Nothing until something assigns it. The manufacturer list below
    ''' starts as an empty list instead.
    ''' </summary>
    Private gbltblCategory As List(Of Category)
    Private gbltblManufacturers As New List(Of Manufacturer)
    Private gblMediaStoreInDb As Boolean

    Private a As New clsCommon
    ''' <summary>
    ''' No separator is inserted before WebSiteImages, so the path depends on BaseDirectory ending
    ''' in one. The trailing backslash lets a file name be appended directly.
    ''' </summary>
    Dim myImageDir As String = System.AppDomain.CurrentDomain.BaseDirectory & "WebSiteImages\"
    Dim tmpName As String = ""

    Private tmpShortDescription As String = ""
    Private tmpFullDescription As String = ""

    Private tmpShowOnHomePage As Boolean

    Private tmpMetaKeywords As String = ""
    Private tmpMetaDescription As String = ""
    Private tmpMetaTitle As String = ""
    Private tmpAllowCustomerReviews As Boolean
    Private tmpPublished As Boolean
    Private tmpSKU As String = ""
    ''' <summary>
    ''' This ID is a String, while the other ID fields here are Integer.
    ''' </summary>
    Private tmpProductTemplateId As String
    Private tmpManufacturerPartNumber As String = ""
    Private tmpIsDownload As Boolean
    Private tmpDownloadID As Integer
    Private tmpUnlimitedDownloads As Boolean
    Private tmpMaxNumberOfDownloads As Integer
    Private tmpHasSampleDownload As Boolean
    Private tmpSampleDownloadID As Integer
    Private tmpIsShipEnabled As Boolean
    Private tmpIsFreeShipping As Boolean
    Private tmpAdditionalShippingCharge As Double
    ''' <summary>
    ''' The explicit False matches the Boolean default, so a new form starts with the wishlist
    ''' button enabled.
    ''' </summary>
    Private tmpDisableWishlistButton As Boolean = False
    Private tmpIsTaxExempt As Boolean
    Private tmpTaxCategoryID As Integer
    Private tmpManageInventory As Integer
    Private tmpStockQuantity As Integer
    Private tmpMinStockQuantity As Integer
    Private tmpLowStockActivityID As Integer
    Private tmpNotifyAdminForQuantityBelow As Integer
    Private tmpOrderMinimumQuantity As Integer
    Private tmpOrderMaximumQuantity As Integer
    Private tmpDisableBuyButton As Boolean
    Private tmpPrice As Double
    Private tmpOldPrice As Double
    Private tmpWeight As Double
    Private tmpLength As Double
    Private tmpWidth As Double
    Private tmpHeight As Double
    ''' <summary>
    ''' The current UTC time is read once, when the form is created. It is not refreshed for each
    ''' row read.
    ''' </summary>
    Private tmpCreatedOn As Date = Date.UtcNow
    ''' <summary>
    ''' Same single reading as tmpCreatedOn, so both start with the same UTC time.
    ''' </summary>
    Private tmpUpdatedOn As Date = Date.UtcNow
    Private tmpIsGiftcard As Boolean
    Private tmpDownloadActivationType As Integer
    Private tmpHasUserAgreement As Boolean
    ''' <summary>
    ''' This has no initializer, so it is Nothing until assigned, unlike the string fields set to
    ''' "".
    ''' </summary>
    Private tmpUserAgreementText As String
    Private tmpIsRecurring As Boolean
    Private tmpCycleLength As Integer
    Private tmpCyclePeriod As Integer
    Private tmpTotalCycles As Integer
    Private tmpDisplayStockAvailability As Boolean
    Private tmpProductCost As Double
    Private tmpMoreThanOneVariantPerProduct As Boolean
    Private tmpCustomerEntersPrice As Boolean
    Private tmpMinimumCustomerEnteredPrice As Double
    Private tmpMaximumCustomerEnteredPrice As Double
    Private tmpProductID As Integer
    Private tmpProductVariantID As Integer
    ''' <summary>
    ''' One builder instance is shared for the whole life of the form.
    ''' </summary>
    Private strBld As New System.Text.StringBuilder
    Private tmpGiftCardType As Integer
    Private tmpDisplayStockQuantity As Boolean
    Private tmpBackorders As Integer
    Private tmpCallForPrice As Boolean

    ''' <summary>
    ''' These are typed as System.Array, so elements come back as Object and need conversion when
    ''' read.
    ''' </summary>
    Private tmpCategoryArray As Array
    Private tmpCategoryProcessInd As String
    Private tmpImageProcessInd As String
    Private tmpImagePath As String
    Private tmpImageNameArray As Array
    Private tmpManufacturerArray As Array
    Private tmpManufacturerProcessInd As String
    Private tmpVariantName As String
    Private tmpVariantDescription As String
    Private tmpProcessVariantImage As String
    Private tmpVariantImageName As String
    Private gblVariantImageID As Integer
    Private tmpProductDeleted As Boolean = False
    Private tmpDownloadExpirationDays As Integer
    Private tmpPictureId As Integer = 0

    Private tmpAvailableStartDateTimeUtc As String = ""
    Private tmpAvailableEndDateTimeUtc As String = ""
    ''' <summary>
    ''' Variants start out published, not deleted, with display order 1.
    ''' </summary>
    Private tmpVariantPublished As Boolean = True
    Private tmpVariantDeleted As Boolean = False
    Private tmpDisplayOrder As Integer = 1
    Private tmpProcessThis As String = ""
    Private tmpSename As String = ""

    ''new 2.7 fields
    Private tmpHasTierPrices As Boolean
    Private tmpHasDiscountsApplied As Boolean
    Private tmpAllowedQuantities As String

#Region "Progress Bar Specific"

    ''' <summary>
    ''' No thread exists when the form is created; this stays Nothing until one is assigned.
    ''' </summary>
    Private demoThread As System.Threading.Thread = Nothing

    Private tmpOverWriteImages As Boolean = False
    ''' <summary>
    ''' All the counters start at zero for each new form instance.
    ''' </summary>
    Private intTotInserts As Integer = 0
    Private intTotUpdates As Integer = 0
    Private intTotExcept As Integer = 0
    Private intTotTotals As Integer = 0
    Private intPartNotFound As Integer = 0
    Private intMaxErrors As Integer = 50

    Private clsConn As New clsConnStrings


#End Region

    '20-oct-2011

    Private tmpResultsFile As String = System.Windows.Forms.Application.StartupPath & "\" & "MassUpdate.txt"

    Private isLicensed As Boolean = False
    Private clsproduct As New clsProduct

    Private objStreamWriter As StreamWriter
    Private BAL_Categories As New QuaneRex.BAL.Categories
    Private BAL_Category_Mappings As New QuaneRex.BAL.Category_Mappings
    Private lm As New clsLicMgr
    '------------- License Registration Functionality ------------
    Private we As New register.quanerex.com.svcSoapClient
    Private gblregno As String
    '------------- License Registration Functionality ------------
    ''11-may-2012
    Private tmpGTIN As String
    ''04-nov-2012
    Private tmpAvailableForPreOrder As Boolean = False
#End Region

#Region "Backgroundworker"

    ''' <summary>
    ''' TOP 10000 caps how many rows one query returns. [Products$] is the OLE DB syntax for the
    ''' worksheet named Products. Rows with an empty Name are skipped. The doubled quote in '''True'
    ''' is an escaped apostrophe inside the SQL literal, so it matches cell text that starts with an
    ''' apostrophe. For example, True and 'True both pass the filter, while False or an empty cell
    ''' is excluded.
    ''' </summary>
    Private selectQuery As String = " Select   top 10000 ProcessThis, Name,	" + _
                "ShortDescription, 	FullDescription,ShowOnHomePage,	" + _
                " MetaKeywords, 	MetaDescription,MetaTitle,	SeName, AllowCustomerReviews," + _
                "ProductPublished, " + _
                " ProductDeleted, Sku, GTIN, ProductTemplateId, VariantName, VariantDescription, ProcessCategories," + _
                " CategoryList, ProcessImages, ImagePath," + _
                " ImageName, OverWriteImages, ProcessManufacturers, ManufacturerList, ProcessVariantImage, " + _
                "VariantImageName, ManufacturerPartNumber, " + _
                " IsGiftCard, DisableWishListButton, DisableBuyButton, GiftCardTypeId, IsDownload, DownloadId, " + _
                "UnlimitedDownloads, MaxNumberOfDownloads, DownloadExpirationDays, DownloadActivationTypeId , " + _
                " HasSampleDownload,	SampleDownloadId,	HasUserAgreement, UserAgreementText, IsRecurring, " + _
                "RecurringCycleLength, RecurringCyclePeriodId, RecurringTotalCycles,  IsShipEnabled, 	" + _
                "IsFreeShipping,  AdditionalShippingCharge,	IsTaxExempt,	TaxCategoryId,	ManageInventoryMethodId," + _
                " StockQuantity,	DisplayStockAvailability, DisplayStockQuantity," + _
                " MinStockQuantity	,  " + _
                "LowStockActivityId,	NotifyAdminForQuantityBelow, BackOrderModeId, " + _
                "	OrderMinimumQuantity,	OrderMaximumQuantity,	DisableBuyButton,	CallForPrice," + _
                " Price,	OldPrice,	 ProductCost, CustomerEntersPrice, " + _
                " MinimumCustomerEnteredPrice, MaximumCustomerEnteredPrice, " + _
                "Weight,	Length,	Width,	Height	, CreatedOnUtc,  " + _
                "UpdatedOnUtc," + _
                " PictureId, AvailableStartDateTimeUtc, AvailableEndDateTimeUtc," + _
                "  " + _
                "  VariantPublished, VariantDeleted, DisplayOrder, AvailableForPreOrder " + _
                "from [Products$]" + _
                " where Len(Name)>0 and (ProcessThis = 'True' or ProcessThis = '''True')"
    ''' <summary>
    ''' The form has no connection string when it is created; the field stays Nothing until one is
    ''' set.
    ''' </summary>
    Private connString As String = Nothing
#End Region

#Region "Selected Service Path"

    ''16-may-2012
    Private svcProduct As New QuaneRex.DAL.svcProduct
    Private svcUrlRec As New QuaneRex.BAL.UrlRecord
#End Region

    ''' <summary>
    ''' Field initializers run before this body, including the single UTC reading for tmpCreatedOn
    ''' and tmpUpdatedOn. InitializeComponent then creates the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
