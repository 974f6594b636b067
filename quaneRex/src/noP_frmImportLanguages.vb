' Imports localized product text from a spreadsheet's "Languages" sheet into per-language property
' records, logging every outcome to ListView1. The user picks a file, can preview the sheet in
' gv1, then Load starts a background thread running ReadCats, which fills a DataTable and passes
' it to ProcessLang. ProcessLang resolves each flagged row's language and the product variants
' matching its SKU, then calls ProcessLanguageValue once per field to insert or update a localized
' property. When chkAttr1 is checked, only the intended inserts and updates are logged.
' isLicensed, copied from frmMDI at construction, selects which SKU lookup is used.
Imports System.Threading
Imports VM.xPort.ExcelClient
Imports System.IO
Imports telerik.WinControls.UI
Imports quaneRex.DAL
Imports quaneRex.BAL

Partial Public Class noP_frmImportLanguages
    Inherits frmCommon
    Dim clsconn As clsConnStrings = New clsConnStrings()
    Dim commonHelper As New clsCommon()
    Dim docMenu As ContextMenuStrip
    Dim BAL_Categories As New Categories()
    Dim BAL_Category_Mappings As New Category_Mappings()
    ''' <summary>
    ''' Holds the worker started by btnLoad_Click, so a later click can abort it before starting a
    ''' new one.
    ''' </summary>
    Dim demoThread As Thread = Nothing
    Dim svcCat As New DAL.svcCategory.Nop_Category()
    Dim gblMediaStoreInDb As Boolean

    Dim connString As String = Nothing
    ''' <summary>
    ''' Used by ProcessLang to find the variants that match a row's SKU.
    ''' </summary>
    Dim svcProduct As New DAL.svcProduct()
    ''' <summary>
    ''' Shared by ProcessLang for the language lookup and by ProcessLanguageValue for reading and
    ''' writing localized properties.
    ''' </summary>
    Dim svcLanguage As New DAL.svcLanguage()

    Dim myImageDir As String = AppDomain.CurrentDomain.BaseDirectory + "WebSiteImages\"
    Dim lm As New clsLicMgr
    Dim we As register.quanerex.com.svcSoapClient = New register.quanerex.com.svcSoapClient()
    Dim gblregno As String
    ''' <summary>
    ''' Copied from frmMDI in the constructor; it decides between GetAllVariantsBySKU and
    ''' GetAllVariantsBySKUNL and which "not found" message is logged.
    ''' </summary>
    Dim isLicensed As Boolean = False
    Public Sub New()
        InitializeComponent()
        ' Labels are set after InitializeComponent because the controls must exist first.
        ClsLanguages.SetLabels(Me)

        Try
            ' If reading the setting throws, the flag falls back to True.
            gblMediaStoreInDb = commonHelper.GetSettings("Media.Images.StoreInDB")
        Catch
            gblMediaStoreInDb = True
        End Try
        isLicensed = frmMDI.isLicensed
        ' Creates the single result column before any import can log to ListView1.
        setuplistview(ListView1)
    End Sub

    ''' <summary>
    ''' Builds the connection string from its arguments, e.g. "C:\in\lang.xls", "xls", True gives
    ''' "Data Source=C:\in\lang.xls;Format=xls;HDR=True;". The returned connection is already open,
    ''' and the caller must close it.
    ''' </summary>
    Private Function GetConnection(ByVal filePath As String, _
        ByVal format As String, ByVal hasHeader As Boolean) As ExcelConnection
        Dim excelCon As ExcelConnection = New ExcelConnection _
            ("Data Source=" + filePath + ";Format=" + format + _
            ";HDR=" + hasHeader.ToString() + ";")
        excelCon.Open()
        Return excelCon
    End Function

    ''' <summary>
    ''' Binds the given sheet of the chosen file to the grid. It returns after CheckIfFilePresent
    ''' has shown its warning if the path box is blank.
    ''' </summary>
    Sub PreviewXLS_And_BindToGrid(rg As Windows.Forms.DataGridView, sheetname As String)
        Dim boolFilePresent As Boolean = CheckIfFilePresent()
        If boolFilePresent = True Then
            Dim sFilePath As String = txtImport.Text
            Dim extension As String = ""
            Try
                ' The format is the extension without its dot, e.g. "lang.xlsx" gives "xlsx".
                ' "xls" is used only if GetExtension throws, so a path with no extension passes an
                ' empty format.
                extension = Replace(Path.GetExtension(sFilePath), ".", "")
            Catch
                extension = "xls"
            End Try


            Dim con As ExcelConnection = Nothing

            Dim exceldt As DataTable = New DataTable()
            Try
                con = Me.GetConnection(sFilePath, extension, True)
                ' The sheet name is passed as the command text, so the adapter reads that
                ' worksheet.
                Dim excelComm As ExcelCommand = New ExcelCommand(sheetname, con)
                Dim excelAdapter As ExcelDataAdapter = New ExcelDataAdapter(excelComm)
                excelAdapter.Fill(exceldt)
            Catch ex As Exception
                ' The message includes the sheet name and the exception text. The connection is
                ' closed only if it was opened, and the grid keeps its previous data.
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat1", "") + sheetname + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat2", "") + ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
                If con IsNot Nothing Then con.Close()
                Return
            End Try

            ' The grid is rebound only after a successful fill, and the connection is closed
            ' afterwards.
            rg.DataSource = exceldt
            con.Close()
        End If
    End Sub

    Private Sub btnPreviewBrowser_Click(sender As System.Object, e As System.EventArgs) Handles btnPreviewBrowser.Click
        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.InitialDirectory = "C:\"
        openFileDialog.AddExtension = True
        openFileDialog.CheckFileExists = True
        openFileDialog.CheckPathExists = True
        ' Cancelling the dialog leaves both the path text and the Preview button's state
        ' unchanged.
        If (openFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            txtImport.Text = openFileDialog.FileName.ToString()
            ' Preview becomes available only once a file has been chosen.
            btnPreview.Enabled = True
        End If
    End Sub

    Private Sub btnGenerate_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerate.Click
        Dim tmpNopFile As String
        Dim licno As String
        Dim lm As New clsLicMgr
        ' The first five characters of the licence's ProductNo decide whether the template opens.
        ' Mid returns the whole value when it is shorter than five characters.
        licno = lm.ReadLicenseForKey("ProductNo")
        tmpNopFile = Application.StartupPath + "\quaneRexLanguageImportTemplate.xls"
        Try
            ' Only the five listed prefixes open the template. Any other prefix, or an empty
            ' licence number, does nothing and shows no message.
            Select Case Mid(licno, 1, 5)
                Case "NOPFR"
                    ' Backslashes in the template path are turned into forward slashes, and the
                    ' path is wrapped in quotes before it is handed to xdg-open.
                    System.Diagnostics.Process.Start("xdg-open", """" & tmpNopFile.Replace("\", "/") & """")
                Case "NOPFU"
                    System.Diagnostics.Process.Start("xdg-open", """" & tmpNopFile.Replace("\", "/") & """")
                Case "NOPPR"
                    System.Diagnostics.Process.Start("xdg-open", """" & tmpNopFile.Replace("\", "/") & """")
                Case "NOPIF"
                    System.Diagnostics.Process.Start("xdg-open", """" & tmpNopFile.Replace("\", "/") & """")
                Case "NOPIP"
                    System.Diagnostics.Process.Start("xdg-open", """" & tmpNopFile.Replace("\", "/") & """")
            End Select
        Catch ex As Exception
            ' Shown when starting the external process throws.
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat3", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid25", ""))
        End Try


    End Sub

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        ' Previews the same fixed "Languages" sheet that ReadCats imports.
        PreviewXLS_And_BindToGrid(gv1, "Languages")
    End Sub

    ''' <summary>
    ''' Checks only that the path box is not blank after trimming, not that the file exists. It
    ''' shows a warning and returns False when the box is blank.
    ''' </summary>
    Private Function CheckIfFilePresent() As Boolean
        Dim boolContinue As Boolean = True
        If Len(txtImport.Text.Trim) = 0 Then
            boolContinue = False
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ImportXLS", "lblmsgImportExcel", ""), MsgBoxStyle.Exclamation, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts6", ""))
        End If
        Return boolContinue
    End Function

    Private Sub txtImport_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtImport.TextChanged

    End Sub

    Private Sub btnLoad_Click(sender As System.Object, e As System.EventArgs) Handles btnLoad.Click
        ' Results from any earlier run are cleared before the new worker starts.
        ListView1.Items.Clear()
        Try
            ' An earlier worker is aborted, and any exception from that is swallowed, so only one
            ' import runs at a time.
            If demoThread IsNot Nothing Then
                demoThread.Abort()
                demoThread = Nothing
            End If
        Catch ex As Exception

        End Try
        Try
            ' Runs the import off the UI thread. Failures to start the thread are swallowed
            ' without a message.
            demoThread = New Thread(AddressOf ReadCats)
            demoThread.Start()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reads the fixed "Languages" sheet in the same way as the preview, then logs a start time,
    ''' processes the rows and logs an end time.
    ''' </summary>
    Sub ReadCats()
        Dim boolFilePresent As Boolean = CheckIfFilePresent()
        If boolFilePresent = True Then
            Dim sFilePath As String = txtImport.Text
            Dim extension As String = ""
            Try
                extension = Replace(Path.GetExtension(sFilePath), ".", "")
            Catch
                extension = "xls"
            End Try


            Dim con As ExcelConnection = Nothing

            Dim exceldt As DataTable = New DataTable()
            Try
                con = Me.GetConnection(sFilePath, extension, True)
                Dim excelComm As ExcelCommand = New ExcelCommand("Languages", con)
                Dim excelAdapter As ExcelDataAdapter = New ExcelDataAdapter(excelComm)
                excelAdapter.Fill(exceldt)
            Catch ex As Exception
                ' On a read failure the connection is closed if it was opened, and no timestamps
                ' are logged.
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportLang1", "") + ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
                If con IsNot Nothing Then con.Close()
                Return
            End Try
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv46", "") + Date.Now)

            ' An empty sheet logs a message and skips processing, but the end time is still
            ' logged.
            If exceldt.Rows.Count > 0 Then
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))
                ProcessLang(exceldt)
            Else
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv47", ""))
            End If
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv48", "") + Date.Now)

            ' The connection stays open until all rows have been processed.
            con.Close()

        End If
    End Sub

    Sub ProcessLang(ByVal dt As System.Data.DataTable)
        Dim i, errct As Integer
        i = 0
        errct = 0
        Dim dr As DataRow
        Dim tmpsku As String
        Dim lstlang As List(Of Language)
        ' In preview mode a notice is logged once, before any row is handled.
        If chkAttr1.Checked = True Then
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))

        End If

        For Each dr In dt.Rows
            ' A row is handled only when its ProcessThis cell's text is exactly "True". A Boolean
            ' cell converts to that text, while text such as "true", "TRUE" or "1" causes the row
            ' to be skipped.
            If dr("ProcessThis").ToString = "True" Then
                Dim languageid As Integer = 0
                Dim SKU As String = ""
                Dim ProductName As String = ""
                Dim ProductShortDescription As String = ""
                Dim ProductFullDescription As String = ""
                Dim MetaKeywords As String = ""
                Dim MetaDescription As String = ""
                Dim MetaTitle As String = ""
                Dim SearchEngineName As String = ""
                Dim VariantName As String = ""
                Dim VariantDescription As String = ""

                ' Cells are read in column order, an empty cell (DBNull) as "". If LanguageId fails
                ' to convert, the id stays 0 and every later field keeps its empty default.
                Try
                    languageid = dr("LanguageId")
                    SKU = dr("SKU").ToString
                    ProductName = dr("ProductName").ToString
                    ProductShortDescription = dr("ProductShortDescription").ToString
                    ProductFullDescription = dr("ProductFullDescription").ToString
                    MetaKeywords = dr("MetaKeyWords").ToString
                    MetaDescription = dr("MetaDescription").ToString
                    MetaTitle = dr("MetaTitle").ToString
                    SearchEngineName = dr("SearchEngineName").ToString
                    VariantName = dr("VariantName").ToString
                    VariantDescription = dr("VariantDescription").ToString
                Catch ex As Exception
                End Try

                ' Rows whose language id matches no language are logged with that id and skipped.
                ' This includes id 0, which a failed conversion leaves behind.
                lstlang = svcLanguage.GetLanguagesByID(languageid)
                If lstlang.Count > 0 Then

                    Dim variantlist As List(Of QuaneRex.DAL.ProductVariant)
                    If isLicensed = True Then
                        ' Licensed installs use GetAllVariantsBySKU; otherwise
                        ' GetAllVariantsBySKUNL is used.
                        variantlist = svcProduct.GetAllVariantsBySKU(SKU)
                    Else
                        variantlist = svcProduct.GetAllVariantsBySKUNL(SKU)
                    End If
                    If variantlist.Count > 0 Then
                        ' Each matching variant gets nine calls. Seven are under "Product", keyed
                        ' by the variant's ProductId, and two are under "ProductVariant", keyed by
                        ' the variant's own Id. A SKU matching two variants therefore makes 18
                        ' calls, and both variants write the same Product-level values to the same
                        ' product if they share a ProductId.
                        For Each prodVariant As QuaneRex.DAL.ProductVariant In variantlist
                            'Update language infomation
                            ProcessLanguageValue(languageid, prodVariant.ProductId, "Product", "Name", ProductName, SKU)
                            ProcessLanguageValue(languageid, prodVariant.ProductId, "Product", "ShortDescription", ProductShortDescription, SKU)
                            ProcessLanguageValue(languageid, prodVariant.ProductId, "Product", "FullDescription", ProductFullDescription, SKU)
                            ProcessLanguageValue(languageid, prodVariant.ProductId, "Product", "MetaTitle", MetaTitle, SKU)
                            ProcessLanguageValue(languageid, prodVariant.ProductId, "Product", "MetaKeywords", MetaKeywords, SKU)
                            ProcessLanguageValue(languageid, prodVariant.ProductId, "Product", "MetaDescription", MetaDescription, SKU)
                            ProcessLanguageValue(languageid, prodVariant.ProductId, "Product", "SeName", SearchEngineName, SKU)
                            ProcessLanguageValue(languageid, prodVariant.Id, "ProductVariant", "Name", VariantName, SKU)
                            ProcessLanguageValue(languageid, prodVariant.Id, "ProductVariant", "Description", VariantDescription, SKU)

                        Next
                    Else
                        ' When no variant matches the SKU, the message logged depends on the
                        ' licence state, and the row is skipped.
                        If Not isLicensed Then
                            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv53", "") + SKU + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv54", ""))
                        Else
                            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv55", "") + SKU + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv54", ""))
                        End If

                    End If
                Else
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv58", "") + CStr(languageid) + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv54", ""))
                End If
            End If
        Next
      
    End Sub
    ''' <summary>
    ''' Looks up existing properties for this language, entity, key group and key. If there are
    ''' none, the value is inserted; otherwise it is updated. In preview mode each branch only logs
    ''' what it would do and writes nothing.
    ''' </summary>
    Sub ProcessLanguageValue(langID As Integer, EntityID As Integer, LocaleKeyGroup As String, LocaleKey As String, LocaleKeyValue As String, tmpsku As String)
        Dim lstlocprop As List(Of LocalizedProperty) = svcLanguage.GetLocalizedPropertiesForProductIDandLanguageIDandLocale(langID, EntityID, LocaleKeyGroup, LocaleKey)

        If lstlocprop.Count = 0 Then
            'Insert locale key
            If chkAttr1.Checked = True Then
                AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv59", "") + CStr(langID) + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") + tmpsku + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv61", "") + LocaleKey + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv62", "") + LocaleKeyValue)
            Else
                ' A value that is blank after trimming is neither inserted nor logged. For
                ' example, a Name cell of "  " produces no entry for that field.
                If Len(LocaleKeyValue.Trim) > 0 Then
                    Try
                        svcLanguage.InsertLocaleProperty(langID, EntityID, LocaleKeyGroup, LocaleKey, LocaleKeyValue)
                        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv63", "") + CStr(langID) + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") + tmpsku + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv61", "") + LocaleKey + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv62", "") + LocaleKeyValue)
                    Catch ex As Exception
                        ' An insert failure is logged for this field only, and the remaining
                        ' fields and rows still run.
                        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv64", "") + CStr(langID) + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") + tmpsku + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv61", "") + LocaleKey + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv62", "") + LocaleKeyValue)
                    End Try
                End If

            End If
            

        Else
            If chkAttr1.Checked = True Then
                AddToListview("Locale Value would have been updated, language id =" + CStr(langID) + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") + tmpsku + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv61", "") + LocaleKey + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv62", "") + LocaleKeyValue)
            Else

                Try
                    ' Unlike the insert path, the update passes the value through without a blank
                    ' check, so an empty cell is written as an empty value.
                    svcLanguage.UpdateLocaleProperty(langID, EntityID, LocaleKeyGroup, LocaleKey, LocaleKeyValue)
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv66", "") + CStr(langID) + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") + tmpsku + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv61", "") + LocaleKey + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv62", "") + LocaleKeyValue)
                Catch ex As Exception
                    ' An update failure is logged, and processing continues with the next field.
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv67", "") + CStr(langID) + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv60", "") + tmpsku + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv61", "") + LocaleKey + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv62", "") + LocaleKeyValue)
                End Try
            End If


        End If
    End Sub


    ''' <summary>
    ''' Has the same signature as AddToListview, so the method can be re-invoked on the UI thread
    ''' through Me.Invoke.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal [text] As String)
    ''' <summary>
    ''' Called from the worker thread for every log line.
    ''' </summary>
    Sub AddToListview(t As String)
        Dim lvi As New ListViewItem
        lvi.Text = t
        ' When called off the UI thread, the method re-invokes itself synchronously through
        ' Invoke, and that second call takes the Else branch. The item built before this check is
        ' not used on that path. Because Invoke blocks until the item is added, log lines keep
        ' their order.
        If Me.ListView1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf AddToListview)
            Me.Invoke(d, New Object() {t})
        Else
            Me.ListView1.Items.Add(lvi)
        End If

    End Sub
    ''' <summary>
    ''' Sets up a details view with one results column.
    ''' </summary>
    Sub setuplistview(lv As ListView)
        lv.View = Windows.Forms.View.Details
        lv.VirtualMode = False
        Dim ch1 As New ColumnHeader
        ch1.Text = "Import Results"

        ' The string "700" is converted to an Integer width when it is assigned.
        ch1.Width = "700"
        lv.Columns.Add(ch1)

    End Sub

End Class
