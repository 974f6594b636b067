' Lets the user load a range of product records into the grid dg, save them to a file, and then
' optionally open that file with the desktop's default program. btnLoad_Click fills the grid from
' svcExp using the txtFrom/txtTo range. chk_ToggleStateChanged sets the upper bound of that range
' from the record count and the license. Several export paths exist: a tab-separated text writer
' fed from the grid, a BackgroundWorker export through exporter, an ExcelML export, and the
' RadButton1 path, which re-queries svcExp and writes XLSX through DS2XL. gblfilename carries the
' chosen path from the click handlers to the completion handler that offers to open the file.
Imports System.ComponentModel
Imports System.IO
Imports Telerik.WinControls
Imports VM.xPort

Public Class frmExportToExcel
    ''' <summary>
    ''' A single data-access instance serves the load, the record count and the XLSX export.
    ''' </summary>
    Private svcExp As New DAL.vwExcelExport
    Private openExportFile As Boolean = False

    ''' <summary>
    ''' Kept in a field because Export creates it on the UI thread and DoWork uses it on the worker
    ''' thread.
    ''' </summary>
    Private exporter As Telerik.Data.RadGridViewExcelExporter
    Private Sub frmExportToExcel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClsLanguages.SetLabels(Me)

        ' If this changes the toggle state, it raises ToggleStateChanged, so the record total and
        ' range limits are filled in when the form opens.
        chk.Checked = True

    End Sub

    Private Sub btnLoad_Click(sender As Object, e As System.EventArgs) Handles btnLoad.Click
        ' The first argument is always False here, while the count query follows the checkbox.
        dg.DataSource = svcExp.GetProductsForExport(False, Convert.ToInt32(txtFrom.Value), Convert.ToInt32(txtTo.Value))
    End Sub

    Private Sub chk_ToggleStateChanged(ByVal sender As System.Object, ByVal args As Telerik.WinControls.UI.StateChangedEventArgs) Handles chk.ToggleStateChanged
        ' Passes the inverse of the checkbox, so a checked box queries with False, the same flag
        ' the load uses.
        Dim theCnt As Integer = svcExp.GetTotalRecs(Not chk.Checked)
        Dim tlic As New clsLicMgr

        lblTotal.Text = "You have " & theCnt & " product records in the database"

        ' Counts above 10000 cap the upper bound at 10000 without consulting the license, and a
        ' count of 0 leaves the range untouched. For example, 250 records gives 50 when the
        ' product number ends in T, and 250 otherwise.
        If theCnt > 10000 Then
            txtTo.Value = 10000
        ElseIf theCnt > 0 Then

            Dim productNo As String = tlic.ReadLicenseForKey("ProductNo")
            ' Mid starting at position Len takes the last character of the product number.
            If Mid(productNo, Len(productNo), 1) = "T" Or productNo = "Empty" Then
                'trial version
                txtTo.Value = 50
                ' Maximum stays at 50 for later toggles too, since the other branches never reset
                ' it.
                txtTo.Maximum = 50
            Else
                txtTo.Value = theCnt
            End If
        End If
    End Sub

    Private Sub btnExport_Click(sender As Object, e As System.EventArgs)

        ' The checks run in order: an empty grid, a cancelled dialog, an empty file name, and only
        ' then the extension.
        If dg.Rows.Count = 0 Then
            RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid3", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ExportXLS", "LoadGrid2", ""), MessageBoxButtons.OK, RadMessageIcon.Info)
            Exit Sub
        End If

        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If
        If SaveFileDialog1.FileName.Equals(String.Empty) Then
            RadMessageBox.SetThemeName(dg.ThemeName)
            RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "loadfilename", ""))
        Else
            Dim info As IO.FileInfo
            Dim theFile As String = SaveFileDialog1.FileName
            Dim IsPublishedOnly As Boolean = False
            info = New IO.FileInfo(theFile)

            ' The comparison is case-sensitive, so .XLSX falls to the error branch; all three
            ' allowed extensions receive the same tab-separated text.
            If info.Extension.Equals(".xls") Or info.Extension.Equals(".xlsx") Or info.Extension.Equals(".txt") Then
                If File.Exists(theFile) Then
                    File.Delete(theFile)
                End If

                ' Stored before writing so the completion handler can open this path.
                gblfilename = theFile
                export_datagridview_to_excel(dg, theFile)
            Else
                RadMessageBox.SetThemeName(dg.ThemeName)
                RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGridInvalid", ""))
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes tab-separated text, not a workbook, whatever the extension: one header line, then one
    ''' line per grid row, with every field followed by a tab. For example, a row of Bolt, Nothing,
    ''' 5 becomes Bolt, tab, tab, 5, tab.
    ''' </summary>
    Public Sub export_datagridview_to_excel(dgv As Telerik.WinControls.UI.RadGridView, excel_file As String)
        Dim sw As New IO.StreamWriter(excel_file)
        Dim NumberOfColumns As Integer = dgv.Columns.Count()

        ' Write the headers.
        For i As Integer = 0 To NumberOfColumns - 1
            sw.Write(dgv.Columns(i).HeaderText.ToString() + vbTab)
        Next
        sw.WriteLine()

        ' Write the rows.
        For r As Integer = 0 To dgv.Rows.Count - 1
            For i As Integer = 0 To NumberOfColumns - 1
                If Not dgv.Rows(r).Cells(i).Value Is Nothing Then
                    sw.Write(dgv.Rows(r).Cells(i).Value & vbTab)
                Else
                    ' A lone tab for a null cell keeps the later values under the right headers.
                    sw.Write(vbTab)
                End If
            Next
            sw.WriteLine()
        Next
        ' Closing flushes the buffered text to disk; the success message appears only after this.
        sw.Close()

        RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid4", ""), "Export to Excel", MessageBoxButtons.OK, RadMessageIcon.Info)
    End Sub

    Dim gblfilename As String = ""
    ''' <summary>
    ''' Runs the exporter on a BackgroundWorker so the form stays responsive; the path passes
    ''' through RunWorkerAsync and arrives in DoWork as e.Argument.
    ''' </summary>
    Private Sub Export(ByVal filepath As String)
        exporter = New Telerik.Data.RadGridViewExcelExporter()
        Dim backgroundWorker_Renamed As New BackgroundWorker()
        AddHandler backgroundWorker_Renamed.DoWork, AddressOf DoWork
        AddHandler backgroundWorker_Renamed.RunWorkerCompleted, AddressOf bg_RunWorkerCompleted
        backgroundWorker_Renamed.RunWorkerAsync(filepath)

    End Sub

    Private Sub DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        ' Runs on the worker thread and reads dg from there, writing a sheet named Products.
        exporter.Export(Me.dg, CStr(e.Argument), "Products")
    End Sub

    Private Sub UpdateProgressBarValue(ByVal sender As Object, ByVal args As EventArgs)
        ' Arguments of other types are ignored, and values above 100 are clamped to 100 before
        ' they reach Value1.
        Dim eventArgs As Telerik.Data.ProgressEventArgs = TryCast(args, Telerik.Data.ProgressEventArgs)
        If eventArgs IsNot Nothing Then
            If eventArgs.ProgressValue <= 100 Then
                Me.RadProgressBar1.Text = "Exporting....."
                Me.RadProgressBar1.Value1 = eventArgs.ProgressValue
            Else
                Me.RadProgressBar1.Value1 = 100
            End If
        End If
    End Sub

    Private Sub bg_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' Resets the bar, then asks whether to open gblfilename; the inner Try catches failures to
        ' start the viewer, and the outer one reports only IOException.
        RadProgressBar1.Value1 = 0

        RadMessageBox.SetThemeName(dg.ThemeName)
        Try
            Dim result As DialogResult = RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices6", ""), "Export to Excel", MessageBoxButtons.YesNo, RadMessageIcon.Question)
            If result = DialogResult.Yes Then
                Try
                    ' Opens the file with the program the desktop associates with its extension (xdg-open).
                    ' Failures are shown, not thrown.
                    System.Diagnostics.Process.Start("xdg-open", """" & gblfilename.Replace("\", "/") & """")
                Catch ex As Exception
                    Dim message As String = String.Format("The file cannot be opened on your system." & vbLf & "Error message: {0}", ex.Message)
                    RadMessageBox.Show(message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid5", ""), MessageBoxButtons.OK, RadMessageIcon.Error)
                End Try
            End If
        Catch ioException As IOException
            RadMessageBox.SetThemeName(dg.ThemeName)
            RadMessageBox.Show(Me, ioException.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid6", ""), MessageBoxButtons.OK, RadMessageIcon.Error)
            Return
        End Try

    End Sub

#Region "Export with ML"
    ''' <summary>
    ''' Exports dg through ExcelML with summary rows and the grid's visual formatting, on a sheet
    ''' named Products limited to 65536 rows.
    ''' </summary>
    Private Sub RunExportToExcelML(ByVal fileName As String, ByRef openExportFile As Boolean)
        Dim exporter As New Telerik.WinControls.UI.Export.ExportToExcelML(dg)

        exporter.SheetName = "Products"
        exporter.SummariesExportOption = Telerik.WinControls.UI.Export.SummariesOption.ExportAll
        exporter.SheetMaxRows = Telerik.WinControls.UI.Export.ExcelMaxRows._65536
        exporter.ExportVisualSettings = True

        Try
            exporter.RunExport(fileName)

            RadMessageBox.SetThemeName(dg.ThemeName)

            Dim result As DialogResult = RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices6", ""), "Export to Excel", MessageBoxButtons.YesNo, RadMessageIcon.Question)

            If result = DialogResult.Yes Then
                ' Only IOException is caught here, so a failure to start xdg-open propagates to
                ' the caller.
                System.Diagnostics.Process.Start("xdg-open", """" & fileName.Replace("\", "/") & """")
            End If

        Catch ioException As IOException
            RadMessageBox.SetThemeName(dg.ThemeName)
            RadMessageBox.Show(Me, ioException.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid6", ""), MessageBoxButtons.OK, RadMessageIcon.Error)
            Return
        End Try

    End Sub

#End Region

    Private Sub RadButton1_Click(sender As Object, e As EventArgs) Handles RadButton1.Click
        ' Preset name offered in the save dialog.
        SaveFileDialog1.FileName = "Products.xlsx"

        If dg.Rows.Count = 0 Then
            RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid3", ""), "Export to Excel", MessageBoxButtons.OK, RadMessageIcon.Info)
            Exit Sub
        End If

        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        If SaveFileDialog1.FileName.Equals(String.Empty) Then
            RadMessageBox.SetThemeName(dg.ThemeName)
            RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "Loadfilename", ""))
        Else
            Dim info As IO.FileInfo
            Dim theFile As String = SaveFileDialog1.FileName
            Dim IsPublishedOnly As Boolean
            IsPublishedOnly = False

            info = New IO.FileInfo(theFile)


            ' Unlike the text export, .txt is rejected here.
            If info.Extension.Equals(".xls") Or info.Extension.Equals(".xlsx") Then
                If File.Exists(theFile) Then
                    File.Delete(theFile)
                End If

                ' ExporttoXLXporter opens the file from its own argument; gblfilename is set only
                ' afterwards.
                ExporttoXLXporter(theFile, False)
                gblfilename = theFile
            Else
                RadMessageBox.SetThemeName(dg.ThemeName)
                RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices4", ""))
            End If


        End If
    End Sub

    ''' <summary>
    ''' Re-queries svcExp with the current txtFrom/txtTo instead of reading the grid, so the file
    ''' reflects the range now in the boxes even if the grid was loaded with another one; the list
    ''' is converted to a DataTable and written by DS2XL.
    ''' </summary>
    Private Sub ExporttoXLXporter(filename As String, openExportFile As Boolean)

        Dim conv As New clsConvertToDataTable


        Dim xPort As New VM.xPort.DS2XL()

        ' The format is always XLSX, also for a name ending in .xls.
        Dim format As xpOutputFormat = [Enum].Parse(GetType(xpOutputFormat), "XLSX")

        Try

            Dim tmpList As List(Of DAL.vwExcelExport) = svcExp.GetProductsForExport(False, Convert.ToInt32(txtFrom.Value), Convert.ToInt32(txtTo.Value))

            xPort.Export(conv.vwExcelExportToDataTable(tmpList), filename, format, True, True)

            ' A successful export shows two prompts: a plain notice, then the themed question
            ' about opening the file.
            System.Windows.Forms.MessageBox.Show("Export completed.")
            Dim result As DialogResult = RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "TierPrices6", ""), "Export to Excel", MessageBoxButtons.YesNo, RadMessageIcon.Question)

            If result = DialogResult.Yes Then
                System.Diagnostics.Process.Start("xdg-open", """" & filename.Replace("\", "/") & """")
            End If
        Catch ex As Exception
            ' Any failure in querying, converting, writing or opening ends here as a plain message
            ' box, so nothing propagates to the click handler.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
