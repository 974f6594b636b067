' Translates the visible text of a form's controls from a local SQL Server Compact database and
' applies some type-specific styling. SetLabels gathers every nested control through GetControls.
' It then asks GetControlText for each non-blank control's text in the current language, keyed by
' form name and control name. Each lookup opens and closes its own connection, built from the
' instance fields.
Imports System.Data.SqlServerCe
Public Class ClsLanguages

    Dim filename = Application.StartupPath & "\app_data\quaneRexLanguage.sdf"
    Dim password = "!QuaneRex!"
    ''' <summary>
    ''' The database file is expected in app_data under the folder the executable starts from.
    ''' </summary>
    Dim connectString = String.Format("DataSource={0};Password={1}", filename, password)
#Region "Languages"
    Public Shared Function GetControls(ByVal form As Control) As List(Of Control)
        Dim controlList As New List(Of Control)
        ' Recursion puts each control's descendants in the list before the control itself, so a
        ' panel comes after its child buttons.
        For Each control As Control In form.Controls
            controlList.AddRange(GetControls(control))
            controlList.Add(control)
        Next
        Return controlList
    End Function
    Function GetControlText(ByVal langno As String, ByVal formName As String, ByVal contType As String, ByVal cName As String, Optional ByVal ctext As String = "") As String
        Dim cn As New SqlCeConnection(connectString)
        Dim ct As String = ""
        ' A non-numeric language code skips the database entirely and returns the caller's text
        ' unchanged.
        If IsNumeric(langno) Then
            ' With a numeric code this message is the result unless a row is found: language 2,
            ' control btnOK and no row give "Language Error - Control Text Not Found for cname
            ' btnOK" plus a line break, which then replaces the control's text.
            ct = "Language Error - Control Text Not Found for cname " + cName + vbCrLf
            If cn.State = ConnectionState.Closed Then cn.Open()
            Dim strInsert = "select LangNo, FormName, ControlName, ControlText from Localized "
            strInsert = strInsert & "where LangNo = " & langno & " and formname = @formName and controlname = @cName"
            Try
                Dim cmd As New SqlCeCommand(strInsert, cn)
                cmd.CommandType = CommandType.Text
                cmd.Parameters.AddWithValue("@formName", formName)
                cmd.Parameters.AddWithValue("@cName", cName)
                Dim rs As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                Dim iocnt As Integer = 0
                If rs.HasRows Then
                    ' Only the first matching row is used if several share the same language, form
                    ' and control name.
                    rs.ReadFirst()
                    ct = rs.GetValue(rs.GetOrdinal("ControlText"))
                Else
                End If
            Catch ex As SqlCeException
                ' Errors are shown to the user, and the error text assigned above is still
                ' returned.
                MessageBox.Show(ex.Message, "Oh Crap.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Oh Crap.", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                cn.Close()
            End Try
        Else
            ct = ctext
        End If
        Return ct
    End Function

    Sub SetLabels(ByVal myform As Form)
        Dim controlList As List(Of Control) = ClsLanguages.GetControls(myform)
        Dim lcode As String = frmMDI.LanguageCode
        For Each control In controlList
            ' Each control is handled in its own Try, so a failure on one control leaves the rest
            ' of the form processed.
            Try
                ' Blank texts are skipped, so controls without captions cost no query.
                If control.Text.Trim <> "" Then
                    ' The current text is passed as the fallback, but it is used only when the
                    ' language code is not numeric.
                    Dim txt As String = GetControlText(lcode, myform.Name, "", control.Name, control.Text)
                    control.Text = txt
                End If
                If TypeOf control Is Label Then
                    Dim CurLbl As Label = CType(control, Label)
                    CurLbl.BackColor = Color.Transparent
                    If myform.Name = "FrmProductSelector_vb" And control.Name = "Label3" Then
                        control.AutoSize = False
                        Dim lblt As Label = TryCast(control, Label)
                    End If
                    If myform.Name = "noP_frmConfig" And control.Name = "lblerr" Then
                        control.AutoSize = False
                        Dim lblt As Label = TryCast(control, Label)
                    End If
                    If myform.Name = "frmProductSelector" And control.Name = "lblSelectLanguage" Then
                        control.Visible = False
                    End If
                End If
                If TypeOf control Is TreeView Then
                    control.BackColor = Color.Transparent
                End If
                If TypeOf control Is TextBox Then
                    Dim CurLbl As TextBox = CType(control, TextBox)
                End If
                If TypeOf control Is CheckBox Then
                    Dim CurLbl As CheckBox = CType(control, CheckBox)
                    control.BackColor = Color.Transparent
                End If
                If TypeOf control Is Telerik.WinControls.UI.RadDropDownList Then
                    Dim CurLbl As Telerik.WinControls.UI.RadDropDownList = CType(control, Telerik.WinControls.UI.RadDropDownList)
                    If myform.Name = "frmProductSelector" And CurLbl.Name = "ddSelectLanguage" Then
                        CurLbl.Visible = False
                    End If
                End If
                If TypeOf control Is Telerik.WinControls.UI.RadLabel Then
                    Dim CurLbl As Telerik.WinControls.UI.RadLabel = CType(control, Telerik.WinControls.UI.RadLabel)
                    control.BackColor = Color.Transparent
                    If control.Name = "txtNotify" Then
                    Else
                        CurLbl.AutoSize = True
                    End If
                End If
            Catch ex As Exception
            End Try
        Next
    End Sub
#End Region

End Class
