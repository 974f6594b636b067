' Reads three worksheets of the spreadsheet named in txtImport and hands each row to
' svcAttributes: attribute names and descriptions, attribute-to-product links, and attribute value
' details. Each LoadAttrN method opens its sheet through GetConnection, counts the rows, executes
' the command again, recreates the results file at tmpResultsFile through the shared field
' objStreamWriter, then walks the rows until the first one whose ProcessThis cell is empty. When
' the stage's check box is ticked, rows are only listed and not saved. Outcomes go to a per-stage
' list view through Clear and Add helpers, which pass the call to the UI thread when it comes from
' another thread. All stages share objStreamWriter and one results file, so two stages must not
' run at the same time.
Imports System.IO
Imports QuaneRex.BAL
Imports QuaneRex.DAL
Imports System.Xml.Serialization
Imports VM.xPort.ExcelClient
Imports VM.xPort.Ds2xl

Imports TreeViewMS

Partial Public Class frmImportXLSNew
    Inherits frmCommon

#Region "Load attributes 1"
    ''' <summary>
    ''' Imports the ProductAttributes sheet, one attribute name and description per row, through
    ''' svcAttributes.LoadAttributes. The list view is cleared before the connection is tried, so a
    ''' failed open leaves the list empty. It also leaves the results file untouched.
    ''' </summary>
    Public Sub LoadAttr1()
        Dim strFileName As String = Me.txtImport.Text
        Dim xlsextension As String = ""
        Try
            ' Path.GetExtension keeps the leading dot and Replace removes it, so
            ' "C:\in\items.xlsx" gives "xlsx". GetConnection receives this text together with the
            ' file name.
            xlsextension = Replace(Path.GetExtension(strFileName), ".", "")
        Catch ex As Exception
            ' If the path cannot be parsed, the file is opened as "xls".
            xlsextension = "xls"
        End Try
        Dim mExcelConn As ExcelConnection = Nothing
        Call ClearListViewAttr1("")
        Dim done As Boolean = True
        Dim sku As String = ""
        Dim PName As String = ""
        Dim clsCommon As New clsCommon
        Dim GetProductProperties As ExcelCommand
        Dim drProducts As ExcelDataReader
        Try
            ' Any failure to connect, or to run the sheet command, shows one localized message
            ' with the exception text and ends the stage.
            mExcelConn = GetConnection(strFileName, xlsextension, True)
            GetProductProperties = New ExcelCommand("ProductAttributes", mExcelConn)
            drProducts = GetProductProperties.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid13", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
            ' The connection is closed here only on failure. A successful open leaves it to the
            ' code that follows.
            If mExcelConn IsNot Nothing Then mExcelConn.Close()
            Return
        End Try
        ' The first pass only counts rows. It includes rows after a blank ProcessThis cell, which
        ' the import pass never reaches.
        Dim intTotRecords As Integer = 0
        If drProducts.HasRows Then

            Do While drProducts.Read

                intTotRecords += 1

            Loop
        End If
        drProducts.Close()
        ' The counting pass used up the reader, so the command is executed again to read the rows
        ' from the start.
        drProducts = GetProductProperties.ExecuteReader

        Dim tmpResultsFile1 As String = tmpResultsFile
        ' The old results file is deleted so that AppendText starts an empty file. If the delete
        ' fails, the error is ignored and the new lines are added after the old content.
        Try
            Dim fileexists As Boolean = File.Exists(tmpResultsFile1)
            If fileexists = True Then
                File.Delete(tmpResultsFile1)
            End If
        Catch ex As Exception

        End Try
        objStreamWriter = File.AppendText(tmpResultsFile1)
        Try

        ' The header lines and any row whose save throws go to the results file. Other per-row
        ' outcomes appear only in the list view.
        If chkAttr1.Checked Then
            Call AddToListviewAttr1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv34", ""))
            'Write a line of text
            objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv34", ""))
        End If

        ' The start line has the localized text followed by Now() turned into text in the current
        ' culture. It goes to both the list and the results file.
        Call AddToListviewAttr1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") & Now())
        'Write a line of text
        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") & Now())
        ' With a licence, the bar's maximum is the counted row total, for example 250 for 250
        ' rows. Without one, it is the limit in clsproduct.ImportFreeEdition.
        If isLicensed = True Then
            Me.SmoothProgressBar1.Maximum = intTotRecords
        Else
            Me.SmoothProgressBar1.Maximum = clsproduct.ImportFreeEdition
        End If
        Do While drProducts.Read
            ' intTotTotals is a form field kept across stages, and nothing here resets it. It is
            ' increased before the stop test, so the row that ends the loop is counted too.
            intTotTotals = intTotTotals + 1
            done = True
            PName = ""
            Dim oTemptest As [Object] = drProducts.Item("ProcessThis")
            ' A DBNull ProcessThis cell ends the whole import, not only that row. With rows 1 to 3
            ' filled, row 4 blank and row 5 filled, row 5 is never read.
            If IsDBNull(oTemptest) Then
                Exit Do
            Else
                tmpProcessThis = CStr(LoadTmpFields(drProducts, "ProcessThis", "DefaultToTrue"))
                ' The value is compared in lower case, so "TRUE" and "True" are processed. Any
                ' other text, such as "yes" or "1", skips the row without a list entry.
                If LCase(tmpProcessThis) = "true" Then
                    Dim attrname As Object = LoadTmpFields(drProducts, "AttributeName", "replNulls")
                    Dim Description As Object = LoadTmpFields(drProducts, "Description", "replNulls")
                    Dim objAttr As New svcAttributes

                    ' Test mode lists each attribute that would be added and calls no service.
                    If chkAttr1.Checked Then
                        Call AddToListviewAttr1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & attrname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv36", ""))
                    Else
                        Try
                            ' A positive id counts as added, and zero or less is listed as not
                            ' added. An exception here is listed as not added, with its message,
                            ' in the list and the results file.
                            Dim intPID As Integer = objAttr.LoadAttributes(attrname, Description)
                            If intPID > 0 Then
                                Call AddToListviewAttr1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv35", "") & attrname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv37", ""))
                            Else
                                Call AddToListviewAttr1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv38", "") & attrname)
                            End If

                        Catch ex As Exception
                            Dim strErr As String = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv38", "") & attrname & " : " & ex.Message
                            Call AddToListviewAttr1(strErr)
                            objStreamWriter.WriteLine(strErr)
                        End Try
                    End If
                End If
            End If
        Loop
        Finally
            ' This cleanup runs even when a row read throws outside the per-row Try. The exception
            ' then still leaves the method, so the closing line below is not added.
            drProducts.Close()
            ' Closing flushes the written lines to disk. Resetting the field marks that no run holds
            ' the file open.
            objStreamWriter.Close()
            objStreamWriter = Nothing
        End Try
        ' The completion line goes only to the list view, because the writer is already closed.
        Call AddToListviewAttr1(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv39", ""))
    End Sub

    ''' <summary>
    ''' The argument is not used. It is there so the method fits SetTextCallback and can hand itself
    ''' to Invoke.
    ''' </summary>
    Public Sub ClearListViewAttr2(ByVal t As String)

        If Me.ListViewAttr2.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf ClearListViewAttr2)
            Me.Invoke(d, New Object() {t})
        Else
            Me.ListViewAttr2.Items.Clear()
        End If

    End Sub
    ''' <summary>
    ''' A call from a worker thread is sent through Invoke, which runs this method again on the UI
    ''' thread and waits for it. The item built before that branch is not used in that case.
    ''' </summary>
    Public Sub AddToListviewAttr2(ByVal t As String)

        Dim lvitem As New ListViewItem
        lvitem.Text = t
        Dim d As New SetTextCallback(AddressOf AddToListviewAttr2)
        If Me.ListViewAttr2.InvokeRequired Then

            Me.Invoke(d, New Object() {t})
        Else

            ListViewAttr2.Items.Add(lvitem)

        End If

    End Sub
#End Region

#Region "Load attributes 2"
    ''' <summary>
    ''' Links attributes to products from the ProductVariantToAttributeMap sheet through
    ''' svcAttributes.LoadAttributesToProducts. The open, count, reopen, results-file and stop-row
    ''' steps are the same as in LoadAttr1. This stage does not change SmoothProgressBar1.
    ''' </summary>
    Public Sub LoadAttr2()
        Dim strFileName As String = Me.txtImport.Text
        Dim xlsextension As String = ""
        Try
            xlsextension = Replace(Path.GetExtension(strFileName), ".", "")
        Catch ex As Exception
            xlsextension = "xls"
        End Try
        Dim mExcelConn As ExcelConnection = Nothing
        Call ClearListViewAttr2("")
        Dim done As Boolean = True
        Dim sku As String = ""
        Dim PName As String = ""
        Dim clsCommon As New clsCommon
        Dim GetProductProperties As ExcelCommand
        Dim drProducts As ExcelDataReader
        Try
            mExcelConn = GetConnection(strFileName, xlsextension, True)
            GetProductProperties = New ExcelCommand("ProductVariantToAttributeMap", mExcelConn)
            drProducts = GetProductProperties.ExecuteReader
        Catch ex As Exception
            ' LoadGrid14 is the same title as in LoadAttr1. Only the message text, LoadGrid15,
            ' tells this stage apart.
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid15", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
            If mExcelConn IsNot Nothing Then mExcelConn.Close()
            Return
        End Try
        Dim intTotRecords As Integer = 0
        If drProducts.HasRows Then

            Do While drProducts.Read

                intTotRecords += 1

            Loop
        End If
        drProducts.Close()
        drProducts = GetProductProperties.ExecuteReader

        ' The results file is rebuilt here too, so it holds only the lines of the last stage that
        ' was run.
        Dim tmpResultsFile1 As String = tmpResultsFile
        Try
            Dim fileexists As Boolean = File.Exists(tmpResultsFile1)
            If fileexists = True Then
                File.Delete(tmpResultsFile1)
            End If
        Catch ex As Exception

        End Try
        objStreamWriter = File.AppendText(tmpResultsFile1)
        Try

        If chkAttr2.Checked Then
            Call AddToListviewAttr2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
            'Write a line of text
            objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
        End If

        Call AddToListviewAttr2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") & Now())
        'Write a line of text
        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") & Now())

        Do While drProducts.Read
            intTotTotals = intTotTotals + 1
            done = True
            PName = ""
            ' A blank ProcessThis ends the stage, as in LoadAttr1, and intTotTotals has already
            ' counted that row.
            Dim oTemptest As [Object] = drProducts.Item("ProcessThis")
            If IsDBNull(oTemptest) Then
                Exit Do
            Else
                tmpProcessThis = CStr(LoadTmpFields(drProducts, "ProcessThis", "DefaultToTrue"))
                If LCase(tmpProcessThis) = "true" Then
                    ' ProductName and Attrname are used only to build list and error text. The
                    ' service gets the hidden hdnSku and hdnAttr columns instead.
                    Dim ProductName As Object = LoadTmpFields(drProducts, "Product", "replNulls")
                    Dim Attrname As Object = LoadTmpFields(drProducts, "Attribute", "replNulls")
                    Dim TextPrompt As Object = LoadTmpFields(drProducts, "TextPrompt", "replNulls")
                    Dim IsRequired As Object = LoadTmpFields(drProducts, "IsRequired", "replNulls")
                    Dim AttrControlTypeID As Object = LoadTmpFields(drProducts, "AttributeControlTypeID", "replNulls")
                    Dim DisplayOrder As Object = LoadTmpFields(drProducts, "DisplayOrder", "replNulls")
                    Dim prodsku As Object = LoadTmpFields(drProducts, "hdnProductSku", "replNulls")
                    Dim hdnSku As Object = LoadTmpFields(drProducts, "hdnSku", "replNulls")
                    Dim attr As Object = LoadTmpFields(drProducts, "hdnAttr", "replNulls")


                    Dim objAttr As New svcAttributes

                    ' Test mode lists the attribute and product pair and saves nothing.
                    If chkAttr2.Checked Then
                        Call AddToListviewAttr2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv84", "") & Attrname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv44", "") & ProductName)
                    Else
                        Try
                            ' A positive result is listed as linked, and zero or less as not
                            ' linked. The sheet's display order, required flag, prompt and control
                            ' type are passed through as read.
                            Dim intPID As Integer = objAttr.LoadAttributesToProducts(DisplayOrder, IsRequired, hdnSku, attr, TextPrompt, AttrControlTypeID)
                            If intPID > 0 Then
                                Call AddToListviewAttr2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv84", "") & Attrname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv85", "") & ProductName)
                            Else
                                Call AddToListviewAttr2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv87", "") & Attrname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv86", "") & ProductName)
                            End If

                        Catch ex As Exception
                            ' A failed link is written to both the list and the results file, with
                            ' the attribute, the product and the exception message. The loop then
                            ' goes on to the next row.
                            Dim strErr As String = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv87", "") & Attrname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv86", "") & ProductName & " : " & ex.Message
                            Call AddToListviewAttr2(strErr)
                            objStreamWriter.WriteLine(strErr)
                        End Try
                    End If
                End If
            End If
        Loop
        Finally
            drProducts.Close()
            objStreamWriter.Close()
            objStreamWriter = Nothing
        End Try
        ' Reached only when the loop ends without an uncaught exception.
        Call AddToListviewAttr2(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv39", ""))
    End Sub
#End Region

#Region "Load attributes 3"

    ''' <summary>
    ''' List helpers for the third stage. They follow the same thread hand-off as the Attr2 helpers.
    ''' </summary>
    Public Sub ClearListViewAttr3(ByVal t As String)

        If Me.ListViewAttr3.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf ClearListViewAttr3)
            Me.Invoke(d, New Object() {t})
        Else
            Me.ListViewAttr3.Items.Clear()
        End If

    End Sub
    Public Sub AddToListviewAttr3(ByVal t As String)

        Dim lvitem As New ListViewItem
        lvitem.Text = t
        Dim d As New SetTextCallback(AddressOf AddToListviewAttr3)
        If Me.ListViewAttr3.InvokeRequired Then

            Me.Invoke(d, New Object() {t})
        Else

            ListViewAttr3.Items.Add(lvitem)

        End If

    End Sub
    ''' <summary>
    ''' Imports attribute values, each with a price and weight adjustment, from the
    ''' ProductVaraintAttributeDetails sheet through svcAttributes.LoadAttributesDetailsToProducts.
    ''' The flow matches LoadAttr2, except that a failed row is reported in a message box.
    ''' </summary>
    Public Sub LoadAttr3()
        Dim strFileName As String = Me.txtImport.Text
        Dim xlsextension As String = ""
        Try
            xlsextension = Replace(Path.GetExtension(strFileName), ".", "")
        Catch ex As Exception
            xlsextension = "xls"
        End Try
        Dim mExcelConn As ExcelConnection = Nothing
        Call ClearListViewAttr3("")
        Dim done As Boolean = True
        Dim sku As String = ""
        Dim PName As String = ""
        Dim clsCommon As New clsCommon
        Dim GetProductProperties As ExcelCommand
        Dim drProducts As ExcelDataReader
        Try
            mExcelConn = GetConnection(strFileName, xlsextension, True)
            ' The sheet name is passed exactly as written. A sheet name spelled another way in the
            ' workbook makes the command fail and ends the stage with message LoadGrid16.
            GetProductProperties = New ExcelCommand("ProductVaraintAttributeDetails", mExcelConn)
            drProducts = GetProductProperties.ExecuteReader
        Catch ex As Exception
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid16", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
            If mExcelConn IsNot Nothing Then mExcelConn.Close()
            Return
        End Try
        Dim intTotRecords As Integer = 0
        If drProducts.HasRows Then

            Do While drProducts.Read

                intTotRecords += 1

            Loop
        End If
        drProducts.Close()
        drProducts = GetProductProperties.ExecuteReader

        Dim tmpResultsFile1 As String = tmpResultsFile
        Try
            Dim fileexists As Boolean = File.Exists(tmpResultsFile1)
            If fileexists = True Then
                File.Delete(tmpResultsFile1)
            End If
        Catch ex As Exception

        End Try
        objStreamWriter = File.AppendText(tmpResultsFile1)
        Try

        If chkAttr3.Checked Then
            Call AddToListviewAttr3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
            'Write a line of text
            objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
        End If

        Call AddToListviewAttr3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") & Now())
        'Write a line of text
        objStreamWriter.WriteLine(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv6", "") & Now())

        Do While drProducts.Read
            intTotTotals = intTotTotals + 1
            done = True
            PName = ""
            Dim oTemptest As [Object] = drProducts.Item("ProcessThis")
            If IsDBNull(oTemptest) Then
                Exit Do
            Else
                tmpProcessThis = CStr(LoadTmpFields(drProducts, "ProcessThis", "DefaultToTrue"))
                If LCase(tmpProcessThis) = "true" Then
                    Dim ProductName As Object = LoadTmpFields(drProducts, "ProductNameAttribute", "replNulls")
                    ' Double quotes in the value name become &quot; before it is listed or stored,
                    ' so 12" is sent as 12&quot;. Test mode shows the converted text too.
                    Dim Attrname As String = Replace(CStr(LoadTmpFields(drProducts, "AttributeName", "replNulls")), Chr(34), "&quot;")
                    ' The adjustment, preselect and display-order cells are read with their own
                    ' default modes, unlike the replNulls mode used for the text columns.
                    Dim PriceAdjustment As Object = LoadTmpFields(drProducts, "PriceAdjustment", "DefaultTo0")
                    Dim WeightAdjustment As Object = LoadTmpFields(drProducts, "WeightAdjustment", "DefaultTo0")
                    Dim IsPreSelected As Object = LoadTmpFields(drProducts, "IsPreSelected", "DefaultTo0")
                    Dim DisplayOrder As Object = LoadTmpFields(drProducts, "DisplayOrder", "DefaultTo1")
                    Dim hdnSku As Object = LoadTmpFields(drProducts, "hdnSku", "replNulls")
                    Dim attr As Object = LoadTmpFields(drProducts, "hdnAttr", "replNulls")


                    Dim objAttr As New svcAttributes

                    ' Test mode lists the converted value name and the product, without calling
                    ' the service.
                    If chkAttr3.Checked Then
                        Call AddToListviewAttr3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv88", "") & Attrname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv44", "") & ProductName)
                    Else
                        Try
                            ' The converted Attrname is sent, together with the hidden sku and
                            ' attribute columns. A positive result is listed as added.
                            Dim intPID As Integer = objAttr.LoadAttributesDetailsToProducts(DisplayOrder, IsPreSelected, Attrname, hdnSku, attr, PriceAdjustment, WeightAdjustment)
                            If intPID > 0 Then
                                Call AddToListviewAttr3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv88", "") & Attrname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv85", "") & ProductName)
                            Else
                                Call AddToListviewAttr3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv89", "") & Attrname & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv86", "") & ProductName)
                            End If

                        Catch ex As Exception
                            ' A failure opens a modal message with the exception text, the hidden
                            ' sku and the attribute. The loop waits until it is dismissed, and
                            ' then goes on. Unlike LoadAttr2, nothing is added to the list or the
                            ' results file, so the file keeps only the header lines.
                            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid17", "") & ex.Message & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid18", "") & hdnSku & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid19", "") & attr & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid20", ""))
                        End Try
                    End If
                End If
            End If
        Loop
        Finally
            ' Closing the reader and the writer here frees the results file for the next stage,
            ' even after an uncaught exception.
            drProducts.Close()
            objStreamWriter.Close()
            objStreamWriter = Nothing
        End Try
        ' The completion line is shown only after the loop has finished normally.
        Call AddToListviewAttr3(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv39", ""))
    End Sub
#End Region

#Region "Load attributes spec1"

    ''' <summary>
    ''' Clears ListViewspec1, using the same hand-off to the UI thread as the attribute list
    ''' helpers. The string argument is not used.
    ''' </summary>
    Public Sub ClearListViewspec1(ByVal t As String)

        If Me.ListViewspec1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf ClearListViewspec1)
            Me.Invoke(d, New Object() {t})
        Else
            Me.ListViewspec1.Items.Clear()
        End If

    End Sub
    ''' <summary>
    ''' Adds one line of text to ListViewspec1. A call from a worker thread is passed through
    ''' Invoke, which waits until the item has been added.
    ''' </summary>
    Public Sub AddToListviewspec1(ByVal t As String)

        Dim lvitem As New ListViewItem
        lvitem.Text = t
        Dim d As New SetTextCallback(AddressOf AddToListviewspec1)
        If Me.ListViewspec1.InvokeRequired Then

            Me.Invoke(d, New Object() {t})
        Else

            ListViewspec1.Items.Add(lvitem)

        End If

    End Sub

#End Region

End Class
