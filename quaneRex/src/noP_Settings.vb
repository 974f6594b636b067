Imports QuaneRex.DAL
Imports Telerik.WinControls.UI

''' <summary>
''' Lists the store's Setting rows and writes an edited Value back to its row at once, found by the
''' row's hidden Id. Only the Value column can be edited.
''' </summary>
Public Class noP_Settings
    Dim svcLookup As New QuaneRex.DAL.svcLookup
    ''' <summary>
    ''' True while BindGrid fills the grid, so filling it writes nothing.
    ''' </summary>
    Dim blnBinding As Boolean = False

    Private Sub noP_Settings_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormsCollection.Forms.Remove(Me)
    End Sub

    Private Sub noP_Settings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormsCollection.Forms.Add(Me)
        ClsLanguages.SetLabels(Me)
        BindGrid()
    End Sub

    ''' <summary>
    ''' The values follow the designer's column order: Id, Name, Value, StoreId.
    ''' </summary>
    Public Sub BindGrid()
        blnBinding = True
        gvSettings.Rows.Clear()
        For Each st As Setting In svcLookup.GetSettingsAll
            gvSettings.Rows.Add(st.Id, st.Name, st.Value, st.StoreId)
        Next
        blnBinding = False
    End Sub

    Private Sub gvSettings_CellValueChanged(ByVal sender As Object, ByVal e As GridViewCellEventArgs) Handles gvSettings.CellValueChanged
        If blnBinding Or e.Column.Name <> "Value" Then
            Exit Sub
        End If
        Dim st As New Setting
        st.Name = e.Row.Cells("Name").Value
        ' An emptied cell is saved as an empty text.
        st.Value = e.Value & ""
        Try
            ' UpdateSettings takes the Id of the row to change as its second argument.
            svcLookup.UpdateSettings(st, e.Row.Cells("Id").Value)
            lblConfirm.Text = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System", "System", "SettingsSaved", "")
        Catch ex As Exception
            lblConfirm.Text = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System", "System", "SettingsSavedProblem", "") & " " & ex.Message
        End Try
    End Sub
End Class
