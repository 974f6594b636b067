<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductAttrStock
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

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents RadSplitContainer1 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents Office2007SilverTheme1 As Telerik.WinControls.Themes.Office2007SilverTheme
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents Office2010BlueTheme1 As Telerik.WinControls.Themes.Office2010BlueTheme
    Friend WithEvents chkDeletedOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnGetProducts As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbSearchBy As System.Windows.Forms.ComboBox
    Friend WithEvents txtSearchBy As System.Windows.Forms.TextBox
    Friend WithEvents cmbSearchCriteria As System.Windows.Forms.ComboBox
    Friend WithEvents gvProducts As Telerik.WinControls.UI.RadGridView
    Friend WithEvents GridViewTemplate1 As Telerik.WinControls.UI.GridViewTemplate
    Friend WithEvents Nop_ProductBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents conMenuImageDelete2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menuitem2delete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Nop_ProductVariantBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents OpenFileDownload As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFileSampleDownload As System.Windows.Forms.OpenFileDialog
    Friend WithEvents conMenuImageDelete As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents hdnproductId As System.Windows.Forms.Label
    Friend WithEvents hdnProductVariantid As System.Windows.Forms.Label
    Friend WithEvents btnShowAll As System.Windows.Forms.Button
    Friend WithEvents gvAttr As Telerik.WinControls.UI.RadGridView
    Friend WithEvents btnStock As System.Windows.Forms.Button
End Class
