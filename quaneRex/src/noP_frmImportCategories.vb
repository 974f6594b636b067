' Imports category trees from the Categories sheet of a spreadsheet into the store database and
' logs each step to a list view. The user picks a file with the browse button and can preview any
' named sheet into a grid. The load button runs ReadCats on a background thread, which reads the
' sheet through GetConnection and hands the rows to ProcessCats. ProcessCats walks up to fifteen
' level columns per row and finds or creates each category under the one before. It may call
' CreateImage, which stores a picture in the database or as a file, depending on the setting read
' in the constructor.
Imports System.IO
Imports System
Imports System.Data
Imports VM.xPort.ExcelClient
Imports System.Data.Common
Imports System.Data.OleDb
Public Class noP_frmImportCategories
    Inherits frmCommon
    Dim clsconn As New clsConnStrings
    Dim common As New clsCommon
    Private docMenu As ContextMenuStrip
    Dim BAL_Categories As New QuaneRex.BAL.Categories
    Dim BAL_Category_Mappings As New QuaneRex.BAL.Category_Mappings
    ''' <summary>
    ''' Worker thread running ReadCats. btnLoad_Click aborts any previous one before starting a new
    ''' one, so this field holds at most one import at a time.
    ''' </summary>
    Dim demoThread As System.Threading.Thread = Nothing

    Private svcCat As New QuaneRex.DAL.svcCategory.Nop_Category
    ''' <summary>
    ''' True means CreateImage stores the picture bytes in the database. False means it writes them
    ''' to myImageDir and stores an empty binary in the record.
    ''' </summary>
    Private gblMediaStoreInDb As Boolean
    Dim connString As String = Nothing

    Dim svcProduct As New QuaneRex.DAL.svcProduct
    ''' <summary>
    ''' Folder under the application base directory where CreateImage writes picture files. It ends
    ''' in a backslash, so the result of SetImageName is appended directly.
    ''' </summary>
    Private myImageDir As String = AppDomain.CurrentDomain.BaseDirectory & "WebSiteImages\"
    Dim lm As New clsLicMgr
    Dim we As New register.quanerex.com.svcSoapClient
    Dim gblregno As String
    Dim svcUrlRec As New QuaneRex.BAL.UrlRecord

    Dim isLicensed As Boolean = False
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.


        Call quaneRex.ClsLanguages.SetLabels(Me)
        Try
            ' A missing or non-boolean setting makes CBool throw, and the catch then defaults to
            ' storing images in the database.
            gblMediaStoreInDb = CBool(common.GetSettings("Media.Images.StoreInDB"))
        Catch ex As Exception
            gblMediaStoreInDb = True
        End Try

        gblregno = lm.ReadLicenseForKey("ProductNo")

        Call setuplistview(ListView1)


    End Sub

    ''' <summary>
    ''' Opens and returns a spreadsheet connection whose format comes from the file extension and
    ''' whose HDR flag is the Boolean text, for example "HDR=True". The caller owns the open
    ''' connection and must close it.
    ''' </summary>
    Private Function GetConnection(filePath As String, format As String, hasHeader As Boolean) As ExcelConnection
        Dim cnn As ExcelConnection = New ExcelConnection("Data Source=" & filePath & ";Format=" & format & ";HDR=" & hasHeader.ToString() & ";")
        cnn.Open()
        Return cnn
    End Function

    ''' <summary>
    ''' Loads the named sheet into a DataTable and binds it to the grid. The sheet name is used as
    ''' the command text, so a name not in the workbook ends in the error box and leaves the grid
    ''' unchanged.
    ''' </summary>
    Public Sub PreviewXLS_And_BindToGrid(rg As DataGridView, sheetname As String)

        Dim chk As Boolean = CheckIfFilePresent()
        If chk = False Then
            Exit Sub
        End If

        Dim filepath As String = Me.txtImport.Text
        Dim fiext As String = ""
        Try
            ' Strips the dot, so "C:\data\cats.xlsx" gives "xlsx". The catch falls back to "xls"
            ' only when GetExtension throws; a path with no extension still yields an empty
            ' format.
            fiext = Replace(IO.Path.GetExtension(filepath), ".", "")
        Catch ex As Exception
            fiext = "xls"
        End Try

        Dim cnn As ExcelConnection = Nothing
        Dim dt As New DataTable()

        Try
            cnn = GetConnection(filepath, fiext, True)
            Dim cmd As New ExcelCommand(sheetname, cnn)
            Dim da As New ExcelDataAdapter(cmd)
            da.Fill(dt)

        Catch ex As Exception
            MessageBox.Show(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat1", "") & sheetname & quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat2", "") & ex.Message, quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
            ' cnn is still Nothing if GetConnection itself failed, hence the check before closing.
            If cnn IsNot Nothing Then cnn.Close()
            Exit Sub
        End Try

        rg.DataSource = dt

        cnn.Close()

    End Sub

    Private Sub btnPreviewBrowser_Click(sender As System.Object, e As System.EventArgs) Handles btnPreviewBrowser.Click
        Dim ofd As Windows.Forms.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        ofd.InitialDirectory = "C:\"
        ofd.AddExtension = True

        ofd.CheckFileExists = True
        ofd.CheckPathExists = True

        ' The preview button is enabled only after a file is chosen here; typing a path into the
        ' box does not enable it.
        If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtImport.Text = ofd.FileName.ToString
            btnPreview.Enabled = True
        End If
    End Sub


    Private Sub btnGenerate_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerate.Click
        Dim lm As New clsLicMgr
        Dim productno As String = lm.ReadLicenseForKey("ProductNo")

        Dim fileStr As String = Application.StartupPath & "\quaneRexCategoryImportTemplate.xls"

        Try

            ' Only the first five characters of the licensed product number are compared. Any
            ' prefix not listed falls through, and nothing opens.
            Select Case Mid(productno, 1, 5)
                Case "NOPFR"
                    ' The template path is turned to forward slashes and wrapped in quotes, so a
                    ' path with spaces reaches xdg-open as one argument.
                    System.Diagnostics.Process.Start("xdg-open", """" & fileStr.Replace("\", "/") & """")
                Case "NOPFU"
                    System.Diagnostics.Process.Start("xdg-open", """" & fileStr.Replace("\", "/") & """")
                Case "NOPPR"
                    System.Diagnostics.Process.Start("xdg-open", """" & fileStr.Replace("\", "/") & """")
                Case "NOPIF"
                    System.Diagnostics.Process.Start("xdg-open", """" & fileStr.Replace("\", "/") & """")
                Case "NOPIP"

                    System.Diagnostics.Process.Start("xdg-open", """" & fileStr.Replace("\", "/") & """")

            End Select
        Catch ex As Exception
            MessageBox.Show(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat3", ""), quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid25", ""))
        End Try

    End Sub

    Private Sub btnPreview_Click(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click
        PreviewXLS_And_BindToGrid(gv1, "Categories")
    End Sub

    ''' <summary>
    ''' Returns False and warns the user when the path box is empty or holds only whitespace. Both
    ''' the preview and ReadCats stop on False.
    ''' </summary>
    Private Function CheckIfFilePresent() As Boolean
        Dim out As Boolean = True

        If Len(Me.txtImport.Text.Trim) = 0 Then
            out = False
            MsgBox(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "ImportXLS", "lblmsgImportExcel", ""), MsgBoxStyle.Exclamation, quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts6", ""))
        End If

        Return out
    End Function

    Private Sub txtImport_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtImport.TextChanged
        connString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & txtImport.Text & ";Extended Properties=" & Convert.ToChar(34).ToString() & "Excel 12.0;HDR=Yes" & Convert.ToChar(34).ToString
    End Sub

    Private Sub btnLoad_Click(sender As System.Object, e As System.EventArgs) Handles btnLoad.Click
        ListView1.Items.Clear()
        Try
            ' Any import still running is aborted first. The empty catch swallows failures from
            ' that step, so a new load can still be started.
            If Not demoThread Is Nothing Then
                demoThread.Abort()
                demoThread = Nothing

            End If

        Catch ex As Exception

        End Try

        Try

            ' ReadCats runs off the UI thread so the form stays responsive. Its log lines reach
            ' the list view through AddToListview.
            demoThread = New System.Threading.Thread(AddressOf ReadCats)
            demoThread.Start()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Reads the fixed sheet named Categories, logs start and end times around the processing, and
    ''' passes the rows to ProcessCats. An empty sheet only logs a message.
    ''' </summary>
    Sub ReadCats()
        Dim chk As Boolean = CheckIfFilePresent()
        If chk = False Then
            Exit Sub
        End If

        Dim filepath As String = Me.txtImport.Text
        Dim fiext As String = ""
        Try
            fiext = Replace(IO.Path.GetExtension(filepath), ".", "")
        Catch ex As Exception
            fiext = "xls"
        End Try

        Dim cnn As ExcelConnection = Nothing
        Dim dt As New DataTable()

        Try
            cnn = GetConnection(filepath, fiext, True)
            Dim cmd As New ExcelCommand("Categories", cnn)
            Dim da As New ExcelDataAdapter(cmd)
            da.Fill(dt)

        Catch ex As Exception
            MessageBox.Show(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "ImportCat4", "") & ex.Message, quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "LoadGrid14", ""), MessageBoxButtons.OK)
            If cnn IsNot Nothing Then cnn.Close()
            Exit Sub
        End Try

        Call AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv46", "") & Date.Now)

        If dt.Rows.Count > 0 Then
            Call AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv45", ""))
            Call Me.ProcessCats(dt)
        Else
            Call Me.AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv47", ""))
        End If

        Call AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv48", "") & Date.Now)

        cnn.Close()
    End Sub

    ''' <summary>
    ''' Each row becomes a path of up to fifteen categories, one per column 1 to 15, with each cell
    ''' written as name;picture path;display order. A row is processed only when its ProcessThis
    ''' column reads exactly "True".
    ''' </summary>
    Sub ProcessCats(dt As DataTable)
        If chkAttr1.Checked Then
            ' When chkAttr1 is checked, nothing is inserted; each category that is not found is
            ' only reported in the log.
            AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv5", ""))

        End If

        For Each dr As DataRow In dt.Rows
            If dr.Item("ProcessThis").ToString = "True" Then

                For i As Integer = 1 To 15
                    ' Both ids restart at 0 for every level, so the parent chain is looked up
                    ' again from the root for each column.
                    Dim catid As Integer = 0
                    Dim Parentcatid As Integer = 0

                    If IsDBNull(dr.Item(i)) = False Then
                        If Len(Trim(dr.Item(i))) > 0 Then
                            ' Cells with fewer parts leave the missing ones empty, because the
                            ' index error on tmpCat is swallowed. For example, "Phones" alone
                            ' gives no picture and no order.
                            Dim tmpCat As String() = Split(Me.common.replNulls(dr.Item(i)), ";")
                            Dim cat As String = ""
                            Dim mfgPart As String = ""
                            Dim catorder As String = ""
                            Try
                                cat = tmpCat(0)
                                mfgPart = tmpCat(1)
                                catorder = tmpCat(2)
                            Catch ex As Exception
                            End Try

                            ' Walks the earlier level cells, each looked up by the trimmed name
                            ' part of its cell under the id found for the level before. A level not found
                            ' leaves the parent id unchanged.
                            For y As Integer = 1 To i - 1
                                Dim tsql As List(Of QuaneRex.DAL.Category) = svcCat.GetDataByCatNameParentId(Trim(Split(dr.Item(y), ";")(0)), Parentcatid)
                                If tsql.Count > 0 Then

                                    For Each c As QuaneRex.DAL.Category In tsql
                                        catid = c.Id
                                        Parentcatid = c.Id

                                    Next
                                End If

                            Next
                            ' Looks up the current cell under the parent found above. For example,
                            ' if Electronics in column 1 was found as id 7, then "Phones" in
                            ' column 2 is searched under 7. With several matches, the id of the
                            ' last one is kept.
                            Dim sql As List(Of QuaneRex.DAL.Category) = svcCat.GetDataByCatNameParentId(Trim(cat), Parentcatid)

                            If sql.Count > 0 Then
                                For Each c As QuaneRex.DAL.Category In sql
                                    catid = c.Id
                                    Parentcatid = c.Id
                                Next
                            Else
                                ' No category with this name exists under the parent, so a new one
                                ' is built with fixed paging and template values.
                                Dim cc As New QuaneRex.DAL.Category
                                cc.AllowCustomersToSelectPageSize = True
                                cc.PageSizeOptions = "4, 2, 8, 12, 25, 50, 100"
                                cc.Name = cat
                                cc.CategoryTemplateId = 1
                                cc.CreatedOnUtc = Date.UtcNow
                                cc.Deleted = False
                                cc.Description = ""
                                cc.HasDiscountsApplied = False
                                Try
                                    ' An empty or non-numeric order part, such as "" or "first",
                                    ' makes the conversion throw, and the order defaults to 1. The
                                    ' value "3" gives 3.
                                    cc.DisplayOrder = Convert.ToInt32(catorder)
                                Catch ex As Exception
                                    cc.DisplayOrder = 1
                                End Try

                                cc.MetaDescription = cat
                                cc.MetaKeywords = cat
                                cc.MetaTitle = cat
                                cc.PageSize = 4


                                ' Level 1 is always a root category. Deeper levels take the id
                                ' resolved from the earlier columns.
                                If i = 1 Then
                                    cc.ParentCategoryId = 0
                                Else
                                    cc.ParentCategoryId = Parentcatid
                                End If

                                cc.Published = True
                                cc.ShowOnHomePage = True
                                cc.UpdatedOnUtc = Date.UtcNow
                                If chkAttr1.Checked = False Then
                                    If mfgPart <> "" Then
                                        Dim imgNoExt As String = System.IO.Path.GetFileNameWithoutExtension(mfgPart.Trim)
                                        ' The picture part is used as a path exactly as written. A
                                        ' missing file is logged, and the category is still
                                        ' created without a picture.
                                        If File.Exists(mfgPart) Then
                                            cc.PictureId = CreateImage(mfgPart, imgNoExt)
                                        Else
                                            AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv49", "") & mfgPart)
                                        End If

                                    End If
                                    Try
                                        ' Inserts the category and then its URL record, keyed by
                                        ' the new id. A failure in either is caught and logged
                                        ' with the exception message, and the row goes on with the
                                        ' next level.
                                        catid = svcCat.InsertCategory(cc)
                                        Dim stext As String = svcUrlRec.InsertOrUpdateUrlRecord(catid, 0, "Category", cat)

                                        Parentcatid = catid
                                        AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv50", "") & cat & quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv91", "") & cc.ParentCategoryId & quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv37", ""))

                                    Catch ex As Exception
                                        AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv51", "") & cat & quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv72", "") & ex.Message)

                                    End Try

                                Else
                                    AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv50", "") & cat & quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv36", ""))

                                End If

                            End If
                        End If
                    Else
                        ' An empty (DBNull) cell ends the row: setting i to 16 makes the For loop
                        ' exit after its increment, so later columns are ignored. A cell of only
                        ' spaces is skipped instead, and the next column is still read.
                        i = 16
                    End If

                Next
            End If

        Next
    End Sub

    ''' <summary>
    ''' Can be called from any thread. Off the UI thread, it re-enters itself on the form's thread
    ''' through Invoke, which waits until the item is added.
    ''' </summary>
    Sub AddToListview(t As String)
        Dim i As New ListViewItem()
        i.Text = t

        If Me.ListView1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf AddToListview)
            Me.Invoke(d, New Object() {t})
        Else
            Me.ListView1.Items.Add(i)
        End If

    End Sub

    Delegate Sub SetTextCallback(ByVal [text] As String)
    ''' <summary>
    ''' Sets the log list to details view with a single 700-pixel column; the constructor calls this
    ''' once.
    ''' </summary>
    Sub setuplistview(lv As ListView)

        lv.View = View.Details
        lv.VirtualMode = False

        Dim i As New ColumnHeader
        i.Text = "Import Results"
        i.Width = "700"
        lv.Columns.Add(i)


    End Sub

    ''' <summary>
    ''' Reads the whole file into memory, then inserts a Picture record and returns its id, or 0
    ''' when the insert throws. Where the bytes end up depends on gblMediaStoreInDb.
    ''' </summary>
    Function CreateImage(ByVal myImage As String, imgNameNoExt As String) As Integer
        Dim image As String = ""
        Dim DataStream As FileStream = Nothing
        Dim rawImageData As Byte() = Nothing
        Dim filesize As Integer = 0
        'Read the image from file into the stream
        Try
            DataStream = New FileStream(myImage, FileMode.Open)
            ' The buffer is sized to the file length, so the file must fit in an Integer-sized
            ' array.
            rawImageData = New Byte(CInt(DataStream.Length) - 1) {}
            DataStream.Read(rawImageData, 0, CInt(DataStream.Length))
            DataStream.Close()
        Catch ex As Exception
            AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv52", "") & myImage & quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)
        End Try
        Dim imageID As Integer = 0


        Try
            ' In file mode the record is inserted with an empty binary first, because its id names
            ' the file written to myImageDir. Errors in this branch are swallowed and leave
            ' imageID as set so far.
            If Not gblMediaStoreInDb Then
                Dim data As Byte() = New Byte() {}

                Dim rec As String
                Try
                    Dim pic As QuaneRex.DAL.Picture = New QuaneRex.DAL.Picture
                    pic.PictureBinary = data
                    pic.MimeType = "image/jpeg"
                    pic.IsNew = False
                    pic.SeoFilename = imgNameNoExt

                    imageID = svcProduct.InsertPicture(pic)


                    rec = "Creating Image at" & myImageDir & "\" & SetImageName(imageID)
                    Dim fs As FileStream = New FileStream(myImageDir & SetImageName(imageID), FileMode.Create, FileAccess.Write)
                    fs.Write(rawImageData, 0, rawImageData.Length)
                    fs.Flush()
                    fs.Close()
                    rec = "Created Image at" & myImageDir & "\" & SetImageName(imageID)
                    AddToListview(rec)
                Catch ex As Exception

                End Try

            Else
                ' Database mode stores the raw bytes directly in the Picture record.
                Dim imgid As String = "Storing Image in database  " & myImage
                Dim pic As QuaneRex.DAL.Picture = New QuaneRex.DAL.Picture
                pic.PictureBinary = rawImageData
                pic.MimeType = "image/jpeg"
                pic.IsNew = False
                pic.SeoFilename = imgNameNoExt
                imageID = svcProduct.InsertPicture(pic)

                imgid = "Stored Image " & myImage & " in database "
                AddToListview(imgid)

            End If
            CreateImage = imageID
        Catch ex As Exception
            AddToListview(quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv92", "") & myImage & quaneRex.ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv21", "") & ex.Message)

        End Try


    End Function

    ''' <summary>
    ''' Left-pads the id with zeros to seven characters and appends "_0.jpeg", so 42 becomes
    ''' "0000042_0.jpeg". Ids of seven or more digits are used unchanged.
    ''' </summary>
    Function SetImageName(f As String)
        If Len(f) = 1 Then
            SetImageName = "000000" + f + "_0.jpeg"
        ElseIf Len(f) = 2 Then
            SetImageName = "00000" + f + "_0.jpeg"
        ElseIf Len(f) = 3 Then
            SetImageName = "0000" + f + "_0.jpeg"
        ElseIf Len(f) = 4 Then
            SetImageName = "000" + f + "_0.jpeg"
        ElseIf Len(f) = 5 Then
            SetImageName = "00" + f + "_0.jpeg"
        ElseIf Len(f) = 6 Then
            SetImageName = "0" + f + "_0.jpeg"
        Else
            SetImageName = f + "_0.jpeg"

        End If


    End Function

End Class
