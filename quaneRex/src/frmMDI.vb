Imports System.Windows.Forms


Partial Public Class frmMDI

    Private svcProduct As New QuaneRex.DAL.svcProduct
    Private a As New clsCommon

    ''' <summary>
    ''' Shared, so held once for the class and kept across all frmMDI instances.
    ''' </summary>
    Private Shared blnisLicensed As Boolean
    Private Shared _takeToLicense As Boolean
    Private Shared _LanguageCode As String
    Private Shared _isBranded As Boolean
    Private Shared _isBrandedMaster As Boolean
    Private Shared _isLanguageMaster As Boolean
    Private Shared _Version As String
    Private regno As String     'Product Registration Number

    Private lm As New clsLicMgr
    Private we As New register.quanerex.com.svcSoapClient
    Private clsLang As New ClsLanguages()

    ''' <summary>
    ''' The executable's folder plus the file name, e.g. C:\Tool\QuaneRex.lic.
    ''' </summary>
    Private tmppath As String = Application.StartupPath & "\QuaneRex.lic"
    Private clsrij As New RijnDaelEncrypter.HashCaller

    ''' <summary>
    ''' InitializeComponent builds the designer-declared pages, labels and themes, so it must run
    ''' before any code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
