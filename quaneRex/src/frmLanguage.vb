' Shows one language's rows from the Localized table of a local SQL Server Compact database and
' writes edits back to it. On load, the form's labels are localized and BindGrid fills
' RadGridView1 for frmMDI.LanguageCode, leaving only the ControlText column editable. Each changed
' cell runs an UPDATE keyed by that row's Id, on its own connection.
Imports System.Data.SqlServerCe

Public Class frmLanguage
    ''' <summary>
    ''' The path is built from the application's startup folder, so the database file is expected in
    ''' an app_data folder beside the executable.
    ''' </summary>
    Dim filename = Application.StartupPath & "\app_data\quaneRexLanguage.sdf"
    Dim password = "YOUR_DATABASE_PASSWORD"
    ''' <summary>
    ''' BindGrid and the cell-change handler each open their own connection from this string.
    ''' </summary>
    Dim connectString = String.Format("DataSource={0};Password={1}", filename, password)
    Private Sub frmLanguage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClsLanguages.SetLabels(Me)
        BindGrid(frmMDI.LanguageCode)
    End Sub
    Public Sub SetGridCols()

    End Sub
    ''' <summary>
    ''' Reads the rows for langno through a parameterized query and appends five values per row.
    ''' Rows.Add is positional, so the values must follow the grid's column order.
    ''' </summary>
    Public Sub BindGrid(ByVal langno As String)

        Dim cn As SqlCeConnection = New SqlCeConnection(connectString)
        If cn.State = ConnectionState.Closed Then
            cn.Open()
        End If
        Dim strSQl As String
        strSQl = "select Id, LangNo, FormName, ControlName,ControlType, ControlText from Localized "
        strSQl += "where LangNo = @LangNo "
        Try
            Dim cmd As SqlCeCommand = New SqlCeCommand(strSQl, cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@LangNo", langno)
            Dim rs As SqlCeResultSet
            rs = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)

            Dim i As Integer = 0
            If rs.HasRows Then
                ' On a scrollable result set, ReadFirst moves to the first row, which is added
                ' here. Read then moves through the second row onward, so each row is added once.
                rs.ReadFirst()
                RadGridView1.Rows.Add(rs.GetValue(rs.GetOrdinal("Id")), rs.GetValue(rs.GetOrdinal("LangNo")), rs.GetValue(rs.GetOrdinal("FormName")), rs.GetValue(rs.GetOrdinal("ControlType")), rs.GetValue(rs.GetOrdinal("ControlText")))
                While rs.Read()
                    RadGridView1.Rows.Add(rs.GetValue(rs.GetOrdinal("Id")), rs.GetValue(rs.GetOrdinal("LangNo")), rs.GetValue(rs.GetOrdinal("FormName")), rs.GetValue(rs.GetOrdinal("ControlType")), rs.GetValue(rs.GetOrdinal("ControlText")))
                End While
            End If


        Catch ex As Exception
            ' After a query error is shown, the method still closes the connection and sets the
            ' columns' read-only flags.
            MessageBox.Show(ex.Message)
        End Try
        cn.Close()
        ' Only the ControlText column stays editable, so the cell-change handler sees edits to
        ' that column alone.
        For Each dgc As Telerik.WinControls.UI.GridViewDataColumn In RadGridView1.Columns
            If dgc.Name = "ControlText" Then
                dgc.ReadOnly = False
            Else
                dgc.ReadOnly = True
            End If
        Next
    End Sub
    Private Sub RadGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles RadGridView1.CellValueChanged

        Dim rownum As Integer = e.RowIndex
        ' The edited row's Id cell identifies the database row, and the new cell value becomes its
        ' ControlText.
        Dim txt As String = e.Value
        ' when this changes
        Dim id As String = RadGridView1.Rows(rownum).Cells("Id").Value

        Dim cn As SqlCeConnection = New SqlCeConnection(connectString)
        Dim strSQl As String
        strSQl = "update Localized set ControlText = @ControlText where Id= @id "
        If cn.State = ConnectionState.Closed Then
            cn.Open()
        End If
        Dim cmd As SqlCeCommand = New SqlCeCommand(strSQl, cn)
        cmd.Parameters.AddWithValue("@id", id)
        cmd.Parameters.AddWithValue("@ControlText", txt)
        ' Each change is written at once, with no batching or confirmation.
        cmd.ExecuteNonQuery()
        cn.Close()
    End Sub
End Class
