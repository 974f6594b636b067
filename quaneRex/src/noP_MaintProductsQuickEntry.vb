Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.IO
Imports QuaneRex.BAL

Imports Telerik.WinControls
Imports Telerik.WinControls.UI


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class noP_MaintProductsQuickEntry
    Inherits quaneRex.frmCommon

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' VB identifiers ignore case, so gvAttr and gvatt are distinct only because their spelling
    ''' differs. gvAttr is a MasterGridViewTemplate, the type of a RadGridView's top-level template,
    ''' while gvatt is a grid control itself.
    ''' </summary>
    Friend WithEvents gvAttr As Telerik.WinControls.UI.MasterGridViewTemplate
    Friend WithEvents ddSpecVal As System.Windows.Forms.ComboBox
    Friend WithEvents lblSpecValId As System.Windows.Forms.Label
    Friend WithEvents lblspecId As System.Windows.Forms.Label
    Friend WithEvents lblSpec As System.Windows.Forms.Label
    Friend WithEvents cmbWarehouse As System.Windows.Forms.ComboBox
    Friend WithEvents cmbDeliveryDate As System.Windows.Forms.ComboBox
    Friend WithEvents dtPreOrder As Telerik.WinControls.UI.RadDateTimePicker
    Friend WithEvents chkOnlyAddExistingAttrCombos As System.Windows.Forms.CheckBox
    Friend WithEvents RadGroupBox7 As Telerik.WinControls.UI.RadGroupBox
    ''' <summary>
    ''' A RadSpinEditor's Value is a Decimal. CInt on it rounds half to even, so a length of 2.5
    ''' becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Friend WithEvents txtRentalPeriodLength As Telerik.WinControls.UI.RadSpinEditor
    Friend WithEvents lblRentalPeriodLength As System.Windows.Forms.Label
    Friend WithEvents lblRentalPeriodType As System.Windows.Forms.Label
    Friend WithEvents chkIsRental As System.Windows.Forms.CheckBox
    Friend WithEvents cmbRentalPeriodType As System.Windows.Forms.ComboBox
    Friend WithEvents chkUseMultipleWarehouses As System.Windows.Forms.CheckBox
    Friend WithEvents chkIsService As System.Windows.Forms.CheckBox
    Friend WithEvents chkShipSeparately As System.Windows.Forms.CheckBox
    Friend WithEvents lblSEOName As System.Windows.Forms.Label
    Friend WithEvents txtSEOName As System.Windows.Forms.TextBox
    Friend WithEvents lbl_hdnSeoId As System.Windows.Forms.Label
    Friend WithEvents lblOverrideAmt As System.Windows.Forms.Label
    Friend WithEvents txtOverrideGiftCardAmt As System.Windows.Forms.TextBox
    Friend WithEvents chkMarkAsNew As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents dtMarkAsNewStart As Telerik.WinControls.UI.RadDateTimePicker
    Friend WithEvents dtMarkAsNewEnd As Telerik.WinControls.UI.RadDateTimePicker
    Friend WithEvents RadGroupBox9 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents lblMarkAsNewEnd As System.Windows.Forms.Label
    Friend WithEvents lblMarkAsNewStart As System.Windows.Forms.Label
    Friend WithEvents pgMisc As Telerik.WinControls.UI.RadPageViewPage
    Friend WithEvents RadGroupBox10 As Telerik.WinControls.UI.RadGroupBox
    Friend WithEvents RadGroupBox8 As Telerik.WinControls.UI.RadGroupBox
    ''' <summary>
    ''' These boxes hold text, so base-price amounts only become Decimal through a parse, and
    ''' culture matters. Under a culture whose decimal separator is a comma, Decimal.Parse reads
    ''' "1.5" as 15, because the dot is taken as a group separator.
    ''' </summary>
    Friend WithEvents txtBasePriceBaseAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtBasePrice As System.Windows.Forms.TextBox
    Friend WithEvents ddBasePriceBaseUnit As System.Windows.Forms.ComboBox
    Friend WithEvents ddBasePriceUnit As System.Windows.Forms.ComboBox
    Friend WithEvents chkIsBasePriceEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents dtSpecialPriceEnd As Telerik.WinControls.UI.RadDateTimePicker
    Friend WithEvents dtSpecialPriceBegin As Telerik.WinControls.UI.RadDateTimePicker
    Friend WithEvents txtSpecialPrice As System.Windows.Forms.TextBox

    Private gblMediaStoreInDb As Boolean

    Private gblCategoryTable As List(Of QuaneRex.DAL.Category)

    ''' <summary>
    ''' Windows Forms controls may only be touched from the thread that created them, so work on
    ''' this thread has to use Invoke to update the form. A thread left with IsBackground False
    ''' keeps the process running after the form closes.
    ''' </summary>
    Private demoThread As System.Threading.Thread

    'tmp properties 2 track changes to fields

    'tmp properties 2 track changes to fields

    Dim tmpBasepriceEnabled As Boolean
    ''' <summary>
    ''' Unlike the String snapshots above, these Decimal and Integer fields cannot hold Nothing.
    ''' They start at 0, so an amount that was never stored looks the same as a stored zero.
    ''' </summary>
    Dim tmpBasepriceAmount As Decimal
    Dim tmpBasepriceUnitId As Integer
    Dim tmpBasepriceBaseAmount As Decimal
    Dim tmpBasepriceBaseUnitId As Integer

End Class
