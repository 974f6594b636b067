Imports System
Imports System.Data
Imports System.IO
Imports System.ComponentModel

Imports System.Data.SqlClient


Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Enumerations

Imports Telerik.WinControls

Imports VM.xPort.ExcelClient
Imports quaneRex.register

Partial Public Class frmImportXLSNew
    Inherits quaneRex.frmCommon

    Private WithEvents backgroundWorker1 As BackgroundWorker

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        getsheet()
    End Sub

    ''' <summary>
    ''' Builds the connection string from the path, format and header flag and opens it before
    ''' returning; the caller owns the open connection and must close it. hasHeader.ToString gives
    ''' "True" or "False".
    ''' </summary>
    Private Function GetConnection(ByVal filePath As String, ByVal format As String, ByVal hasHeader As Boolean) As ExcelConnection
        Dim cn As ExcelConnection = New ExcelConnection("Data Source=" & filePath & ";Format=" & format & ";HDR=" & hasHeader.ToString & ";")
        cn.Open()
        Return cn
    End Function

    ''' <summary>
    ''' Opens a separate connection, runs a command named by sheetName on it, and returns the
    ''' resulting picker read with the given behavior; the connection itself is not handed back to
    ''' the caller.
    ''' </summary>
    Private Function GetDataPicker(ByVal fileName As String, ByVal format As String, ByVal hasHeader As Boolean, ByVal behavior As CommandBehavior, ByVal sheetName As String) As ExcelDataPicker
        Dim cn As ExcelConnection = New ExcelConnection("Data Source=" & fileName & ";HDR=" & hasHeader.ToString & ";Format=" & format & ";")
        cn.Open()
        Dim cm As ExcelCommand = New ExcelCommand(sheetName, cn)
        Dim reader As ExcelDataPicker = cm.ExecutePicker(behavior)
        Return reader
    End Function

    ''' <summary>
    ''' Reads the "Products" sheet of the file named in txtImport, passing the extension without its
    ''' dot as the format, so "C:\data\p.xlsx" gives "xlsx".
    ''' </summary>
    Private Sub getsheet()

        Dim cn As ExcelConnection
        Dim cm As ExcelCommand
        Dim reader As ExcelDataReader

        Dim fpath As String = txtImport.Text
        Dim format As String = ""
        Try
            format = Replace(Path.GetExtension(fpath), ".", "")
        Catch ex As Exception
            ' If the extension cannot be taken from the typed path, the file is treated as "xls".
            format = "xls"
        End Try

        Try
            cn = GetConnection(fpath, format, True)
            cm = New ExcelCommand("Products", cn)
            reader = cm.ExecuteReader()
            While reader.Read()
                ' A failure reading this column is swallowed here, so that row and the rest of the
                ' loop carry on.
                Try
                    If reader.Item("skdjk").ToString = "true" Then
                    End If
                Catch
                End Try
                ' Not guarded like the read above, so a failure here leaves the loop and reaches
                ' the outer Catch, which shows the message.
                If reader.Item("ProcessThis").ToString = "True" Then
                End If
            End While
            reader.Close()
            reader.Dispose()
            reader = Nothing
            cm.Dispose()
            cm = Nothing

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Runs whether or not the read failed, so the connection opened by GetConnection is
            ' always closed here.
            If cn IsNot Nothing Then
                cn.Close()
                cn.Dispose()
                cn = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Order matters: the licence value must be read into gblregno before DetermineTabs, which
    ''' hides pages based on it.
    ''' </summary>
    Private Sub noP_frmImportXLS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = ""
        ClsLanguages.SetLabels(Me)
        SmoothProgressBar1.Minimum = 0
        btnProductViewResults.Enabled = False
        chkRunTest.Checked = True
        FormsCollection.Forms.Add(Me)
        Try
            gblMediaStoreInDb = a.GetSettings("Media.Images.StoreInDB")
        Catch ex As Exception
            ' If the setting cannot be read, media storage in the database is assumed.
            gblMediaStoreInDb = True
        End Try

        gblregno = lm.ReadLicenseForKey("ProductNo")
        DetermineTabs()
        setuplistview(ListView1)
        RadPageView1.SelectedPage = pgPreviewFile
    End Sub

    Public Sub DetermineTabs()
        ' Only the first five characters of the registration number pick the case; Mid returns the
        ' whole string when it is shorter. A prefix not listed below leaves every page visible.
        Dim reg As String = Mid(gblregno, 1, 5)
        Select Case reg
            Case "NOPFR"
                RadPageView1.Pages("pgLoadAttributes").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgAttrProducts").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgAttrDetails").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgSpecifications").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgSpecDetails").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgSpecProducts").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
            Case "NOPFU"
                RadPageView1.Pages("pgLoadAttributes").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgAttrProducts").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgAttrDetails").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgSpecifications").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgSpecDetails").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgSpecProducts").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

            Case "NOPPR" 'Full NOP Registration NO Product Licensing
            Case "NOPIF" 'Front End registration NO Product Licensing
                RadPageView1.Pages("pgLoadAttributes").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgAttrProducts").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgAttrDetails").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgSpecifications").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgSpecDetails").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
                RadPageView1.Pages("pgSpecProducts").Item.Visibility = Telerik.WinControls.ElementVisibility.Collapsed

            ' Empty like the "NOPPR" branch, so no pages are collapsed for this prefix.
            Case "NOPIP" 'Hosted NOP
        End Select
    End Sub

    Sub GetNotifications()
        ' Reads the licence again rather than using gblregno, trimming it to the same
        ' five-character prefix used by DetermineTabs.
        Dim reg As String = lm.ReadLicenseForKey("ProductNo")
        Dim nopVer As String = lm.ReadLicenseForKey("nopCVersion")
        reg = Mid(reg, 1, 5)
        Dim note As String = we.GetNotifications("QuaneRex", nopVer, "Import", reg, True)
        Try
            ' The <html> wrapper makes the Telerik label render the returned notice as HTML-like
            ' markup; only this assignment is inside the Try.
            lblInfo.Text = "<html>" & note & "</html>"
        Catch
            lblInfo.Text = "Could not get news"
        End Try

    End Sub

    Private Sub SetText(ByVal [text] As String)

        Label1.Text = [text]

    End Sub

    ''' <summary>
    ''' Gives the list a single wide "Import Results" column in Details view, which the messages
    ''' from AddToListview fill.
    ''' </summary>
    Public Sub setuplistview(ByVal lv As ListView)
        lv.View = View.Details
        lv.VirtualMode = False
        Dim h As ColumnHeader = New ColumnHeader
        h.Text = "Import Results"

        ' The string "700" is converted to an Integer width when assigned.
        h.Width = "700"
        lv.Columns.Add(h)
    End Sub

    Private Sub noP_frmImportXLS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormsCollection.Forms.Remove(Me)
    End Sub

    ''' <summary>
    ''' Checks only that a path was typed (after trimming spaces), not that the file exists; on an
    ''' empty box it warns the user with localized text and returns False.
    ''' </summary>
    Private Function CheckIfFilePresent() As Boolean
        Dim ret As Boolean = True
        If Len(txtImport.Text.Trim) = 0 Then
            ret = False
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ImportXLS", "lblmsgImportExcel", ""), MsgBoxStyle.Exclamation, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts6", ""))
        End If

        Return ret
    End Function

    Private Sub txtImport_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImport.TextChanged
        ' Rebuilt on each keystroke. Character 34 is a double quote, needed because Extended
        ' Properties holds a semicolon, e.g. Provider=Microsoft.ACE.OLEDB.12.0;Data
        ' Source=C:\a.xlsx;Extended Properties="Excel 12.0;HDR=Yes".
        connString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & txtImport.Text & ";Extended Properties=" & Convert.ToChar(34).ToString + "Excel 12.0;HDR=Yes" & Convert.ToChar(34).ToString
    End Sub

    Public Sub ClearListView(ByVal [t] As String)
        ' When called off the UI thread, the method re-invokes itself through the form so the
        ' clear runs on the thread that owns the ListView.
        If Me.ListView1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf ClearListView)
            Me.Invoke(d, New Object() {[t]})
        Else
            Me.ListView1.Items.Clear()
        End If
    End Sub

    Public Sub AddToListview(ByVal [t] As String)
        Dim item As ListViewItem = New ListViewItem()
        ' The item is built before the thread check; on the Invoke path it is dropped and built
        ' again when the call repeats on the UI thread.
        item.Text = t & vbNewLine

        If Me.ListView1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf AddToListview)
            Me.Invoke(d, New Object() {[t]})
        Else
            Me.ListView1.Items.Add(item)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the current product count plus the rows to add reaches the limit, not only
    ''' when it passes it: 95 existing plus 5 new against a limit of 100 counts as exceeding.
    ''' </summary>
    Public Function DetermineIfSaveToExceedLicense(ByVal rowsToAdd As Integer) As Boolean
        Dim bDidExceedLic As Boolean = False
        Dim isLicensed As Boolean = False
        isLicensed = frmMDI.isLicensed
        Dim CurrProductCnt As Integer = svcProduct.CountAllProducts
        If isLicensed Then
            Dim n As String = Mid(gblregno, 1, 5)
            ' Among licensed prefixes only "NOPFR" is limited; any other licensed prefix never
            ' exceeds.
            Select Case n
                Case "NOPFR"
                    If CurrProductCnt + rowsToAdd >= clsproduct.ImportFreeEdition Then
                        bDidExceedLic = True
                    End If
            End Select
        Else 'no license
            ' Without a licence the ImportNoLic limit applies regardless of the registration
            ' prefix.
            If CurrProductCnt + rowsToAdd >= clsproduct.ImportNoLic Then
                bDidExceedLic = True
            End If
        End If

        Return bDidExceedLic
    End Function

    ''' <summary>
    ''' Reads one column from the current row and passes it through the helper named by func; an
    ''' unknown func, a missing column or a failing helper all end with Nothing being returned.
    ''' </summary>
    Public Function LoadTmpFields(ByVal excelReader2 As ExcelDataReader, ByVal fldname As String, ByVal func As String) As Object
        Try
            ' Reading the column first means a missing column fails here and reaches the outer
            ' Catch, while helper failures are caught by the inner one; each posts its own
            ' localized message to the list view.
            Dim findval = excelReader2.Item(fldname)
            Try
                Select Case func
                    Case "DefaultToFalse"
                        Return a.DefaultToFalse(excelReader2.Item(fldname))
                    Case "DefaultToTrue"
                        Return a.DefaultToTrue(excelReader2.Item(fldname))
                    Case "replNulls"
                        Return a.replNulls(excelReader2.Item(fldname))
                    Case "replZero"
                        Return a.replZero(excelReader2.Item(fldname))
                    Case "DefaultTo0"
                        Return a.DefaultTo0(excelReader2.Item(fldname))
                    Case "DefaultTo1"
                        Return a.DefaultTo1(excelReader2.Item(fldname))
                    Case "DefaultTo10000"
                        Return a.DefaultTo10000(excelReader2.Item(fldname))
                End Select
            Catch ex As Exception
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv1", "") & fldname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv2", ""))
            End Try
        Catch outerx As Exception
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv3", "") & fldname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv4", "") & fldname)
        End Try
        Return Nothing
    End Function
End Class
