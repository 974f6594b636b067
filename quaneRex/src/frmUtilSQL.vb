' Runs whatever SQL is typed in txtsql against a MySQL connection built from the saved settings,
' and shows the first result table in RadGridView1. Success and failure are both reported through
' localized message boxes.
Imports QuaneRex.BAL

Imports System.Data.SqlClient
Public Class frmUtilSQL

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ClsLanguages.SetLabels(Me)
    End Sub
    Private Sub btn_Click(sender As System.Object, e As System.EventArgs) Handles btn.Click
        ' Clearing the grid first means a failed or non-select run leaves it empty rather than
        ' showing stale rows.
        RadGridView1.DataSource = System.DBNull.Value
        Dim servername As String
        Dim dbname As String = My.Settings.DatabaseName.Trim
        Dim usrname As String = My.Settings.Username.Trim
        Dim passwrd As String = My.Settings.Password.Trim
        servername = My.Settings.Servername.Trim
        Dim winauth As String = My.Settings.WinAuth.Trim
        Dim authtype As String = My.Settings.AuthType.Trim
        Dim cnstring As String
        Dim consql As MySql.Data.MySqlClient.MySqlConnection = New MySql.Data.MySqlClient.MySqlConnection
        Dim myds1 As DataSet = New DataSet
        Dim myds2 As DataSet = New DataSet
        Dim Err As String = ""

        ' Only an exact, case-sensitive "Windows" picks integrated security; any other value,
        ' including empty, uses the stored user id and password.
        If authtype = "Windows" Then
            cnstring = "Data Source=" & servername & ";Initial Catalog=" & dbname & ";Integrated Security=True;"
        Else
            cnstring = "Data Source=" & servername & ";Initial Catalog=" & dbname & ";User Id=" & usrname & ";Password=" & passwrd & ";"
        End If
        consql.ConnectionString = cnstring

        ' The textbox text is passed unchanged as the command text.
        Dim mycommand As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(txtsql.Text, consql)
        Dim myadapter As MySql.Data.MySqlClient.MySqlDataAdapter = New MySql.Data.MySqlClient.MySqlDataAdapter(mycommand)

        myds1 = New DataSet
        Try
            ' Fill opens the closed connection itself and closes it again afterwards.
            myadapter.Fill(myds1, "myds1")
            ' Binds the grid only when the text contains "select" anywhere, in any letter case, and
            ' the command returned rows; other commands still run through Fill but show no rows.
            If (InStr(txtsql.Text, "select", CompareMethod.Text) > 0) AndAlso myds1.Tables.Count > 0 Then
                RadGridView1.AutoGenerateColumns = True
                RadGridView1.DataSource = myds1.Tables(0)
            End If
            ' This message is shown after any command that does not throw, even when nothing is
            ' bound.
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "utilsql1", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "utilsql2", ""), MessageBoxButtons.OK)
        Catch ex As Exception
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "utilsql3", "") & ex.Message.ToString, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "utilsql4", ""), MessageBoxButtons.OK)
        End Try

    End Sub

End Class
