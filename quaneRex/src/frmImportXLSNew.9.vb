' Imports the Specifications, SpecificationDetails and ProductToSpecificationMap sheets of the
' workbook named in txtImport, and also handles the template, product-import and results buttons
' on the import form. Each Loadspec routine opens its sheet through GetConnection and reads it
' twice: the first pass only counts rows, and the second walks rows until a blank ProcessThis
' cell. Each row is mapped with LoadTmpFields, then either previewed (when its check box is set)
' or sent to svcSpecifications. Every outcome is written to the routine's list view through
' helpers that marshal onto the UI thread with Invoke. The routines share form fields such as
' intTotTotals, tmpProcessThis, tmpResultsFile and objStreamWriter, and the product import runs
' DoAddUpdate on a background thread.
Imports QuaneRex.BAL
Imports QuaneRex.DAL
Imports VM.xPort.ExcelClient
Imports VM.xPort.Ds2xl

Partial Public Class frmImportXLSNew
    Inherits frmCommon

    ' FOR SPECS ***********************************************************
#Region "  Import Specifications  -- Specifications Tab"

    ''' <summary>
    ''' Imports the Specifications sheet, sending each row's Name and DisplayOrder to
    ''' LoadSpecifications. Unlike the other two loaders, it also writes its header lines to the
    ''' results file.
    ''' </summary>
    Sub Loadspec1()
        Dim strFilePath As String = txtImport.Text
        Dim strType As String = ""
        Dim cls As clsCommon


        Try
            ' Takes the extension without its dot, so "C:\data\spec.xlsx" gives "xlsx", which is
            ' passed to GetConnection; if GetExtension throws on the path, "xls" is assumed
            ' instead.
            strType = Replace(System.IO.Path.GetExtension(strFilePath), ".", "")
        Catch ex As Exception
            strType = "xls"
        End Try
        Dim cn As ExcelConnection = Nothing
        ' The list view is emptied first, so it only shows messages from this run.
        ClearListViewspec1("")

        Dim bolAddNewRecord As Boolean = True
        Dim strReasonLastFailed As String = ""
        Dim strMSGFailed As String = ""

        cls = New clsCommon
        Dim cmdCYO As ExcelCommand

        Dim dr As ExcelDataReader
        Try
            ' If opening the workbook or the sheet fails, the user sees the error, any opened
            ' connection is closed, and the method returns before the results file is touched.
            cn = GetConnection(strFilePath, strType, True)
            cmdCYO = New ExcelCommand("Specifications", cn)
            dr = cmdCYO.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid21", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
            If cn IsNot Nothing Then cn.Close()
            Exit Sub
        End Try

        ' The first pass only counts rows into nMacro; the reader is then closed and the command
        ' executed again so the real pass starts from the first row.
        Dim nMacro As Integer = 0
        If dr.HasRows Then
            Do While dr.Read
                nMacro += 1
            Loop
        Else
        End If
        dr.Close()

        dr = cmdCYO.ExecuteReader

        ' clear any previous error log
        Dim strTempFile As String = tmpResultsFile
        ' Errors while deleting are swallowed; if the old file can't be removed, AppendText below
        ' adds to its existing content instead of starting fresh.
        Try
            If System.IO.File.Exists(strTempFile) Then
                System.IO.File.Delete(strTempFile)
            End If
        Catch ex As Exception
        End Try

        ' AppendText creates the file when it is missing; the writer lives in a shared form field
        ' and is closed in the Finally block.
        objStreamWriter = System.IO.File.AppendText(strTempFile)
        Try


        ' When the test-run box is checked, a test-mode notice is written to both the list view
        ' and the file before the start-time line.
        If chkspec1load.Checked Then
            AddToListviewspec1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
            objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
        End If

        AddToListviewspec1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") & Now)
        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") & Now)
        Do While dr.Read

            ' intTotTotals is a form-level counter that this method never resets, so it keeps
            ' growing across imports; it counts every row read, including skipped ones.
            intTotTotals += 1

            bolAddNewRecord = True
            strMSGFailed = ""
            Dim objProcessThis As Object = dr("ProcessThis")
            ' The first row whose ProcessThis cell is DBNull ends the import, so filled rows below
            ' a blank one are never read.
            If IsDBNull(objProcessThis) Then
                Exit Do
            End If
            ' ProcessThis is read with the "DefaultToTrue" option, and only a value equal to
            ' "true" in any letter case is processed; "FALSE" or "no" rows are skipped silently.
            tmpProcessThis = LoadTmpFields(dr, "ProcessThis", "DefaultToTrue")
            If LCase(tmpProcessThis) = "true" Then
                Dim Name = LoadTmpFields(dr, "Name", "replNulls")
                Dim DisplayOrder = LoadTmpFields(dr, "DisplayOrder", "replNulls")
                Dim servicespec As New svcSpecifications
                ' In test mode the row is only reported and no service call is made.
                If chkspec1load.Checked Then
                    AddToListviewspec1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv40", "") & Name & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv36", ""))
                Else
                    Try
                        Dim idUpdate As Integer
                        ' A returned id above zero counts as success; zero or a negative value is
                        ' reported with the lv41 failure text, and an exception adds its message,
                        ' while the loop moves on to the next row either way.
                        idUpdate = servicespec.LoadSpecifications(Name, DisplayOrder)
                        If idUpdate > 0 Then
                            AddToListviewspec1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv40", "") & Name & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv37", ""))
                        Else
                            AddToListviewspec1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv41", "") & Name)
                        End If
                    Catch ex As Exception
                        AddToListviewspec1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv41", "") & Name & " - " & ex.Message)
                    End Try
                End If


            End If
        Loop
        dr.Close()
        AddToListviewspec1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv39", ""))
        Finally
        objStreamWriter.Close()
        objStreamWriter = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' When called from a worker thread, the method calls itself again on the UI thread through
    ''' Invoke, which waits until the list is cleared; txt is ignored and exists only to match the
    ''' SetTextCallback signature.
    ''' </summary>
    Public Sub ClearListViewspec2(ByVal txt As String)
        If Me.ListViewspec2.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf Me.ClearListViewspec2)
            Me.Invoke(d, New Object() {txt})
        Else
            Me.ListViewspec2.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' The item is built before the thread check; on a worker thread it is thrown away and a new
    ''' one is built when the call repeats on the UI thread.
    ''' </summary>
    Public Sub AddToListviewspec2(ByVal txt As String)
        Dim myItem As New ListViewItem

        myItem.Text = txt
        If Me.ListViewspec2.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf Me.AddToListviewspec2)
            Me.Invoke(d, New Object() {txt})
        Else
            Me.ListViewspec2.Items.Add(myItem)
        End If
    End Sub

    ''' <summary>
    ''' Imports the SpecificationDetails sheet, linking each detail name to the specification named
    ''' in its row; it reuses Loadspec1's steps but uses chkspec2 for test mode.
    ''' </summary>
    Sub Loadspec2()
        Dim strFilePath As String = txtImport.Text
        Dim strType As String = ""
        Dim cls As clsCommon


        Try
            strType = Replace(System.IO.Path.GetExtension(strFilePath), ".", "")
        Catch ex As Exception
            strType = "xls"
        End Try
        Dim cn As ExcelConnection = Nothing
        ClearListViewspec2("")

        Dim bolAddNewRecord As Boolean = True
        Dim strReasonLastFailed As String = ""
        Dim strMSGFailed As String = ""

        cls = New clsCommon
        Dim cmdCYO As ExcelCommand

        Dim dr As ExcelDataReader
        Try
            cn = GetConnection(strFilePath, strType, True)
            ' The sheet name must match the workbook exactly, or the catch below shows the
            ' LoadGrid22 error and the method exits.
            cmdCYO = New ExcelCommand("SpecificationDetails", cn)
            dr = cmdCYO.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid22", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
            If cn IsNot Nothing Then cn.Close()
            Exit Sub
        End Try

        Dim nMacro As Integer = 0
        If dr.HasRows Then
            Do While dr.Read
                nMacro += 1
            Loop
        Else
        End If
        dr.Close()

        dr = cmdCYO.ExecuteReader

        ' clear any previous error log
        Dim strTempFile As String = tmpResultsFile
        Try
            If System.IO.File.Exists(strTempFile) Then
                System.IO.File.Delete(strTempFile)
            End If
        Catch ex As Exception
        End Try

        Try
        Catch ex As Exception
        End Try

        ' Here messages go only to ListViewspec2; nothing is written to the results file, although
        ' the file is still deleted above.
        If chkspec2.Checked Then
            AddToListviewspec2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))

        End If

        AddToListviewspec2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") & Now)

        Do While dr.Read

            intTotTotals += 1

            bolAddNewRecord = True
            strMSGFailed = ""
            Dim objProcessThis As Object = dr("ProcessThis")
            If IsDBNull(objProcessThis) Then
                Exit Do
            End If
            tmpProcessThis = LoadTmpFields(dr, "ProcessThis", "DefaultToTrue")
            If LCase(tmpProcessThis) = "true" Then
                Dim SpecificationName = LoadTmpFields(dr, "Specification", "replNulls")
                Dim strName = LoadTmpFields(dr, "Name", "replNulls")
                ' DisplayOrder is read with the "DefaultTo1" option, not "replNulls" as in
                ' Loadspec1.
                Dim DisplayOrder = LoadTmpFields(dr, "DisplayOrder", "DefaultTo1")
                Dim SpecificationNameOption = LoadTmpFields(dr, "hdnSpecName", "replNulls")
                Dim SpecificationDetailOption = LoadTmpFields(dr, "hdnSpecDetail", "replNulls")
                Dim servicespec As New svcSpecifications
                If chkspec2.Checked Then
                    AddToListviewspec2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv90", "") & strName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv43", "") & SpecificationName)
                Else
                    Try
                        Dim idUpdate As Integer
                        ' The arguments are passed in the order specification name, detail name,
                        ' display order, and the result is judged by the same "greater than zero"
                        ' rule as in Loadspec1.
                        idUpdate = servicespec.LoadSpecificationDetails(SpecificationName, strName, DisplayOrder)
                        If idUpdate > 0 Then
                            AddToListviewspec2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv90", "") & strName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv85", "") & SpecificationName)
                        Else
                            AddToListviewspec2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv41", "") & strName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv86", "") & SpecificationName)
                        End If
                    Catch ex As Exception
                        AddToListviewspec2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv41", "") & strName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv86", "") & SpecificationName & " - " & ex.Message)
                    End Try
                End If


            End If
        Loop
        dr.Close()
        AddToListviewspec2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv39", ""))
        objStreamWriter = Nothing
    End Sub

    ''' <summary>
    ''' Uses the same Invoke pattern as ClearListViewspec2, here for ListViewSpec3.
    ''' </summary>
    Public Sub ClearListViewspec3(ByVal txt As String)
        If Me.ListViewSpec3.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf Me.ClearListViewspec3)
            Me.Invoke(d, New Object() {txt})
        Else
            Me.ListViewSpec3.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same Invoke pattern as AddToListviewspec2; the item is only added on the UI thread.
    ''' </summary>
    Public Sub AddToListviewspec3(ByVal txt As String)
        Dim myItem As New ListViewItem

        myItem.Text = txt
        If Me.ListViewSpec3.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf Me.AddToListviewspec3)
            Me.Invoke(d, New Object() {txt})
        Else
            Me.ListViewSpec3.Items.Add(myItem)
        End If
    End Sub

    ''' <summary>
    ''' Imports the ProductToSpecificationMap sheet, linking products to specification details, with
    ''' chkspec3 deciding whether it only previews.
    ''' </summary>
    Sub Loadspec3()
        Dim strFilePath As String = txtImport.Text
        Dim strType As String = ""
        Dim cls As clsCommon


        Try
            strType = Replace(System.IO.Path.GetExtension(strFilePath), ".", "")
        Catch ex As Exception
            strType = "xls"
        End Try
        Dim cn As ExcelConnection = Nothing
        ClearListViewspec3("")

        Dim bolAddNewRecord As Boolean = True
        Dim strReasonLastFailed As String = ""
        Dim strMSGFailed As String = ""

        cls = New clsCommon
        Dim cmdCYO As ExcelCommand

        Dim dr As ExcelDataReader
        Try
            cn = GetConnection(strFilePath, strType, True)
            cmdCYO = New ExcelCommand("ProductToSpecificationMap", cn)
            dr = cmdCYO.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid23", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
            If cn IsNot Nothing Then cn.Close()
            Exit Sub
        End Try

        Dim nMacro As Integer = 0
        If dr.HasRows Then
            Do While dr.Read
                nMacro += 1
            Loop
        Else
        End If
        dr.Close()

        dr = cmdCYO.ExecuteReader

        ' clear any previous error log
        Dim strTempFile As String = tmpResultsFile
        Try
            If System.IO.File.Exists(strTempFile) Then
                System.IO.File.Delete(strTempFile)
            End If
        Catch ex As Exception
        End Try

        Try
        Catch ex As Exception
        End Try

        If chkspec3.Checked Then
            AddToListviewspec3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))

        End If

        AddToListviewspec3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") & Now)
        ' A DBNull ProcessThis cell ends this loop just as in the other loaders.
        Do While dr.Read

            intTotTotals += 1

            bolAddNewRecord = True
            strMSGFailed = ""
            Dim objProcessThis As Object = dr("ProcessThis")
            If IsDBNull(objProcessThis) Then
                Exit Do
            End If
            tmpProcessThis = LoadTmpFields(dr, "ProcessThis", "DefaultToTrue")
            If LCase(tmpProcessThis) = "true" Then
                Dim SpecificationName = LoadTmpFields(dr, "Specification", "replNulls")
                Dim ProductName = LoadTmpFields(dr, "ProductName", "replNulls")
                Dim DisplayOrder = LoadTmpFields(dr, "DisplayOrder", "DefaultTo1")
                Dim AllowFiltering = LoadTmpFields(dr, "AllowFiltering", "replNulls")
                Dim ShowOnProductPage = LoadTmpFields(dr, "ShowOnProductPage", "replNulls")
                Dim SpecificationNameOption = LoadTmpFields(dr, "hdnSpecName", "replNulls")
                Dim SpecificationDetailOption = LoadTmpFields(dr, "hdnSpecDetail", "replNulls")
                ' The product is identified to the service by the hdnSku column; ProductName is
                ' read only for the list view messages.
                Dim SpecificationProductOption = LoadTmpFields(dr, "hdnSku", "replNulls")
                Dim servicespec As New svcSpecifications
                If chkspec3.Checked Then
                    AddToListviewspec3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv40", "") & SpecificationName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv44", "") & ProductName)
                Else
                    Try
                        Dim idUpdate As Integer
                        ' Passes specification name, display order, the hdnSku, hdnSpecDetail and
                        ' hdnSpecName values, then the two flags exactly as read from the sheet.
                        idUpdate = servicespec.LoadSpecificationProductDetails(SpecificationName, DisplayOrder, SpecificationProductOption, SpecificationDetailOption, SpecificationNameOption, AllowFiltering, ShowOnProductPage)
                        If idUpdate > 0 Then
                            AddToListviewspec3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv40", "") & SpecificationName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv85", "") & ProductName)
                        Else
                            AddToListviewspec3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv41", "") & SpecificationName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv86", "") & ProductName)
                        End If
                    Catch ex As Exception
                        AddToListviewspec3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv41", "") & SpecificationName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv86", "") & ProductName & " - " & ex.Message)
                    End Try
                End If


            End If
        Loop
        dr.Close()
        AddToListviewspec3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv39", ""))
        objStreamWriter = Nothing
    End Sub

#End Region

#Region "  Import to INI file "

    ''' <summary>
    ''' Opens a template workbook chosen by the first five characters of the licence's ProductNo,
    ''' for example "NOPPR-123" gives "NOPPR" and the Adv template.
    ''' </summary>
    Private Sub btnGenerate_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerate.Click
        ' LICENSE CHECK
        Dim lm As New clsLicMgr
        Dim strProductNo As String = lm.ReadLicenseForKey("ProductNo")
        Dim mFilename As String = Application.StartupPath + "\quaneRexTemplateBasic.xls"
        Dim mFilePREMIUM As String = Application.StartupPath + "\quaneRexTemplateAdv.xls"
        Try
            ' Mid returns the whole string when it is shorter than five characters, and a prefix
            ' that matches no case leaves the method without opening anything.
            Dim s As String = Mid(strProductNo, 1, 5)
            Select Case s
                Case "NOPFR"
                    ' Backslashes are turned into slashes and the path is quoted so xdg-open gets
                    ' it as a single argument; if starting the process fails, the catch shows the
                    ' LoadGrid24 message.
                    System.Diagnostics.Process.Start("xdg-open", """" & mFilename.Replace("\", "/") & """")
                    Exit Sub

                Case "NOPFU"
                    System.Diagnostics.Process.Start("xdg-open", """" & mFilename.Replace("\", "/") & """")
                    Exit Sub

                Case "NOPPR"
                    System.Diagnostics.Process.Start("xdg-open", """" & mFilePREMIUM.Replace("\", "/") & """")
                    Exit Sub

                Case "NOPIF"
                    System.Diagnostics.Process.Start("xdg-open", """" & mFilename.Replace("\", "/") & """")
                    Exit Sub


                ' This is the last case, so falling out of the Select ends the method without an
                ' Exit Sub.
                Case "NOPIP"
                    System.Diagnostics.Process.Start("xdg-open", """" & mFilePREMIUM.Replace("\", "/") & """")
            End Select

        Catch ex As Exception
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid24", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid25", ""))
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Runs only when CheckIfFilePresent returns True. It loads manufacturers and categories into
    ''' the global tables before starting DoAddUpdate on a new thread, so both tables are set before
    ''' that method begins.
    ''' </summary>
    Private Sub btnProductImport_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProductImport.Click
        ' Alert user to existing file
        Dim bolTest As Boolean
        bolTest = CheckIfFilePresent()
        If bolTest Then
            btnProductViewResults.Enabled = True


            Dim gblLstManufacturercatResults = svcProduct.GetAllManufacturer
            gbltblManufacturers = gblLstManufacturercatResults

            Dim lstcatResults = BAL_Categories.GetData
            gbltblCategory = lstcatResults

            ' now start the process
            ' need a thread for this  (calls doAddUpdate)
            Try
                ' A thread left over from an earlier run is aborted before a new one starts, and
                ' any exception from Abort is ignored.
                If Not demoThread Is Nothing Then
                    demoThread.Abort()
                    demoThread = Nothing
                End If
            Catch ex As Exception
            End Try
            Try
                ' The start is wrapped in a Try; if it fails, nothing is reported and the label
                ' below still changes.
                demoThread = New System.Threading.Thread(AddressOf DoAddUpdate)
                demoThread.Start()
            Catch ex As Exception

            End Try
            ' The label is set on the UI thread right after Start returns.
            Label1.Text = "Preparing to begin...."
        End If
    End Sub

    ''' <summary>
    ''' Resets the product tab to its starting state; the run-test box goes back to checked, so the
    ''' next import starts in test mode unless the user clears it.
    ''' </summary>
    Private Sub btnProductClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProductClear.Click
        ' clear up any fields on the product tab that may have been used or populated
        Label1.Text = ""
        btnProductViewResults.Enabled = False
        chkRunTest.Checked = True
        txtImport.Text = ""
        ListView1.Items.Clear()
        SmoothProgressBar1.Value = 0
    End Sub

    ''' <summary>
    ''' Opens the results file with xdg-open, using the same slash conversion and quoting as the
    ''' template button.
    ''' </summary>
    Private Sub btnProductViewResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProductViewResults.Click
        ' launch the TEMP notepad file
        System.Diagnostics.Process.Start("xdg-open", """" & tmpResultsFile.Replace("\", "/") & """")
    End Sub

    ''' <summary>
    ''' Reads the ProductAttributes sheet through PreviewXLS_And_BindToGrid and shows it in gvAttr1
    ''' without importing it.
    ''' </summary>
    Private Sub btnAttr1Preview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttr1Preview.Click
        PreviewXLS_And_BindToGrid(gvAttr1, "ProductAttributes")
    End Sub


End Class
