' Shared helpers for the forms: settings lookup through the data service, creation of the
' attribute and bulk-edit tables from a script file, and saving bulk-edit column layouts. It also
' covers picture MIME types, null and default handling for database values, two-decimal rounding,
' and turning vwExcelExport lists into a DataTable. DetermineIfNoBulkEditTables relies on
' DetermineIfNoTables with the force flag to run the same script. The default helpers take their
' argument ByRef, and replZero and the two Boolean helpers can change the caller's variable.
Imports QuaneRex.Dal
Imports System.Reflection

Public Class clsCommon
    Dim svcLookup As New svcLookup
    Public Function GetSettings(ByVal SettingName As String) As String
        Try
            Dim lsSetting As List(Of Setting) = svcLookup.GetSettingsByName(SettingName)
            If lsSetting.Count > 0 Then
                ' Every match overwrites the result, so with several rows of the same name the
                ' last one's value is returned; an exception leaves the last assigned value, or
                ' Nothing if none was assigned.
                For Each m In lsSetting
                    GetSettings = m.Value.ToString
                Next
            Else
                GetSettings = SettingName & " Not Found"
            End If
        Catch ex As Exception

        End Try
    End Function
    Public Sub DetermineIfNoTables(Optional ByVal blnForce As Boolean = False)
        Dim svcAttributes As New svcQuaneRexAttributes
        Dim NoTables As Integer = svcAttributes.TestIfNoTables
        ' The script runs only when TestIfNoTables reports 0, or when the caller forces it.
        If NoTables = 0 Or blnForce Then
            Dim fName As String = Application.StartupPath & "\QuaneRexAttributeTables.txt"
            Try
                ' A missing script file means nothing is run and no message is shown.
                If IO.File.Exists(fName) Then
                    Dim strLog() As String = IO.File.ReadAllLines(fName)
                    Dim wLine As String = ""
                    ' All lines are joined with line breaks into one command text, so the whole
                    ' script is sent in a single call.
                    For cnt = 0 To UBound(strLog)
                        wLine = wLine & strLog(cnt) & vbCrLf
                    Next
                    Dim connstring As String = ""
                    Dim conn As New Common.DbConnectionStringBuilder
                    Dim wauth As String = My.Settings.WinAuth.Trim
                    Dim authtype As String = My.Settings.AuthType.Trim
                    Dim config As System.Configuration.Configuration = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
                    connstring = config.ConnectionStrings.ConnectionStrings.Item("nopEntities").ConnectionString
                    Dim sservername As String
                    Dim sdatabase As String
                    Dim susername As String
                    Dim spassword As String
                    If InStr(My.Settings.Servername.Trim, "=", CompareMethod.Text) = 0 Then
                        sservername = My.Settings.Servername.Trim
                    Else
                        sservername = My.Settings.Servername.Trim
                    End If
                    If InStr(My.Settings.DatabaseName.Trim, "=", CompareMethod.Text) = 0 Then
                        sdatabase = My.Settings.DatabaseName.Trim
                    Else
                        sdatabase = My.Settings.DatabaseName.Trim
                    End If
                    If InStr(My.Settings.Username.Trim, "=", CompareMethod.Text) = 0 Then
                        susername = My.Settings.Username.Trim
                    Else
                        susername = My.Settings.Username.Trim
                    End If
                    If InStr(My.Settings.Password.Trim, "=", CompareMethod.Text) = 0 Then
                        spassword = My.Settings.Password.Trim
                    Else
                        spassword = My.Settings.Password.Trim
                    End If
                    ' AuthType "Windows" gives integrated security; any other value sends the
                    ' stored user name and password.
                    If authtype = "Windows" Then
                        connstring = "Data Source=" & sservername & ";" & "Initial Catalog=" & sdatabase & ";" & "Integrated Security=True;"
                    Else
                        connstring = "Data Source=" & sservername & ";" & "Initial Catalog=" & sdatabase & ";" & "User Id=" & susername & ";" & "Password=" & spassword & ";"
                    End If
                    Dim sqlcon As New MySql.Data.MySqlClient.MySqlConnection
                    Dim sqlcmd As New MySql.Data.MySqlClient.MySqlCommand
                    sqlcon.ConnectionString = connstring
                    ' Any failure while opening the connection or running the script lands in the
                    ' message box below.
                    sqlcon.Open()
                    sqlcmd.Connection = sqlcon
                    sqlcmd.CommandText = wLine
                    sqlcmd.ExecuteNonQuery()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The bulk-edit layouts live in table QuaneRexBulkEdit, created by the same script as the
    ''' attribute tables; it runs when the table cannot be read.
    ''' </summary>
    Public Sub DetermineIfNoBulkEditTables()
        Try
            Dim svcBE As New svcBulkEdit
            ' The empty screen name is only a probe; any exception from the call, not only a
            ' missing table, forces the script to run.
            svcBE.GetBulkEditLayoutsByScreenName("")
        Catch ex As Exception
            DetermineIfNoTables(True)
        End Try
    End Sub
    ''' <summary>
    ''' Saves one grid column of a bulk-edit layout: a new row for a new column name, else the
    ''' existing row gets the new visibility and position.
    ''' </summary>
    Public Sub InsertUpdateColumnToBulkEditTable(ByVal ScreenName As String, ByVal LayoutName As String, ByVal CoName As String, ByVal CoIsVisible As Boolean, ByVal CoPosition As Integer)
        Dim en As New nopEntities
        ' Screen, layout and column name together identify a row; FirstOrDefault gives Nothing
        ' when no row matches.
        Dim be As QuaneRexBulkEdit = en.QuaneRexBulkEdits.Where(Function(z) z.ScreenName = ScreenName And z.LayoutName = LayoutName And z.CoName = CoName).FirstOrDefault
        If be Is Nothing Then
            be = New QuaneRexBulkEdit With {.ScreenName = ScreenName, .LayoutName = LayoutName, .CoName = CoName}
            en.QuaneRexBulkEdits.AddObject(be)
        End If
        be.CoIsVisible = CoIsVisible
        be.CoPosition = CoPosition
        ' One SaveChanges commits either the new row or the changed one.
        en.SaveChanges()
    End Sub
    ''' <summary>
    ''' The picture's MIME type from its file name's extension; jpeg when the extension is unknown.
    ''' </summary>
    Public Function DetermineImageMimeType(ByVal filePath As String) As String
        ' Lowercasing lets ".PNG" match; a name without an extension yields an empty string and
        ' falls through to jpeg.
        Select Case IO.Path.GetExtension(filePath).ToLower
            Case ".png" : Return "image/png"
            Case ".gif" : Return "image/gif"
            Case ".bmp" : Return "image/bmp"
            Case ".tif", ".tiff" : Return "image/tiff"
            Case Else : Return "image/jpeg"
        End Select
    End Function
    ''' <summary>
    ''' Returns an empty string for Nothing or DBNull and the value itself otherwise; the argument
    ''' is not changed despite ByRef.
    ''' </summary>
    Public Function replNulls(ByRef a As Object) As Object
        replNulls = ""
        If a IsNot Nothing Then
            If a.Equals(DBNull.Value) = False Then
                replNulls = a
            End If
        End If
    End Function
    Public Function replZero(ByRef a As Object) As Object
        ' Because the argument is ByRef, a non-numeric value is replaced with 0 in the caller's
        ' variable too: "abc" gives 0 both ways, while "12" comes back as the string "12".
        If IsNumeric(a) = False Then a = 0
        replZero = "0"
        If a IsNot Nothing Then
            If a.Equals(DBNull.Value) = False Then
                replZero = a
            End If
        End If
    End Function
    ''' <summary>
    ''' Nothing or DBNull gives 20; any other value is converted implicitly to Integer. A failed
    ''' conversion such as "x" is caught and also gives 20, while "35" gives 35.
    ''' </summary>
    Function DefaultTo20(ByRef a As Object) As Integer
        Try
            DefaultTo20 = 20
            If a IsNot Nothing Then
                If a.Equals(DBNull.Value) = False Then
                    DefaultTo20 = a
                End If
            End If
        Catch ex As Exception
            DefaultTo20 = 20
        End Try
    End Function
    ''' <summary>
    ''' Same rule as DefaultTo20, with 10000 as the fallback.
    ''' </summary>
    Function DefaultTo10000(ByRef a As Object) As Integer
        Try
            DefaultTo10000 = 10000
            If a IsNot Nothing Then
                If a.Equals(DBNull.Value) = False Then
                    DefaultTo10000 = a
                End If
            End If
        Catch ex As Exception
            DefaultTo10000 = 10000
        End Try
    End Function
    ''' <summary>
    ''' Same rule, with 1 as the fallback.
    ''' </summary>
    Function DefaultTo1(ByRef a As Object) As Integer
        Try
            DefaultTo1 = 1
            If a IsNot Nothing Then
                If a.Equals(DBNull.Value) = False Then
                    DefaultTo1 = a
                End If
            End If
        Catch ex As Exception
            DefaultTo1 = 1
        End Try
    End Function
    ''' <summary>
    ''' Same rule but converting to Double, so "2.5" stays 2.5 and unconvertible text gives 0.
    ''' </summary>
    Function DefaultTo0(ByRef a As Object) As Double
        Try
            DefaultTo0 = 0
            If a IsNot Nothing Then
                If a.Equals(DBNull.Value) = False Then
                    DefaultTo0 = a
                End If
            End If
        Catch ex As Exception
            DefaultTo0 = 0
        End Try
    End Function
    Function DefaultToFalse(ByRef a As Object) As Boolean
        DefaultToFalse = False
        Try
            ' Nothing, DBNull and whitespace-only text keep False; for DBNull, CStr throws because
            ' And evaluates every operand, and the Catch keeps the same False.
            If Not a Is Nothing And Not IsDBNull(a) And Not Trim(CStr(a)) = "" Then
                ' A leading apostrophe is stripped, also in the caller's variable, so "'True"
                ' gives True. Text that is neither a Boolean nor a number, such as "yes", throws
                ' and leaves False, while "0" gives False.
                If Left(CStr(a), 1) = "'" Then a = Mid(CStr(a), 2)
                If Not a.Equals(DBNull.Value) Then
                    DefaultToFalse = a
                End If
            End If
        Catch ex As Exception
        End Try
     End Function

    Function DefaultToTrue(ByRef a As Object) As Boolean
        DefaultToTrue = True
        Try
            ' Mirrors DefaultToFalse with True as the fallback: blank or unreadable text gives
            ' True, while "'False" gives False.
            If Not a Is Nothing And Not IsDBNull(a) And Not Trim(CStr(a)) = "" Then
                If Left(CStr(a), 1) = "'" Then a = Mid(CStr(a), 2)
                If Not a.Equals(DBNull.Value) Then
                    DefaultToTrue = a
                End If
            End If
        Catch ex As Exception
        End Try
    End Function
    Function FormatDec2(ByRef a As Double) As Double
        Try
            ' With grouping off, the formatted string has no separators and converts straight
            ' back, so 3.14159 becomes 3.14; if formatting or conversion fails, the input is
            ' returned unrounded.
            FormatDec2 = FormatNumber(a, 2, TriState.True, TriState.False, TriState.False)
        Catch ex As Exception
            FormatDec2 = a
        End Try
    End Function
    Function vwExcelExportToDataTable(items As List(Of Dal.vwExcelExport)) As DataTable
        Dim dt As New DataTable(GetType(vwExcelExport).Name)
        ' Each public instance property becomes a column of the default String type, in the order
        ' reflection returns them. Each item's property values fill one row in that same order.
        Dim props As PropertyInfo() = GetType(vwExcelExport).GetProperties(BindingFlags.Public Or BindingFlags.Instance)
        For Each prop As PropertyInfo In props
            dt.Columns.Add(prop.Name)
        Next
        For Each item As vwExcelExport In items
            Dim values As Object() = New Object(props.Length - 1) {}
            For i As Integer = 0 To props.Length - 1
                values(i) = props(i).GetValue(item, Nothing)
            Next
            dt.Rows.Add(values)
        Next
        ' The table is renamed after filling; an empty list yields the columns with no rows.
        dt.TableName = "Products"
        Return dt
    End Function

End Class
