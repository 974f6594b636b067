' Imports tier prices from the sheet "QuaneRexTierPrices" of a chosen spreadsheet and exports the
' current tier prices to an Excel file. The user picks a file, can preview the sheet in a grid,
' and Load starts a background thread that reads the same sheet into a DataTable and walks its
' rows, updating matching tier prices or adding new ones through the product service. Progress
' lines go to a details-view list through AddToListview, which moves each call onto the UI thread.
' When chkTiers is checked, the run only logs what it would change. Export writes the service's
' tier price list through the xPort exporter to a path chosen in the save dialog.
Imports System.IO
Imports System.Text
Imports VM.xPort.ExcelClient

Public Class noP_frmImportTierPrices
    Inherits frmCommon
    ''' <summary>
    ''' Matches the signature of AddToListview, so a worker thread can pass that method to Invoke
    ''' and have it run on the form's thread.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal [text] As String)

    Dim clsconn As New clsConnStrings
    Dim common As New clsCommon
    Private docMenu As ContextMenuStrip
    Dim BAL_Categories As New QuaneRex.BAL.Categories
    Dim BAL_Category_Mappings As New QuaneRex.BAL.Category_Mappings
    ''' <summary>
    ''' Thread that runs ReadPrices. It is Nothing until the first load, and btnLoad_Click aborts
    ''' any earlier thread before it creates a new one.
    ''' </summary>
    Private demoThread As System.Threading.Thread = Nothing
    Private svcCat As New QuaneRex.DAL.svcCategory.Nop_Category
    ''' <summary>
    ''' Set in the constructor from the "Media.Images.StoreInDB" setting, and True if reading that
    ''' setting throws.
    ''' </summary>
    Dim gblMediaStoreInDb As Boolean
    Dim connString As String = Nothing
    Dim svcProduct As New QuaneRex.DAL.svcProduct
    Private svcLanguage As New QuaneRex.DAL.svcLanguage
    Dim myImageDir As String = System.AppDomain.CurrentDomain.BaseDirectory & "WebSiteImages\"
    ''' <summary>
    ''' Path of the last file written, set by btnGenerate_Click and ExportWorker.
    ''' </summary>
    Private gblfilename As String = ""
    Dim lm As New clsLicMgr
    Dim we As New register.quanerex.com.svcSoapClient
    Dim gblregno As String
    ''' <summary>
    ''' Copied from frmMDI.isLicensed once, at construction.
    ''' </summary>
    Dim isLicensed As Boolean = False

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        ClsLanguages.SetLabels(Me)
        ' Either the settings lookup or its conversion to Boolean can throw. Any failure is
        ' treated as storing media in the database.
        Try
            gblMediaStoreInDb = common.GetSettings("Media.Images.StoreInDB")
        Catch
            gblMediaStoreInDb = True
        End Try
        'check if licensed
        isLicensed = frmMDI.isLicensed
        ' Creates the single "Import Results" column that the load log writes into.
        setuplistview(Me.ListView1)
    End Sub
    ''' <summary>
    ''' Builds the connection string from the path, the format and the header flag. Boolean.ToString
    ''' gives "True" or "False", so a call for C:\p.xlsx gives "Data
    ''' Source=C:\p.xlsx;Format=xlsx;HDR=True;". The connection is returned already open, and the
    ''' caller must close it.
    ''' </summary>
    Private Function GetConnection(ByVal filePath As String, ByVal format As String, ByVal hasHeader As Boolean) As ExcelConnection
        Dim connectionString As String = "Data Source=" + filePath + ";Format=" + format + ";HDR=" + hasHeader.ToString() + ";"
        Dim conn = New ExcelConnection(connectionString)
        conn.Open()
        Return conn
    End Function
    ''' <summary>
    ''' Reads the named sheet of the file in txtImport into a new DataTable and binds it to the
    ''' grid. With HDR=True the first sheet row supplies the column names. On failure it shows the
    ''' sheet name and the error, closes any opened connection and leaves the grid's data source
    ''' unchanged.
    ''' </summary>
    Public Sub PreviewXLS_And_BindToGrid(ByVal rg As DataGridView, ByVal sheetname As String)
        Dim ok As Boolean = CheckIfFilePresent()
        If ok = True Then
            Dim fn As String = Me.txtImport.Text
            Dim ext As String = ""
            Try
                ' "C:\data\prices.xlsx" gives ".xlsx", and removing the dot leaves "xlsx" as the
                ' format. A name with no extension gives an empty format. "xls" is used only if
                ' GetExtension throws.
                ext = Replace(System.IO.Path.GetExtension(fn), ".", "")
            Catch ex As Exception
                ext = "xls"
            End Try
            Dim conn As ExcelConnection = Nothing
            Dim dt As DataTable = New DataTable
            Try
                conn = GetConnection(fn, ext, True)
                ' The command text is the sheet name, so the workbook must contain a sheet with
                ' exactly that name.
                Dim cmd As ExcelCommand = New ExcelCommand(sheetname, conn)
                Dim dp As ExcelDataAdapter = New ExcelDataAdapter(cmd)
                dp.Fill(dt)
            Catch ex As Exception
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat1", "") & sheetname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat2", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
                If conn IsNot Nothing Then conn.Close()
                Exit Sub
            End Try
            ' The grid is bound only after a successful fill, and the connection is closed after
            ' binding.
            rg.DataSource = dt
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Lets the user pick an existing file, starting in C:\. The Preview button is enabled only
    ''' once a file has been chosen.
    ''' </summary>
    Private Sub btnPreviewBrowser_Click(sender As System.Object, e As System.EventArgs) Handles btnPreviewBrowser.Click
        Dim MyDialog As New OpenFileDialog
        MyDialog.InitialDirectory = "C:\"
        MyDialog.AddExtension = True
        MyDialog.CheckFileExists = True
        MyDialog.CheckPathExists = True
        If MyDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtImport.Text = MyDialog.FileName().ToString()
            btnPreview.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Exports the current tier prices to a .xls or .xlsx path chosen by the user, with
    ''' "TierPrices.xlsx" as the default name. An existing file at that path is deleted first, so
    ''' the exporter writes a new file. Other extensions are refused with a message.
    ''' </summary>
    Private Sub btnGenerate_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerate.Click
        Dim rs As DialogResult

        SaveFileDialog1.FileName = "TierPrices.xlsx"
        rs = SaveFileDialog1.ShowDialog()
        If rs = System.Windows.Forms.DialogResult.OK Then
            If SaveFileDialog1.FileName.Equals(String.Empty) Then
                Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "Loadfilename", ""))
                Exit Sub
            Else
                Dim FilePath As String = SaveFileDialog1.FileName
                Dim res As Boolean = False
                Dim fi1 As New IO.FileInfo(FilePath)
                ' String.Equals is ordinal and case-sensitive here, so a name such as
                ' "PRICES.XLSX" is refused.
                If fi1.Extension.Equals(".xls") Or fi1.Extension.Equals(".xlsx") Then
                    If File.Exists(FilePath) = True Then
                        File.Delete(FilePath)
                    End If
                    ExporttoXLXporter(FilePath, res)
                    gblfilename = FilePath
                Else
                    Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices4", ""))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Fetches all tier prices with their product and variant data, converts them to a DataTable
    ''' and writes it to filename. The output format is always XLSX, so a name ending in ".xls"
    ''' still receives XLSX content. Any exception is shown as its message only.
    ''' </summary>
    Private Sub ExporttoXLXporter(ByVal filename As String, ByVal openExportFile As Boolean)

        Dim clsc As New clsConvertToDataTable
        Dim x As New VM.xPort.DS2XL
        Dim ep As VM.xPort.xpOutputFormat = VM.xPort.xpOutputFormat.XLSX
        ' Parsing "XLSX" gives the same value ep was already set to on the line above.
        ep = [Enum].Parse(GetType(VM.xPort.xpOutputFormat), "XLSX")
        Try
            Dim cps As List(Of QuaneRex.DAL.TierPriceImport)
            cps = svcProduct.GetTierPricesWithProductAndProductVariant()
            x.Export(clsc.TierPriceExportToDataTable(cps), filename, ep, True, True)
            MessageBox.Show("Export completed.")
            ' After the plain "Export completed." box, this Yes/No prompt decides whether to open
            ' the file.
            Dim response As DialogResult = Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices6", ""), "Export to Excel", MessageBoxButtons.YesNo, Telerik.WinControls.RadMessageIcon.Question)
            If response = DialogResult.Yes Then
                ' Backslashes become forward slashes, and the path is wrapped in quotes so that a
                ' path with spaces reaches xdg-open as one argument.
                System.Diagnostics.Process.Start("xdg-open", """" & filename.Replace("\", "/") & """")
            End If
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        Finally

        End Try

    End Sub
    ''' <summary>
    ''' Preview always reads the fixed sheet "QuaneRexTierPrices", the same sheet that ReadPrices
    ''' imports.
    ''' </summary>
    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        PreviewXLS_And_BindToGrid(gv1, "QuaneRexTierPrices")
    End Sub
    ''' <summary>
    ''' Returns False and warns the user when the import path is empty or only whitespace. Preview
    ''' and load both stop when it returns False.
    ''' </summary>
    Private Function CheckIfFilePresent() As Boolean
        Dim ok = True
        If Len(Me.txtImport.Text.Trim) = 0 Then
            ok = False
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ImportXLS", "lblmsgImportExcel", ""), MsgBoxStyle.Exclamation, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts6", ""))
        End If
        Return ok
    End Function
    Private Sub txtImport_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtImport.TextChanged

    End Sub

    ''' <summary>
    ''' Clears the log, stops any earlier import thread and runs ReadPrices on a new thread, so the
    ''' form stays responsive. Exceptions from Abort and Start are swallowed, so a failed start adds
    ''' nothing to the log.
    ''' </summary>
    Private Sub btnLoad_Click(sender As System.Object, e As System.EventArgs) Handles btnLoad.Click
        ListView1.Items.Clear()
        Try
            If demoThread IsNot Nothing Then 'Check if thread has already been created
                ' Aborting an unfinished run stops it part way through, and rows it has already
                ' written to the database stay written.
                demoThread.Abort()
                demoThread = Nothing 'Set thread to nothing so it can be recreated later

            End If
        Catch ex As Exception
        End Try
        Try
            demoThread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf ReadPrices))
            demoThread.Start()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. It reads the tier price sheet into a DataTable, logs a start
    ''' timestamp, passes a non-empty table to ProcessPrices and logs an end timestamp. If the read
    ''' fails, it shows a message box, closes the connection and returns without adding any log
    ''' lines.
    ''' </summary>
    Sub ReadPrices()
        Dim ok As Boolean = CheckIfFilePresent()
        If ok = True Then
            Dim fn As String = Me.txtImport.Text
            Dim ext As String = ""
            Try
                ext = Replace(System.IO.Path.GetExtension(fn), ".", "")
            Catch ex As Exception
                ext = "xls"
            End Try
            Dim conn As ExcelConnection = Nothing
            Dim dt As DataTable = New DataTable
            Try
                conn = GetConnection(fn, ext, True)
                Dim cmd As ExcelCommand = New ExcelCommand("QuaneRexTierPrices", conn)
                Dim dp As ExcelDataAdapter = New ExcelDataAdapter(cmd)
                dp.Fill(dt)
            Catch ex As Exception
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportLang2", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
                If conn IsNot Nothing Then conn.Close()
                Exit Sub
            End Try
            '=============================
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv46", "") & Date.Now)
            ' An empty sheet logs the "no rows" message and skips processing, but the end
            ' timestamp is still logged.
            If dt.Rows.Count > 0 Then
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))
                ProcessPrices(dt)
            Else
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv47", ""))
            End If
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv48", "") & Date.Now)
            conn.Close()
        End If
    End Sub
    ''' <summary>
    ''' For each row marked ProcessThis, it checks quantity, price and ProductVariantId. If the
    ''' service returns tier prices for that variant and quantity, each one's price is updated.
    ''' Otherwise a new tier price is added and the variant's tier-price flag is set. Failures of
    ''' the update or add are logged per row, and the loop continues. The sheet needs ProcessThis
    ''' and ProductVariantId columns, because reading either one is outside any Try here.
    ''' </summary>
    Sub ProcessPrices(ByVal dt As DataTable)
        If chkTiers.Checked = True Then
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
        End If
        Dim TotalVariantsChecked As Integer = 0
        Dim TotalRowsProcessed As Integer = 0
        ' Both flags are reset at the start of each marked row, so one row's valid values never
        ' carry over to the next row.
        Dim tbTierPriceOK As Boolean = False
        Dim qtyOK As Boolean = False
        For Each row As DataRow In dt.Rows
            ' Accepts "True", or "'True" with a leading apostrophe as a text-formatted cell can
            ' carry it. Any other value, such as "TRUE", "1" or "yes", skips the row.
            If row.Item("ProcessThis").ToString = "True" Or row.Item("ProcessThis").ToString = "'True" Then
                qtyOK = False
                tbTierPriceOK = False
                Dim tbProductVariantId As Integer = 0
                Dim tbQty As String = ""
                Dim tbPrice As String = ""
                Try
                    ' The Integer is stored as a String, so 10 becomes "10". A numeric cell of 2.5
                    ' rounds to even and gives 2. A blank (DBNull) cell throws, which leaves qtyOK
                    ' False.
                    tbQty = System.Convert.ToInt32(row.Item("Quantity"))
                    qtyOK = True
                Catch ex As Exception
                End Try
                Try
                    ' The Decimal is kept as a String. The comparison below converts it back to a
                    ' number, so a price of 0 or below fails the check.
                    tbPrice = System.Convert.ToDecimal(row.Item("Price"))
                    If tbPrice > 0 Then
                        tbTierPriceOK = True
                    Else
                        tbTierPriceOK = False
                    End If
                Catch ex As Exception
                End Try
                Dim tbCustomerRoleId As Object
                Try
                    ' The CustomerRoleId column is optional. If it is missing, the role falls
                    ' back to DBNull.
                    tbCustomerRoleId = row.Item("CustomerRoleId")
                Catch ex As Exception
                    tbCustomerRoleId = DBNull.Value
                End Try
                ' The row needs a whole-number quantity, a positive price and a ProductVariantId
                ' (not 0). Only then is ProductVariantId read and the database queried.
                If qtyOK = True And tbTierPriceOK = True And Val(row.Item("ProductVariantId").ToString) > 0 Then
                    ' The raw cell value is converted to Integer here. A cell of 12.7 passes the
                    ' Val check above and becomes 13.
                    tbProductVariantId = row.Item("ProductVariantId")
                    ' t is filled and saved only when no existing tier price matches the variant
                    ' and quantity.
                    Dim t As New QuaneRex.DAL.TierPrice
                    'find tier prices for the current product variant
                    Dim tps As List(Of QuaneRex.DAL.TierPrice) = svcProduct.GetTierPricesByProductVariantIdAndQuantity(tbProductVariantId, tbQty)
                    'iterate through the returned tier prices
                    If tps.Count > 0 Then
                        ' Every matching tier price gets the same new price. The CustomerRoleId
                        ' from the sheet is used only on the add path.
                        For Each tp As QuaneRex.DAL.TierPrice In tps
                            If chkTiers.Checked = False Then
                                Try
                                    ' CDec turns the price string back into a Decimal for the
                                    ' service call.
                                    svcProduct.UpdateTierPrice(tp.Id, CDec(tbPrice))
                                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv68", "") & tbProductVariantId & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv69", "") & tbPrice & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv70", "") & tbQty)
                                Catch ex As Exception
                                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv71", "") & tbProductVariantId & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv76", "") & tbPrice & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv70", "") & tbQty & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv72", "") & ex.Message)
                                End Try
                            Else
                                ' Simulation only: this logs the change with a different message
                                ' key and writes nothing.
                                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv68", "") & tbProductVariantId & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv73", "") & tbPrice & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv70", "") & tbQty)
                            End If
                        Next
                    Else
                        'add new tier price
                        t.ProductVariantId = tbProductVariantId
                        Try
                            ' CInt of DBNull or of a non-numeric value throws and is swallowed, so
                            ' CustomerRoleId keeps whatever value the new TierPrice object already
                            ' has.
                            t.CustomerRoleId = CInt(tbCustomerRoleId)
                        Catch ex As Exception
                        End Try
                        ' The quantity and price strings are converted implicitly to the types of
                        ' these properties.
                        t.Price = tbPrice
                        t.Quantity = tbQty
                        If chkTiers.Checked = False Then
                            'add tier price
                            Try
                                ' The tier price is added before the flag update. If AddTierPrice
                                ' throws, the flag is not set. If only the flag update throws, the
                                ' tier price is already saved but the row is still logged as
                                ' failed.
                                svcProduct.AddTierPrice(t)
                                'update the Has tier prices flag in product variant
                                svcProduct.UpdateHasTierPrices(True, tbProductVariantId)
                                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv68", "") & tbProductVariantId & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv74", "") & tbPrice & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv70", "") & tbQty)
                            Catch ex As Exception
                                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv75", "") & tbProductVariantId & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv76", "") & tbPrice & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv70", "") & tbQty & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv72", "") & ex.Message)
                            End Try
                        Else
                            'simulate import
                            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv68", "") & tbProductVariantId & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv73", "") & tbPrice & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv70", "") & tbQty)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Appends one line to the log list. When called from the worker thread, it hands itself and
    ''' the same text to Invoke, which blocks until the form's thread runs it again and takes the
    ''' Else branch. The item built first is discarded on that path.
    ''' </summary>
    Sub AddToListview(ByVal t As String)
        Dim lvi As New ListViewItem

        lvi.Text = t
        If ListView1.InvokeRequired Then
            Dim x As New SetTextCallback(AddressOf AddToListview)
            Me.Invoke(x, New Object() {(t)})

        Else
            ListView1.Items.Add(lvi)
        End If
    End Sub
    Sub setuplistview(ByVal lv As ListView)
        lv.View = View.Details
        lv.VirtualMode = False
        Dim ch As New ColumnHeader
        ch.Text = "Import Results"
        ' The string "700" is converted to the Integer width.
        ch.Width = "700"
        lv.Columns.Add(ch)
    End Sub
    ''' <summary>
    ''' Requires the grid to have at least one row. It then asks for a path with extension .xls,
    ''' .xlsx or .txt, deletes any existing file there and writes the grid through
    ''' export_datagridview_to_excel. The file content is tab-separated text whatever the extension.
    ''' </summary>
    Private Sub ExportWorker(ByVal dg As Telerik.WinControls.UI.RadGridView)
        'set the dialog for save location and type
        If dg.Rows.Count = 0 Then
            Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportLang3", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid2", ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Info)
            Exit Sub
        End If

        Dim rs As DialogResult
        rs = SaveFileDialog1.ShowDialog()
        If rs = System.Windows.Forms.DialogResult.OK Then
            If SaveFileDialog1.FileName.Equals(String.Empty) Then
                Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices3", ""))
                Exit Sub
            Else
                Dim FilePath As String = SaveFileDialog1.FileName
                Dim res As Boolean = False
                Dim fi1 As New IO.FileInfo(FilePath)
                If fi1.Extension.Equals(".xls") Or fi1.Extension.Equals(".xlsx") Or fi1.Extension.Equals(".txt") Then
                    If File.Exists(FilePath) = True Then
                        File.Delete(FilePath)
                    End If
                    gblfilename = FilePath
                    export_datagridview_to_excel(dg, FilePath)
                Else
                    Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices4", ""))
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Writes each header text followed by a tab, then one line per row with each cell's value and
    ''' a tab. A cell holding Nothing writes only the tab, so the columns stay aligned. Columns "Id"
    ''' and "Price" with a row 5 and 9.99 give the lines "Id&lt;tab&gt;Price&lt;tab&gt;" and
    ''' "5&lt;tab&gt;9.99&lt;tab&gt;", each ending in a tab.
    ''' </summary>
    Sub export_datagridview_to_excel(ByVal dgv As Telerik.WinControls.UI.RadGridView, ByVal excel_file As String)
        Dim strmWriter As System.IO.StreamWriter
        Dim cols_count As Integer
        Dim row_count As Integer
        strmWriter = New System.IO.StreamWriter(excel_file)
        cols_count = dgv.Columns.Count
        For k As Integer = 0 To cols_count - 1
            strmWriter.Write(dgv.Columns(k).HeaderText.ToString & "" & ControlChars.Tab & "")
        Next
        strmWriter.WriteLine()
        For m As Integer = 0 To dgv.Rows.Count - 1
            For j As Integer = 0 To cols_count - 1
                If Not dgv.Rows(m).Cells(j).Value Is Nothing Then
                    strmWriter.Write(dgv.Rows(m).Cells(j).Value & "" & ControlChars.Tab & "")
                Else
                    strmWriter.Write("" & ControlChars.Tab & "")
                End If
            Next
            strmWriter.WriteLine()
        Next
        ' Closing the writer flushes the buffered text to disk before the success message is
        ' shown.
        strmWriter.Close()
        Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices5", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid2", ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Info)
    End Sub
    ''' <summary>
    ''' Exports the grid with the ExcelML exporter to a sheet named "Products". It includes all
    ''' summaries and the grid's visual settings, caps each sheet at 65,536 rows, and then offers to
    ''' open the file. Only an IOException is caught and shown, so any other exception reaches the
    ''' caller.
    ''' </summary>
    Private Sub RunExportToExcelML(ByVal fileName As String, ByRef openExportFile As Boolean, ByVal dg As Telerik.WinControls.UI.RadGridView)
        Dim exporter As New Telerik.WinControls.UI.Export.ExportToExcelML(dg)

        exporter.SheetName = "Products"
        exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
        exporter.SheetMaxRows = Telerik.WinControls.UI.Export.ExcelMaxRows._65536
        exporter.ExportVisualSettings = True
        Try
            exporter.RunExport(fileName)

            Dim result As DialogResult = Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices6", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid2", ""), MessageBoxButtons.YesNo, Telerik.WinControls.RadMessageIcon.Question)
            If result = DialogResult.Yes Then
                System.Diagnostics.Process.Start("xdg-open", """" & fileName.Replace("\", "/") & """")
            End If

        Catch ioEx As IOException
            Telerik.WinControls.RadMessageBox.Show(Me, ioEx.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid6", ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.[Error])
        End Try
    End Sub
    ''' <summary>
    ''' Does the same export through RadGridViewExcelExporter to a "Products" sheet, then offers to
    ''' open the file with xdg-open. Only an IOException is handled here.
    ''' </summary>
    Private Sub ExportUsingExcel(ByVal filename As String, ByVal dg As Telerik.WinControls.UI.RadGridView)
        Dim exp As New Telerik.Data.RadGridViewExcelExporter
        Try
            exp.Export(dg, filename, "Products")


            Dim result As DialogResult = Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices6", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid2", ""), MessageBoxButtons.YesNo, Telerik.WinControls.RadMessageIcon.Question)
            If result = DialogResult.Yes Then
                System.Diagnostics.Process.Start("xdg-open", """" & filename.Replace("\", "/") & """")
            End If

        Catch ioEx As IOException
            Telerik.WinControls.RadMessageBox.Show(Me, ioEx.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid6", ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.[Error])
        End Try
    End Sub
End Class
