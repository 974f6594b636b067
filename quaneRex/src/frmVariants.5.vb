Imports quaneRex.Common

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVariants
    Inherits quaneRex.frmCommon

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is created only when the form holds non-visual components, so it can be
        ' Nothing here. disposing is False when the call comes from the finalizer, and owned
        ' managed objects must not be touched then, so they are released only on an explicit
        ' Dispose.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs whether or not components existed, so the base form still releases its window
        ' handle and child controls. It comes last so the owned components are gone before the
        ' base form is torn down.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields have no initializer, so each stays Nothing until it is assigned. Calling
    ''' through one before then raises a NullReferenceException.
    ''' </summary>
    Private commonUtil As clsCommon
    Private docMenu As System.Windows.Forms.ContextMenuStrip
    Private objCommon As clsCommon

End Class
