Imports System.Data.SqlServerCe

''' <summary>
''' Writes control texts into the Localized table of the language database. LoadARow stores one text
''' (the brand and theme settings are saved through it). The screen adds, for the language number
''' typed in, one row for every captioned control of the program's forms that has no row yet, with
''' the control's designer text, so the texts can then be translated under Language Settings.
''' Existing rows are left as they are.
''' </summary>
Public Class getall
    Dim filename = Application.StartupPath & "\app_data\quaneRexLanguage.sdf"
    Dim password = "!QuaneRex!"
    Dim connectString = String.Format("DataSource={0};Password={1}", filename, password)

    Private Sub getall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClsLanguages.SetLabels(Me)
        txtLangNo.Text = frmMDI.LanguageCode
    End Sub

    ''' <summary>
    ''' Returns the Id of the row for this language, form and control, or -1 when there is none.
    ''' These three are the keys ClsLanguages.GetControlText looks a text up by.
    ''' </summary>
    Function GetRowId(ByVal langNo As String, ByVal formName As String, ByVal controlName As String) As Integer
        Dim id As Integer = -1
        Dim cn As New SqlCeConnection(connectString)
        cn.Open()
        Try
            Dim cmd As New SqlCeCommand("select Id from Localized where LangNo = @LangNo and FormName = @FormName and ControlName = @ControlName", cn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@LangNo", langNo)
            cmd.Parameters.AddWithValue("@FormName", formName)
            cmd.Parameters.AddWithValue("@ControlName", controlName)
            Dim rs As SqlCeResultSet = cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
            If rs.HasRows Then
                rs.ReadFirst()
                id = rs.GetValue(rs.GetOrdinal("Id"))
            End If
        Finally
            cn.Close()
        End Try
        Return id
    End Function

    ''' <summary>
    ''' Inserts the row for this language, form and control, or updates its type and text when it
    ''' exists. For example LoadARow("998", "Brand", "Brand", "ThemeName", "Breeze") stores the
    ''' theme that frmMDI reads back at Load.
    ''' </summary>
    Public Sub LoadARow(ByVal langNo As String, ByVal formName As String, ByVal controlType As String, ByVal controlName As String, ByVal controlText As String)
        Dim id As Integer = GetRowId(langNo, formName, controlName)
        Dim cmd As SqlCeCommand
        Dim cn As New SqlCeConnection(connectString)
        cn.Open()
        Try
            If id < 0 Then
                cmd = New SqlCeCommand("insert into Localized (LangNo, FormName, ControlName, ControlType, ControlText) values (@LangNo, @FormName, @ControlName, @ControlType, @ControlText)", cn)
                cmd.Parameters.AddWithValue("@LangNo", langNo)
                cmd.Parameters.AddWithValue("@FormName", formName)
                cmd.Parameters.AddWithValue("@ControlName", controlName)
            Else
                cmd = New SqlCeCommand("update Localized set ControlType = @ControlType, ControlText = @ControlText where Id = @Id", cn)
                cmd.Parameters.AddWithValue("@Id", id)
            End If
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@ControlType", controlType)
            cmd.Parameters.AddWithValue("@ControlText", controlText)
            cmd.ExecuteNonQuery()
        Finally
            cn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds each form of the program once, without showing it, and adds the missing rows for its
    ''' captioned controls under the form's Name and the control's Name, the keys SetLabels uses.
    ''' The list shows how many rows each form added, or why the form could not be built.
    ''' </summary>
    Private Sub btnLoadControls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadControls.Click
        Dim langNo As String = txtLangNo.Text.Trim
        If Not IsNumeric(langNo) Then
            txtLangNo.BackColor = Color.Yellow
            Exit Sub
        End If
        txtLangNo.BackColor = Color.White
        lstResults.Items.Clear()

        ' GetControlText hands back the text it is given when the language code is no number, so
        ' with the code blanked the forms built here keep their designer texts even where their
        ' constructors call SetLabels.
        Dim curLang As String = frmMDI.LanguageCode
        frmMDI.LanguageCode = ""
        Try
            For Each t As Type In Me.GetType.Assembly.GetTypes()
                If t.IsSubclassOf(GetType(Form)) AndAlso Not t.IsAbstract AndAlso t.GetConstructor(Type.EmptyTypes) IsNot Nothing Then
                    Dim added As Integer = 0
                    Try
                        Dim frm As Form = Activator.CreateInstance(t)
                        Dim frmName As String = frm.Name
                        For Each c As Control In ClsLanguages.GetControls(frm)
                            If c.Text.Trim <> "" And c.Name <> "" Then
                                If GetRowId(langNo, frmName, c.Name) < 0 Then
                                    LoadARow(langNo, frmName, c.GetType.ToString, c.Name, c.Text)
                                    added += 1
                                End If
                            End If
                        Next
                        frm.Dispose()
                        lstResults.Items.Add(frmName & ": " & added)
                    Catch ex As Exception
                        lstResults.Items.Add(t.Name & ": " & ex.Message)
                    End Try
                End If
            Next
        Finally
            frmMDI.LanguageCode = curLang
        End Try
    End Sub
End Class
