<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMDI
    Inherits quaneRex.frmCommon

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

    Friend WithEvents picquaneRexLogo As System.Windows.Forms.PictureBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents RadMenuItem1 As Telerik.WinControls.UI.RadMenuItem
    Friend WithEvents Office2010SilverTheme1 As Telerik.WinControls.Themes.Office2010SilverTheme
    Friend WithEvents RadPageView As Telerik.WinControls.UI.RadPageView
    Friend WithEvents Products As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents Categories As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents lblProductsDragandDropImages As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblCatmaintain As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblProductsEditRelatedproducts As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblproductmanufactmapping As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblproductCategoryMapping As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Manufacturers As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents Import As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents Utilities As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents Configure As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents lblManufacturersMaintain As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ManageQuaneRex As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents lblImport As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblutilremovemanufacturers As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblutilRemoveManufacturerMaps As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblutilRemovedatabaseimages As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblUtilRemoveImagemaps As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblQuanerexPurchaseQuanerex As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblConfignopcommerceGlobals As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblConfigSetDatabase As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblQuaneRexCompareEditions As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblQuanerexAbout As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblQuaneRexQuanerexdotcom As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblQuaneRexContactSupport As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblQuaneRexSupportForums As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblExcelExport As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblUtilSpecs As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblUtilRemoveAttr As Telerik.WinControls.UI.RadLabel
    Friend WithEvents txtNotify As Telerik.WinControls.UI.RadLabel
    Friend WithEvents pgExit As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents lblExitClose As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblCatImportCategoriesExcel As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblExcelImportCategories As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblExcelImportMultiLang As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblExcelImportTierPrices As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblUtilityRemoveTierPrices As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblUtilRunSQL As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblutilremoveallproducts As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblProductsEditVariants As Telerik.WinControls.UI.RadLabel
    Friend WithEvents configLangEdit As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ConfigBrandPrefs As Telerik.WinControls.UI.RadLabel
    Friend WithEvents confLoadControls As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Office2010BlueTheme1 As Telerik.WinControls.Themes.Office2010BlueTheme
    Friend WithEvents lblExitRestart As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblquanerexLicense As Telerik.WinControls.UI.RadLabel
    Friend WithEvents Office2010BlackTheme1 As Telerik.WinControls.Themes.Office2010BlackTheme
    Friend WithEvents lblProductsAttrStock As Telerik.WinControls.UI.RadLabel
    Friend WithEvents ddTheme As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents lblTheme As System.Windows.Forms.Label
    Friend WithEvents lblManufacturerImport As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblExcelOpManufacturers As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblProductQuickEntry As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblProductStoreMapping As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblCategoryStoreMap As System.Windows.Forms.Label
    Friend WithEvents lblManMapToStore As System.Windows.Forms.Label
    Friend WithEvents Stores As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents lblStoreMaintainStores As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblStoreProducttoStoreMap As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblStoreCatToStore As System.Windows.Forms.Label
    Friend WithEvents lblStoreManToStore As System.Windows.Forms.Label
    Friend WithEvents lblProductBulkEdit As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblProductCrossSells As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblImportRelatedProducts As Telerik.WinControls.UI.RadLabel
End Class
