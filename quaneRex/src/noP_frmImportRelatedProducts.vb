Imports VM.xPort.ExcelClient

''' <summary>
''' Imports related-product pairs from the "QuaneRexRelatedProducts" sheet of a workbook. Each row
''' whose ProcessThis cell reads True relates the product with SKU ProductSku (ProductId1) to the
''' product with SKU RelatedProductSku (ProductId2) in RelatedProducts, as Edit Related Products
''' does by drag and drop. In test mode rows are only checked and logged.
''' </summary>
Public Class noP_frmImportRelatedProducts
    Dim svcProduct As New QuaneRex.DAL.svcProduct
    Const SheetName As String = "QuaneRexRelatedProducts"

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ClsLanguages.SetLabels(Me)
        setuplistview(Me.ListView1)
    End Sub

    Private Sub noP_frmImportRelatedProducts_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormsCollection.Forms.Remove(Me)
    End Sub

    Private Sub noP_frmImportRelatedProducts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormsCollection.Forms.Add(Me)
    End Sub

    ''' <summary>
    ''' The format is the file extension without its dot; HDR=True makes the first sheet row the
    ''' column names. The connection is returned open, and the caller closes it.
    ''' </summary>
    Private Function GetConnection(ByVal filePath As String, ByVal format As String, ByVal hasHeader As Boolean) As ExcelConnection
        Dim connectionString As String = "Data Source=" + filePath + ";Format=" + format + ";HDR=" + hasHeader.ToString() + ";"
        Dim conn = New ExcelConnection(connectionString)
        conn.Open()
        Return conn
    End Function

    ''' <summary>
    ''' Reads the sheet of the chosen workbook. When it cannot be read, the message names the sheet
    ''' and Nothing is returned.
    ''' </summary>
    Function ReadSheet() As DataTable
        Dim fn As String = Me.txtImport.Text
        Dim ext As String = Replace(System.IO.Path.GetExtension(fn), ".", "")
        Dim conn As ExcelConnection = Nothing
        Dim dt As New DataTable
        Try
            conn = GetConnection(fn, ext, True)
            Dim cmd As ExcelCommand = New ExcelCommand(SheetName, conn)
            Dim dp As ExcelDataAdapter = New ExcelDataAdapter(cmd)
            dp.Fill(dt)
        Catch ex As Exception
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat1", "") & SheetName & ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat2", "") & ex.Message, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
            dt = Nothing
        Finally
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' A path made only of spaces counts as empty.
    ''' </summary>
    Private Function CheckIfFilePresent() As Boolean
        Dim ok = True
        If Len(Me.txtImport.Text.Trim) = 0 Then
            ok = False
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ImportXLS", "lblmsgImportExcel", ""), MsgBoxStyle.Exclamation, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts6", ""))
        End If
        Return ok
    End Function

    Private Sub btnPreviewBrowser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewBrowser.Click
        Dim MyDialog As New OpenFileDialog
        MyDialog.AddExtension = True
        MyDialog.CheckFileExists = True
        MyDialog.CheckPathExists = True
        If MyDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtImport.Text = MyDialog.FileName
        End If
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If CheckIfFilePresent() Then
            Dim dt As DataTable = ReadSheet()
            If dt IsNot Nothing Then
                gv1.DataSource = dt
            End If
        End If
    End Sub

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        ListView1.Items.Clear()
        ReadRelatedProducts()
    End Sub

    Sub ReadRelatedProducts()
        If Not CheckIfFilePresent() Then
            Exit Sub
        End If
        Dim dt As DataTable = ReadSheet()
        If dt Is Nothing Then
            Exit Sub
        End If
        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv46", "") & Date.Now)
        If dt.Rows.Count > 0 Then
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))
            ProcessRelatedProducts(dt)
        Else
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv47", ""))
        End If
        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv48", "") & Date.Now)
    End Sub

    ''' <summary>
    ''' Returns the Id of the product (not deleted) with this SKU, or 0 when there is none.
    ''' </summary>
    Function GetProductIdBySku(ByVal sku As String) As Integer
        If sku = "" Then
            Return 0
        End If
        For Each p As QuaneRex.DAL.Product In svcProduct.GetProductDataBySku(sku)
            If Not p.Deleted Then
                Return p.Id
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' One log line per processed row: related, already related, SKU not found, or, in test mode,
    ''' what would be related. A pair is never stored twice, and a product is not related to itself.
    ''' </summary>
    Sub ProcessRelatedProducts(ByVal dt As DataTable)
        If chkTest.Checked = True Then
            AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))
        End If
        For Each row As DataRow In dt.Rows
            ' Only rows whose ProcessThis cell reads True are handled, with or without a leading
            ' apostrophe.
            Dim process As String = row.Item("ProcessThis").ToString
            If process = "True" Or process = "'True" Then
                Dim sku1 As String = row.Item("ProductSku").ToString.Trim
                Dim sku2 As String = row.Item("RelatedProductSku").ToString.Trim
                Dim product1 As Integer = GetProductIdBySku(sku1)
                Dim product2 As Integer = GetProductIdBySku(sku2)
                Dim pair As String = sku1 & " - " & sku2
                If product1 = 0 Then
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lvrel2", "") & sku1)
                ElseIf product2 = 0 Then
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lvrel2", "") & sku2)
                ElseIf product1 = product2 Then
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts5", "") & " " & pair)
                ElseIf svcProduct.GetRelatedProductDataByParentAndChild(product1, product2) > 0 Then
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lvrel3", "") & pair)
                ElseIf chkTest.Checked = True Then
                    AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lvrel4", "") & pair)
                Else
                    Try
                        Dim item As New QuaneRex.DAL.RelatedProduct
                        item.ProductId1 = product1
                        item.ProductId2 = product2
                        item.DisplayOrder = 1
                        svcProduct.InsertRelatedProduct(item)
                        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lvrel1", "") & pair)
                    Catch ex As Exception
                        AddToListview(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lvrel5", "") & pair & " " & ex.Message)
                    End Try
                End If
            End If
        Next
    End Sub

    Sub AddToListview(ByVal t As String)
        Dim lvi As New ListViewItem
        lvi.Text = t
        ListView1.Items.Add(lvi)
    End Sub

    Sub setuplistview(ByVal lv As ListView)
        lv.View = View.Details
        lv.VirtualMode = False
        Dim ch As New ColumnHeader
        ch.Text = "Import Results"
        ch.Width = 700
        lv.Columns.Add(ch)
    End Sub
End Class
