' Form that opens on its first tab with labels set by ClsLanguages, and loads every setting
' through svcLookup when constructed.
Imports QuaneRex.DAL

Public Class noP_MaintValueTables
    Inherits frmCommon

    Dim bsProductTemplate As New BindingSource
    Dim svcLookup As New svcLookup
    Dim bsSetting As New BindingSource
    ''' <summary>
    ''' Field initializers run in declaration order, so the svcLookup field must stay declared above
    ''' this one.
    ''' </summary>
    Dim tblsetting As List(Of Setting) = svcLookup.GetSettingsAll
    Dim clsconn As New clsConnStrings
    Sub New()
        InitializeComponent()
        TabControl1.SelectedIndex = 0
        ClsLanguages.SetLabels(Me)
    End Sub


    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0

            Case 1

        End Select
    End Sub


End Class
