' Handles the import form's preview and load buttons for several workbook sheets. Preview buttons
' pass a grid and a fixed sheet name to PreviewXLS_And_BindToGrid, which opens the workbook named
' in txtImport, reads that sheet into a DataTable and binds it to the grid. Load buttons first
' call CheckIfFilePresent, then abort any worker held in the shared demoThread field before
' starting a new one on the matching load routine. After starting the worker, each load handler
' resets its own list view and adds a localized status line to it.
Imports System.Threading
Imports System
Imports System.IO
Imports System.Windows.Forms
Partial Public Class frmImportXLSNew
    Inherits frmCommon

    ''' <summary>
    ''' Delegate types for a sub taking one string and for two parameterless subs, the shapes a call
    ''' passed to a control's Invoke from a worker thread would take.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal [text] As String)
    Delegate Sub Setinsertproduct()
    Delegate Sub SetUpdateProduct()

    Private Sub btnAttr1Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttr1Load.Click
        Dim ok As Boolean

        ok = CheckIfFilePresent()
        If ok Then
            Try
                ' demoThread is shared by every load button on this form, so clicking any load
                ' button aborts a load that another button started.
                If Not (demoThread Is Nothing) Then
                    demoThread.Abort()
                    demoThread = Nothing
                End If
            Catch ex As Exception

            End Try
            'get on with processing
            Try
                ' LoadAttr1 runs on a new thread, and the click handler returns without waiting
                ' for it to finish.
                demoThread = New Thread(AddressOf LoadAttr1)
                demoThread.Start()

            Catch ex As Exception

            End Try

            ' This runs on the UI thread right after Start, so the list view is reset and given
            ' its first status line while the worker may already be running.
            setuplistview(ListViewAttr1)
            AddToListviewAttr1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))


        End If
    End Sub
    Private Sub btnAttr2Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttr2Preview.Click
        ' The sheet name is passed to PreviewXLS_And_BindToGrid as the Excel command text, so it
        ' has to name a sheet the chosen workbook contains, or the error message branch there runs
        ' instead.
        PreviewXLS_And_BindToGrid(gvAttr2, "ProductVariantToAttributeMap")
    End Sub

    Private Sub btnAttr2Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttr2Load.Click
        Dim ok As Boolean

        ok = CheckIfFilePresent()
        If ok Then
            Try
                ' Same sequence as the first attribute load: abort the shared worker, then start
                ' LoadAttr2.
                If Not (demoThread Is Nothing) Then
                    demoThread.Abort()
                    demoThread = Nothing
                End If
            Catch ex As Exception

            End Try
            'get on with processing
            Try
                demoThread = New Thread(AddressOf LoadAttr2)
                demoThread.Start()

            Catch ex As Exception

            End Try

            setuplistview(ListViewAttr2)
            AddToListviewAttr2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))


        End If
    End Sub

    Private Sub btnAttr3Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttr3Preview.Click
        ' The sheet name is passed exactly as written here.
        PreviewXLS_And_BindToGrid(gvAttr3, "ProductVaraintAttributeDetails")
    End Sub

    Private Sub btnAttr3Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttr3Load.Click
        Dim ok As Boolean

        ok = CheckIfFilePresent()
        If ok Then
            Try
                If Not (demoThread Is Nothing) Then
                    demoThread.Abort()
                    demoThread = Nothing
                End If
            Catch ex As Exception

            End Try
            'get on with processing
            Try
                ' Replaces whatever load was running with LoadAttr3.
                demoThread = New Thread(AddressOf LoadAttr3)
                demoThread.Start()

            Catch ex As Exception

            End Try

            setuplistview(ListViewAttr3)
            AddToListviewAttr3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))


        End If
    End Sub
    Private Sub btnSpec1Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpec1Preview.Click
        PreviewXLS_And_BindToGrid(gvspec1, "Specifications")
    End Sub

    Private Sub btnspec1Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnspec1Load.Click
        Dim ok As Boolean

        ok = CheckIfFilePresent()
        If ok Then
            Try
                If Not (demoThread Is Nothing) Then
                    demoThread.Abort()
                    demoThread = Nothing
                End If
            Catch ex As Exception

            End Try
            'get on with processing
            Try
                ' Starts Loadspec1 on the shared worker field after any earlier load has been
                ' aborted.
                demoThread = New Thread(AddressOf Loadspec1)
                demoThread.Start()

            Catch ex As Exception

            End Try

            setuplistview(ListViewspec1)
            AddToListviewspec1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))


        End If

    End Sub
    Private Sub btnSpecPreview2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnspecpreview2.Click
        PreviewXLS_And_BindToGrid(gvspec2, "SpecificationDetails")
    End Sub

    Private Sub btnspec2Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnspec2load.Click
        Dim ok As Boolean

        ok = CheckIfFilePresent()
        If ok Then
            Try
                If Not (demoThread Is Nothing) Then
                    demoThread.Abort()
                    demoThread = Nothing
                End If
            Catch ex As Exception

            End Try
            'get on with processing
            Try
                ' Starts Loadspec2 on the shared worker field.
                demoThread = New Thread(AddressOf Loadspec2)
                demoThread.Start()

            Catch ex As Exception

            End Try

            setuplistview(ListViewspec2)
            AddToListviewspec2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))


        End If
    End Sub

    Private Sub btnSpecPreview3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpec3Preview.Click
        PreviewXLS_And_BindToGrid(gvspec3, "ProductToSpecificationMap")
    End Sub

    Private Sub btnspec3Load_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnspec3load.Click
        Dim ok As Boolean

        ok = CheckIfFilePresent()
        If ok Then
            Try
                If Not (demoThread Is Nothing) Then
                    demoThread.Abort()
                    demoThread = Nothing
                End If
            Catch ex As Exception

            End Try
            'get on with processing
            Try
                ' Starts Loadspec3 on the shared worker field.
                demoThread = New Thread(AddressOf Loadspec3)
                demoThread.Start()

            Catch ex As Exception

            End Try

            setuplistview(ListViewSpec3)
            AddToListviewspec3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))


        End If
    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        ' The main preview reads the Products sheet into radGridPreview.
        PreviewXLS_And_BindToGrid(radGridPreview, "Products")
    End Sub
    ''' <summary>
    ''' Loads the named sheet of the file in txtImport into a new DataTable and binds it to rg, the
    ''' grid passed in. The table is filled completely before the connection closes, so the grid
    ''' holds an in-memory copy that does not depend on an open connection.
    ''' </summary>
    Public Sub PreviewXLS_And_BindToGrid(rg As Telerik.WinControls.UI.RadGridView, sheetname As String)
        Dim ok As Boolean
        Dim strfile, strExt As String
        Dim excelConnection As VM.xPort.ExcelClient.ExcelConnection = Nothing
        Dim excelCommand As VM.xPort.ExcelClient.ExcelCommand
        Dim excelAdapter As VM.xPort.ExcelClient.ExcelDataAdapter
        ' If CheckIfFilePresent returns false, the method does nothing and the grid keeps what it
        ' showed before.
        ok = CheckIfFilePresent()
        If ok Then

            strfile = txtImport.Text

            strExt = ""
            Try
                ' The dot is removed from the extension; for example, data\prod.xlsx gives .xlsx
                ' and then xlsx, while a path with no extension gives an empty string.
                strExt = Replace(Path.GetExtension(strfile), ".", "", 1, -1)

            Catch ex As Exception
                ' Path.GetExtension throws on a path it cannot parse, so in that case the
                ' extension falls back to xls.
                strExt = "xls"

            End Try
            Dim table As New System.Data.DataTable()
            Try
                ' The connection is created inside the Try, so a failure here or in Fill reaches
                ' the Catch with excelConnection either still Nothing or open.
                excelConnection = GetConnection(strfile, strExt, True)
                excelCommand = New VM.xPort.ExcelClient.ExcelCommand(sheetname, excelConnection)
                excelAdapter = New VM.xPort.ExcelClient.ExcelDataAdapter(excelCommand)
                excelAdapter.Fill(table)
            Catch ex As Exception
                ' The message joins two localized texts around the sheet name and then the
                ' exception text, with a localized caption.
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid26", "") + sheetname + ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid27", "") + ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
                ' Closes the connection only if GetConnection returned one before the failure.
                If excelConnection IsNot Nothing Then excelConnection.Close()
                ' Returning here leaves rg bound to its previous data source.
                Return
            End Try

            rg.DataSource = table
            excelConnection.Close()
        End If
    End Sub
End Class
