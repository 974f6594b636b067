' Lets the user pick a spreadsheet, preview its QuaneRexManufacturers sheet in a grid, and then
' load that sheet on a background thread that creates or updates manufacturers and their URL
' slugs. Loading reads the file again through ExcelClient rather than using the preview grid, so
' both preview and load depend only on the path in txtImport. Each row's outcome is written to
' ListView1 through AddToListview, which hands calls from the worker thread over to the UI thread.
' When chkMans is checked, the load writes nothing and only reports what it would add or update.
' Other routines export the stored manufacturers, or the contents of a grid, to a file.
Imports System.IO
Imports QuaneRex.DAL
Imports QuaneRex.BAL
Imports QuaneRex.DAL.svcCategory
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Data
Imports System.Threading
Imports VM.xPort.ExcelClient
Imports VM.xPort

''' <summary>
''' Form that previews the "QuaneRexManufacturers" sheet, then creates or updates manufacturers and
''' their slugs from it. It can also export the current manufacturers as a template.
''' </summary>
Public Class noP_frmImportManufacturers
    Inherits frmCommon

    ''' <summary>
    ''' Helpers used throughout the form; clsCommon supplies both the settings lookup in the
    ''' constructor and the per-cell defaulting helpers used in ProcessPrices.
    ''' </summary>
    Dim clsconn As New clsConnStrings
    Dim common As New clsCommon
    Private docMenu As ContextMenuStrip
    Dim BAL_Categories As New QuaneRex.BAL.Categories
    Dim BAL_Category_Mappings As New QuaneRex.BAL.Category_Mappings
    ''' <summary>
    ''' Holds the worker thread started by btnLoad_Click, so that a second click can stop the
    ''' earlier run before a new one starts.
    ''' </summary>
    Dim demoThread As System.Threading.Thread = Nothing
    Dim svcCat As New QuaneRex.DAL.svcCategory.Nop_Category
    Dim svcMan As New QuaneRex.DAL.svcManufacturer
    ''' <summary>
    ''' Set once in the constructor. If the settings lookup throws, it falls back to True.
    ''' </summary>
    Dim gblMediaStoreInDb As Boolean
    Dim connString As String = Nothing
    Dim svcProduct As New QuaneRex.DAL.svcProduct
    ''' <summary>
    ''' Matches AddToListview's signature, so AddToListview can re-invoke itself on the UI thread
    ''' through this delegate.
    ''' </summary>
    Public Delegate Sub SetTextCallback(ByVal [text] As String)
    Dim svcLanguage As New QuaneRex.DAL.svcLanguage
    Private myImageDir As String = System.AppDomain.CurrentDomain.BaseDirectory + "WebSiteImages\"
    Dim gblfilename As String = ""
    Dim lm As New clsLicMgr
    Dim we As New register.quanerex.com.svcSoapClient
    Dim gblregno As String
    ''' <summary>
    ''' Copied from frmMDI when the form is constructed, so a later change in frmMDI is not
    ''' reflected here.
    ''' </summary>
    Dim isLicensed As Boolean = False
    Dim svcUrlRec As New QuaneRex.BAL.UrlRecord
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        'change labels to reflect the chosen language
        ClsLanguages.SetLabels(Me)
        Try
            ' Any exception from the lookup, such as a missing or non-boolean setting, is caught
            ' below and treated as True.
            gblMediaStoreInDb = common.GetSettings("Media.Images.StoreInDB")
        Catch ex As Exception
            gblMediaStoreInDb = True
        End Try
        isLicensed = frmMDI.isLicensed
        ' The results list needs its single column before the first AddToListview call.
        setuplistview(ListView1)

    End Sub

    ''' <summary>
    ''' Builds a provider string from the three arguments. For example, "C:\m.xlsx", "xlsx" and True
    ''' give "Data Source=C:\m.xlsx;Format=xlsx;HDR=True;", because Boolean.ToString yields "True".
    ''' The connection is returned already open, and the caller must close it.
    ''' </summary>
    Private Function GetConnection(ByVal filePath As String, ByVal format As String, ByVal hasHeader As Boolean) As ExcelClient.ExcelConnection
        Dim connection As New ExcelClient.ExcelConnection("Data Source=" + filePath + ";Format=" + format + ";HDR=" + hasHeader.ToString() + ";")
        connection.Open()
        Return connection
    End Function

    ''' <summary>
    ''' Reads the named sheet into a new DataTable and binds it to the grid. A first row of headers
    ''' is assumed, because HDR is passed as True. If the path box is empty, CheckIfFilePresent
    ''' shows its message and nothing is bound.
    ''' </summary>
    Public Sub PreviewXLS_And_BindToGrid(ByVal rg As Telerik.WinControls.UI.RadGridView, ByVal sheetname As String)
        Dim chkfilepresent As Boolean = CheckIfFilePresent()
        If chkfilepresent = True Then
            Dim excelFilePath As String = txtImport.Text
            Dim format As String = ""

            Try
                ' The extension minus its dot becomes the format: "book.xlsx" gives "xlsx". A name
                ' with no extension gives an empty format. The "xls" fallback applies only when
                ' GetExtension throws.
                format = Replace(Path.GetExtension(excelFilePath), ".", "")
            Catch ex As Exception
                format = "xls"
            End Try

            Dim connection As ExcelClient.ExcelConnection = Nothing
            Dim dt As New DataTable()
            Try
                connection = GetConnection(excelFilePath, format, True)
                Dim cmd As New ExcelClient.ExcelCommand(sheetname, connection)
                Dim dataAdapter As New ExcelClient.ExcelDataAdapter(cmd)
                dataAdapter.Fill(dt)
            Catch ex As Exception
                ' On any open or read failure, the sheet name and the exception text are shown
                ' between two localized fragments. The connection is then closed if it was
                ' created, and the grid keeps its previous data source.
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat1", "") & sheetname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat2", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
                If connection IsNot Nothing Then connection.Close()
                Exit Sub
            End Try

            rg.DataSource = dt
            ' The DataTable is already filled, so closing the connection after binding does not
            ' empty the grid.
            connection.Close()
        End If

    End Sub

    Private Sub btnPreviewBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewBrowser.Click
        Dim fBrowse As New OpenFileDialog
        fBrowse.InitialDirectory = "C:\"
        fBrowse.AddExtension = True
        fBrowse.CheckFileExists = True
        fBrowse.CheckPathExists = True

        ' A file must already exist to be chosen, so Preview is enabled only after a real path has
        ' been picked.
        If fBrowse.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtImport.Text = fBrowse.FileName.ToString
            Me.btnPreview.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Exports every manufacturer from the database, not the grid contents, to a file the user
    ''' names, with Manufacturers.xlsx offered as the default.
    ''' </summary>
    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        SaveFileDialog1.FileName = "Manufacturers.xlsx"

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            If SaveFileDialog1.FileName.Equals(String.Empty) Then
                RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "Loadfilename", ""))
            Else
                Dim filename As String = SaveFileDialog1.FileName
                Dim openstar As Boolean = False
                Dim saveFile As New FileInfo(filename)

                ' Only .xls and .xlsx are accepted. The check is case-sensitive, so ".XLSX" falls
                ' to the rejection message. Any existing file at that path is deleted first, so
                ' the export always starts from a fresh file.
                If saveFile.Extension.Equals(".xls") Or saveFile.Extension.Equals(".xlsx") Then
                    If File.Exists(filename) Then File.Delete(filename)
                    ExporttoXLXporter(filename, openstar)
                    ' Recorded after ExporttoXLXporter returns, which happens even when the export
                    ' failed, because that routine catches its own errors.
                    gblfilename = filename
                Else
                    RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices4", ""))
                End If

            End If
        End If
    End Sub
    Private Sub ExporttoXLXporter(filename As String, ByVal openExportFile As Boolean)

        Dim dt As DataTable
        Dim c As New clsConvertToDataTable
        Dim ds2xl As New VM.xPort.DS2XL
        ' The format is fixed to XLSX whatever extension the user chose, so a name ending in .xls
        ' still receives XLSX content.
        Dim outputFormat As VM.xPort.xpOutputFormat = [Enum].Parse(GetType(VM.xPort.xpOutputFormat), "XLSX")

        Try

            ' Data flows from the manufacturer service through clsConvertToDataTable into DS2XL,
            ' which writes the file. The two Boolean arguments are passed to DS2XL as given.
            Dim manufacturers As List(Of QuaneRex.DAL.ManufacturerImport) = svcMan.GetDataForExport
            ds2xl.Export(c.ManufacturerExportToDataTable(manufacturers), filename, outputFormat, True, True)

            System.Windows.Forms.MessageBox.Show("Export completed.")

            Dim result As DialogResult = RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices6", ""), "Export to Excel", MessageBoxButtons.YesNo, Telerik.WinControls.RadMessageIcon.Question)
            If result = DialogResult.Yes Then
                ' The path is wrapped in quotes and its backslashes are turned into forward
                ' slashes before it is handed to xdg-open. For example, C:\out\M.xlsx becomes
                ' "C:/out/M.xlsx".
                Process.Start("xdg-open", """" & filename.Replace("\", "/") & """")
            End If
        Catch genEx As Exception
            ' When opening document like excel, word etc. first make sure it is not already opened by customer or user.
            System.Windows.Forms.MessageBox.Show(genEx.Message)
        Finally

        End Try


    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' Uses the same sheet name that ReadManufacturers loads, so the preview shows exactly the
        ' rows a load would see.
        PreviewXLS_And_BindToGrid(gv1, "QuaneRexManufacturers")
    End Sub
    ''' <summary>
    ''' Returns False and shows a warning only when the path box is blank or whitespace. It does not
    ''' check that the file exists; a bad path fails later, when the connection is opened.
    ''' </summary>
    Private Function CheckIfFilePresent() As Boolean
        CheckIfFilePresent = True
        If Len(txtImport.Text.Trim) = 0 Then
            CheckIfFilePresent = False
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ImportXLS", "lblmsgImportExcel", ""), MsgBoxStyle.Exclamation, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts6", ""))
            Exit Function
        End If
    End Function

    Private Sub txtImport_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtImport.TextChanged

    End Sub

    ''' <summary>
    ''' Clears the previous results and then runs ReadManufacturers on a new thread, so the form
    ''' stays responsive during a long import.
    ''' </summary>
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        ListView1.Items.Clear()

        Try
            If demoThread IsNot Nothing Then
                ' A run still in progress is aborted before the next one starts, so only one
                ' import thread writes to the list at a time. Exceptions from the abort are
                ' ignored.
                demoThread.Abort()
                demoThread = Nothing
            End If
        Catch ex As Exception
            ' Catch like this if called via s saving procedure.
        End Try

        Try
            ' Any failure to create or start the thread is swallowed, so the user then sees an
            ' empty results list.
            demoThread = New System.Threading.Thread(New ThreadStart(AddressOf ReadManufacturers))
            demoThread.Start()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It repeats the preview's read of the QuaneRexManufacturers sheet,
    ''' brackets the work with timestamped start and end lines in the list, and passes a non-empty
    ''' table to ProcessPrices.
    ''' </summary>
    Public Sub ReadManufacturers()
        ' Reads txtImport.Text and may show a message box, both from the worker thread.
        Dim chkfilepresent As Boolean = CheckIfFilePresent()
        If chkfilepresent = True Then
            Dim excelFilePath As String = txtImport.Text
            Dim format As String = ""

            Try
                format = Replace(Path.GetExtension(excelFilePath), ".", "")
            Catch ex As Exception
                format = "xls"
            End Try

            Dim connection As ExcelClient.ExcelConnection = Nothing
            Dim dt As New DataTable()
            Try
                connection = GetConnection(excelFilePath, format, True)
                Dim cmd As New ExcelClient.ExcelCommand("QuaneRexManufacturers", connection)
                Dim dataAdapter As New ExcelClient.ExcelDataAdapter(cmd)
                dataAdapter.Fill(dt)
            Catch ex As Exception
                ' A read failure ends the run before any start or end lines are logged, so the
                ' list stays empty apart from what earlier code has added.
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportLang2", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
                If connection IsNot Nothing Then connection.Close()
                Exit Sub
            End Try

            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv46", "") & System.DateTime.Now)
            ' A sheet with a header row but no data rows is reported with its own message, and no
            ' database call is made.
            If dt.Rows.Count > 0 Then
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))
                ProcessPrices(dt)
            Else
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv47", ""))
            End If

            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv48", "") & System.DateTime.Now)
            connection.Close()
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this routine processes manufacturers. Each qualifying row is looked up by
    ''' Name: a match is updated and a miss is inserted, and in both cases the URL record is
    ''' refreshed. When chkMans is checked, both branches only log what they would do.
    ''' </summary>
    Public Sub ProcessPrices(ByVal dt As DataTable)
        If chkMans.Checked = True Then
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
        End If
        Dim count As Integer = 0
        Dim count2 As Integer = 0
        ' These two flags and the two counters are declared but never change the flow below.
        Dim foundInCategory As Boolean = False
        Dim chkCategoryMapping As Boolean = False
        Dim AllowCustomersToSelectPageSize As String
        Dim Deleted As String
        Dim Description As String
        Dim DisplayOrder As Integer
        Dim ManufacturerTemplateId As Integer
        Dim MetaDescription As String
        Dim MetaKeywords As String
        Dim MetaTitle As String
        Dim Name As String
        Dim PageSize As String
        Dim PriceRanges As String
        Dim PageSizeOptions As String
        Dim Published As String

        For Each r As DataRow In dt.Rows
            ' A row is imported only when ProcessThis reads exactly "True" or "'True" and its Name
            ' is filled. The leading apostrophe is Excel's text prefix. "true", "TRUE" and "Yes"
            ' are all skipped silently.
            If (r("ProcessThis").ToString = "True" Or r("ProcessThis").ToString = "'True") And Not IsDBNull(r("Name")) Then
                'construct new object manufacturer from import record
                Name = r("Name")
                ' Each cell passes through a clsCommon helper before conversion. These calls sit
                ' outside the Try blocks, so an exception here is not caught by the per-row
                ' handlers.
                AllowCustomersToSelectPageSize = common.DefaultToTrue(r("AllowCustomersToSelectPageSize"))
                Deleted = common.DefaultToFalse(r("Deleted"))
                Description = common.replNulls(r("Description"))
                DisplayOrder = common.DefaultTo1(r("DisplayOrder"))
                ManufacturerTemplateId = common.DefaultTo1(r("ManufacturerTemplateId"))
                MetaDescription = common.replNulls(r("MetaDescription"))
                MetaKeywords = common.replNulls(r("MetaKeywords"))
                MetaTitle = common.replNulls(r("MetaTitle"))
                PageSize = common.DefaultTo20(r("PageSize"))
                PageSizeOptions = common.replNulls(r("PageSizeOptions"))
                PriceRanges = common.replNulls(r("PriceRanges"))
                Published = common.DefaultToTrue(r("Published"))

                'look in DB to see if it exists
                Dim rList = svcMan.GetDataByManName(Name)
                If rList.Count > 0 Then
                    ' got a hit, flag as such

                    'now check if we want to update them
                    If chkMans.Checked = False Then
                        Try
                            Dim origData As QuaneRex.DAL.Manufacturer = svcMan.GetDataByManNameForUpdate(Name)
                            origData.Name = Name
                            origData.AllowCustomersToSelectPageSize = Convert.ToBoolean(AllowCustomersToSelectPageSize)
                            origData.Deleted = Convert.ToBoolean(Deleted)
                            origData.Description = Description
                            origData.DisplayOrder = Convert.ToInt32(DisplayOrder)
                            origData.ManufacturerTemplateId = Convert.ToInt32(ManufacturerTemplateId)
                            origData.MetaDescription = MetaDescription
                            origData.MetaKeywords = MetaKeywords
                            origData.MetaTitle = MetaTitle
                            origData.PageSize = PageSize
                            origData.PageSizeOptions = PageSizeOptions
                            origData.PriceRanges = PriceRanges
                            origData.Published = Convert.ToBoolean(Published)
                            ' Only UpdatedOnUtc is stamped here. CreatedOnUtc keeps its stored
                            ' value.
                            origData.UpdatedOnUtc = Date.UtcNow
                            svcMan.UpdateManufacturer(origData)
                            Dim urlRecord As New BAL.UrlRecord
                            ' The slug is built from Name and tied to this manufacturer's Id with
                            ' the entity type "Manufacturer". Because the update runs first, a
                            ' slug failure is logged as a failure even though the manufacturer row
                            ' was already saved.
                            Dim slug As String = urlRecord.InsertOrUpdateUrlRecord(origData.Id, 0, "Manufacturer", Name)
                            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv141", "") & " " & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv129", "") & " " & Name)
                        Catch ex As Exception
                            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv130", "") & " " & Name & " " & ex.Message)
                        End Try
                    Else
                        ' Reporting-only mode: the row is announced as an update candidate and the
                        ' database is left untouched.
                        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv142", "") & " " & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv141", "") & " " & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv129", "") & " " & Name)
                    End If
                Else
                    If chkMans.Checked = False Then
                        Try
                            Dim origData As New QuaneRex.DAL.Manufacturer
                            origData.Name = Name
                            origData.AllowCustomersToSelectPageSize = Convert.ToBoolean(AllowCustomersToSelectPageSize)
                            origData.Deleted = Convert.ToBoolean(Deleted)
                            origData.Description = Description
                            origData.DisplayOrder = Convert.ToInt32(DisplayOrder)
                            origData.ManufacturerTemplateId = Convert.ToInt32(ManufacturerTemplateId)
                            origData.MetaDescription = MetaDescription
                            origData.MetaKeywords = MetaKeywords
                            origData.MetaTitle = MetaTitle
                            origData.PageSize = PageSize
                            origData.PageSizeOptions = PageSizeOptions
                            origData.PriceRanges = PriceRanges
                            origData.Published = Convert.ToBoolean(Published)

                            ' Both timestamps come from separate Date.UtcNow calls, so they can
                            ' differ by a few ticks.
                            origData.CreatedOnUtc = Date.UtcNow
                            origData.UpdatedOnUtc = Date.UtcNow
                            ' The Id returned by the insert is the key the URL record is attached
                            ' to. This is why the slug call must come after the insert.
                            Dim newId As Integer = svcMan.InsertManufacturer(origData)
                            Dim urlRecord As New BAL.UrlRecord
                            Dim slug As String = urlRecord.InsertOrUpdateUrlRecord(newId, 0, "Manufacturer", Name)
                            ' tell user its been added
                            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv140", "") & " " & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv129", "") & " " & Name)
                        Catch ex As Exception
                            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv131", "") & " " & Name & " " & ex.Message)
                        End Try
                    Else
                        ' tell user it would be added
                        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv142", "") & " " & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv140", "") & " " & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv129", "") & " " & Name)
                    End If
                End If
            End If
        Next r

    End Sub

    ''' <summary>
    ''' It is safe to call from any thread. From the worker thread it re-enters itself on the UI
    ''' thread through Invoke, which blocks until the item is added, so log lines keep their order.
    ''' </summary>
    Public Sub AddToListview(ByVal t As String)
        Dim itm As New ListViewItem
        itm.Text = t
        If ListView1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf AddToListview)
            Me.Invoke(d, New Object() {[t]})
        Else

            ListView1.Items.Add(itm)

        End If
    End Sub
    ''' <summary>
    ''' Sets up a details view with one "Import Results" column, 700 pixels wide. The string "700"
    ''' is converted to an Integer when it is assigned to Width.
    ''' </summary>
    Public Sub setuplistview(ByVal lv As ListView)
        lv.View = View.Details
        lv.VirtualMode = False

        Dim columnheader As System.Windows.Forms.ColumnHeader
        columnheader = New ColumnHeader
        columnheader.Text = "Import Results"
        columnheader.Width = "700"
        lv.Columns.Add(columnheader)

    End Sub

    ''' <summary>
    ''' Guards a grid export. An empty grid or a blank file name stops it with a message. Only .xls,
    ''' .xlsx or .txt are accepted, and any existing file is replaced with plain tab-separated text,
    ''' whichever of those extensions was chosen.
    ''' </summary>
    Private Sub ExportWorker(ByVal dg As Telerik.WinControls.UI.RadGridView)
        If dg.Rows.Count = 0 Then
            RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportLang3", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid2", ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Exclamation)
            Exit Sub
        Else
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                If SaveFileDialog1.FileName.Equals(String.Empty) Then
                    RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices3", ""))
                    Exit Sub
                Else
                    Dim filename As String = SaveFileDialog1.FileName
                    Dim openstar As Boolean = False
                    Dim saveFile As New FileInfo(filename)

                    If saveFile.Extension.Equals(".xls") Or saveFile.Extension.Equals(".xlsx") Or saveFile.Extension.Equals(".txt") Then
                        If File.Exists(filename) Then File.Delete(filename)
                        gblfilename = filename
                        export_datagridview_to_excel(dg, filename)
                    Else
                        RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices4", ""))
                        Exit Sub
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes a header line and then one line per grid row. Every value, including the last in a
    ''' row, is followed by a tab. For two columns Name and DisplayOrder, the header line is
    ''' "Name&lt;TAB&gt;DisplayOrder&lt;TAB&gt;".
    ''' </summary>
    Public Sub export_datagridview_to_excel(ByVal dgv As Telerik.WinControls.UI.RadGridView, ByVal excel_file As String)
        Dim num_cols As Integer
        Dim sw As StreamWriter = New StreamWriter(excel_file)

        With dgv
            num_cols = .Columns.Count

            For i As Integer = 0 To num_cols - 1
                sw.Write(.Columns.Item(i).HeaderText.ToString & Chr(9))
            Next

            sw.WriteLine()

            For i As Integer = 0 To .Rows.Count - 1
                For j As Integer = 0 To (num_cols - 1)
                    ' An empty cell still writes its tab, so the values that follow stay under the
                    ' right header.
                    If Not .Rows.Item(i).Cells.Item(j).Value Is Nothing Then
                        Try
                            sw.Write(.Rows.Item(i).Cells.Item(j).Value & Chr(9))
                        Catch ex As Exception

                        End Try
                    Else
                        sw.Write(Chr(9))
                    End If
                Next

                sw.WriteLine()
            Next
        End With

        ' The file is closed only here. An exception earlier in the loop, outside the per-cell
        ' Try, leaves the writer unclosed.
        sw.Close()
        RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices5", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid2", ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Exclamation)
    End Sub
    ''' <summary>
    ''' Uses the Telerik ExcelML exporter on a sheet named "Products". Summaries and grid styling
    ''' are exported, and each sheet is limited to 65536 rows. Only IOException is caught, for
    ''' example when the target file is already open, so other errors reach the caller.
    ''' </summary>
    Private Sub RunExportToExcelML(ByVal fileName As String, ByRef openExportFile As Boolean, ByVal dg As Telerik.WinControls.UI.RadGridView)
        Dim exporter As New Telerik.WinControls.UI.Export.ExportToExcelML(dg)
        exporter.SheetName = "Products"
        exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
        exporter.SheetMaxRows = Telerik.WinControls.UI.Export.ExcelMaxRows._65536
        exporter.ExportVisualSettings = True

        Try
            exporter.RunExport(fileName)
            Dim result As DialogResult = RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices6", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid2", ""), MessageBoxButtons.YesNo, Telerik.WinControls.RadMessageIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                Process.Start("xdg-open", """" & fileName.Replace("\", "/") & """")
            End If
        Catch iex As System.IO.IOException
            RadMessageBox.Show(Me, iex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid6", ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Exports the grid to a "Products" sheet through RadGridViewExcelExporter. It then gives the
    ''' same offer to open the file, and handles IOException the same way as RunExportToExcelML.
    ''' </summary>
    Private Sub ExportUsingExcel(ByVal filename As String, ByVal dg As Telerik.WinControls.UI.RadGridView)
        Dim myExporter As New Telerik.Data.RadGridViewExcelExporter

        Try
            myExporter.Export(dg, filename, "Products")
            Dim result As DialogResult = RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices6", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid2", ""), MessageBoxButtons.YesNo, Telerik.WinControls.RadMessageIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                Process.Start("xdg-open", """" & filename.Replace("\", "/") & """")
            End If
        Catch iex As System.IO.IOException
            RadMessageBox.Show(Me, iex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid6", ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Error)
        End Try
    End Sub

End Class
