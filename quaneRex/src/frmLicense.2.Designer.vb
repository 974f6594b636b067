<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicense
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

    Friend WithEvents gvURL As Telerik.WinControls.UI.RadGridView
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadPanel2 As Telerik.WinControls.UI.RadPanel
    Friend WithEvents BreezeTheme1 As Telerik.WinControls.Themes.BreezeTheme
    Friend WithEvents Office2007SilverTheme1 As Telerik.WinControls.Themes.Office2007SilverTheme
    Friend WithEvents TelerikMetroTheme1 As Telerik.WinControls.Themes.TelerikMetroTheme
    Friend WithEvents Windows7Theme1 As Telerik.WinControls.Themes.Windows7Theme
    Friend WithEvents lblStoreURL As System.Windows.Forms.Label
    Friend WithEvents lblRegisteredProdURLs As System.Windows.Forms.Label
    Friend WithEvents lblRegisteredTestURLs As System.Windows.Forms.Label
    Friend WithEvents txtProdURLs As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents txtTestUrls As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents lblToolTipProd As System.Windows.Forms.Label
    Friend WithEvents lblTooltipTest As System.Windows.Forms.Label
End Class
