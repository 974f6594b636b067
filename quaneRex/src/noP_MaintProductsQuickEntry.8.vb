Imports QuaneRex.DAL
Imports QuaneRex.BAL
Imports Telerik.WinControls.UI

Partial Public Class noP_MaintProductsQuickEntry
    Inherits quaneRex.frmCommon

    ''' <summary>
    ''' Enables both price limit boxes when the customer enters the price, and disables them
    ''' otherwise.
    ''' </summary>
    Private Sub chkCustomerEntersPrice_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCustomerEntersPrice.CheckedChanged

        Try
            If chkCustomerEntersPrice.Checked Then
                txtMinimumCustomerEnteredPrice.Enabled = True
                txtMaximumCustomerEnteredPrice.Enabled = True
            Else
                txtMinimumCustomerEnteredPrice.Enabled = False
                txtMaximumCustomerEnteredPrice.Enabled = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' This works the opposite way to the price check box: unlimited downloads disables the
    ''' expiration-days and max-downloads boxes, and unchecking enables them again.
    ''' </summary>
    Private Sub chkUnlimitedDownloads_CheckedChanged(sender As Object, e As EventArgs) Handles chkUnlimitedDownloads.CheckedChanged
        Try
            If chkUnlimitedDownloads.Checked Then
                txtDownloadExpirationDays.Enabled = False
                txtMaxDownloads.Enabled = False
            Else
                txtDownloadExpirationDays.Enabled = True
                txtMaxDownloads.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' No placeholder entry is added here, so the first template the service returns is selected by
    ''' default.
    ''' </summary>
    Public Sub BindProductTemplateBox()
        Dim lst As List(Of ProductTemplate)
        lst = svcLookup.GetProductTemplateAll
        cmbTemplate.DisplayMember = "Name"
        cmbTemplate.ValueMember = "Id"
        cmbTemplate.DataSource = lst
    End Sub

    ''' <summary>
    ''' The list is built by hand in a fixed order, with a blank entry first. Each entry carries its
    ''' own LengthId, which becomes the combo's SelectedValue. DisplayMember and ValueMember are set
    ''' before DataSource so the binding picks them up.
    ''' </summary>
    Public Sub BindRentalPeriodType()
        Dim lst As New List(Of clsRentalPeriodLength)
        Dim c As New clsRentalPeriodLength
        Dim d As New clsRentalPeriodLength
        Dim w As New clsRentalPeriodLength
        Dim m As New clsRentalPeriodLength
        Dim y As New clsRentalPeriodLength

        c.LengthId = 9999
        c.LengthName = " "
        lst.Add(c)

        d.LengthId = 0
        d.LengthName = "Days"
        lst.Add(d)

        w.LengthId = 10
        w.LengthName = "Weeks"
        lst.Add(w)

        m.LengthId = 20
        m.LengthName = "Months"
        lst.Add(m)

        y.LengthId = 30
        y.LengthName = "Years"
        lst.Add(y)

        cmbRentalPeriodType.DisplayMember = "LengthName"
        cmbRentalPeriodType.ValueMember = "LengthId"
        cmbRentalPeriodType.DataSource = lst
    End Sub

    ''' <summary>
    ''' Adds a "- Select -" entry with Id 0 to the service list, then binds a copy sorted by Name.
    ''' That placeholder lands wherever the sort puts it, not necessarily first.
    ''' </summary>
    Public Sub BindWarehouseBox()
        Dim newRecord As New Warehouse
        Dim lst As List(Of Warehouse)

        newRecord.AddressId = 0
        newRecord.Id = 0
        newRecord.Name = "- Select -"
        lst = svcLookup.GetWarehouseAll
        lst.Add(newRecord)

        cmbWarehouse.DisplayMember = "Name"
        cmbWarehouse.ValueMember = "Id"
        cmbWarehouse.DataSource = lst.OrderBy(Function(x) x.Name).ToList
    End Sub

    ''' <summary>
    ''' Both unit combos show the same weight list plus a placeholder with Id 0. Each gets its own
    ''' ToList copy, so the two controls get separate binding positions; choosing a unit in one does
    ''' not move the other.
    ''' </summary>
    Public Sub BindBasePrices()
        Dim newrecord As New MeasureWeight
        Dim lst As List(Of MeasureWeight)

        newrecord.Id = 0
        newrecord.Name = "- Select -"
        lst = svcLookup.GetMeasureWeights
        lst.Add(newrecord)
        ddBasePriceBaseUnit.DisplayMember = "Name"
        ddBasePriceBaseUnit.ValueMember = "Id"
        ddBasePriceBaseUnit.DataSource = lst.OrderBy(Function(x) x.Name).ToList

        ddBasePriceUnit.DisplayMember = "Name"
        ddBasePriceUnit.ValueMember = "Id"
        ddBasePriceUnit.DataSource = lst.OrderBy(Function(x) x.Name).ToList
    End Sub

    ''' <summary>
    ''' Same pattern as the warehouse box: a placeholder with Id 0 is appended and the list is bound
    ''' sorted by Name.
    ''' </summary>
    Public Sub BindVendor()
        Dim lst As List(Of Vendor)
        Dim newRecord As New Vendor
        newRecord.Id = 0
        newRecord.Name = "- Select -"
        lst = svcLookup.GetVendorAll
        lst.Add(newRecord)

        cmbVendor.DisplayMember = "Name"
        cmbVendor.ValueMember = "Id"
        cmbVendor.DataSource = lst.OrderBy(Function(x) x.Name).ToList

    End Sub

    ''' <summary>
    ''' Bound exactly as the service returns it, with no placeholder and no sorting.
    ''' </summary>
    Public Sub BindDeliveryDateBox()
        Dim lst As List(Of DeliveryDate)
        lst = svcLookup.GetDeliveryDatesAll
        cmbDeliveryDate.DisplayMember = "Name"
        cmbDeliveryDate.ValueMember = "Id"
        cmbDeliveryDate.DataSource = lst
    End Sub

    ''' <summary>
    ''' The text box is looked up by name among the pgDownload page's direct child controls, so it
    ''' must stay directly on that page. The path is only filled in when the user confirms the
    ''' dialog.
    ''' </summary>
    Private Sub btnBrowseDownload_Click(sender As Object, e As EventArgs) Handles btnBrowseDownload.Click
        Dim pic As New RadPageViewPage
        pic = CType(pg.Pages("pgDownload"), RadPageViewPage)
        If OpenFileDownload.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            pic.Controls("txtDownloadFile").Text = OpenFileDownload.FileName.ToString
        End If
    End Sub

    Private Sub btnBrowseSampleDownload_Click(sender As Object, e As EventArgs) Handles btnBrowseSampleDownload.Click
        Dim pic As New RadPageViewPage
        pic = CType(pg.Pages("pgDownload"), RadPageViewPage)
        If OpenFileSampleDownload.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            pic.Controls("txtSampleDownloadFile").Text = OpenFileSampleDownload.FileName.ToString
        End If
    End Sub

    ''' <summary>
    ''' Uploads the file named in txtDownloadFile as a stored download. The file is opened and read
    ''' inside the Try block, so a bad path is reported by the handler's catch as well as a failed
    ''' insert.
    ''' </summary>
    Private Sub btnUpload_Click(sender As Object, e As EventArgs) Handles btnUpload.Click

        Dim pic As New RadPageViewPage
        pic = CType(pg.Pages("pgDownload"), RadPageViewPage)

        Dim picName As String
        Dim fi As System.IO.FileInfo
        Dim fname As String

        Try
            picName = pic.Controls("txtDownloadFile").Text()
            fi = My.Computer.FileSystem.GetFileInfo(picName)
            Dim download_id As Integer

            download_id = 0

            ' If no MIME type is returned, the stored content type falls back to "unknown".
            fname = GetMIMEType(picName)

            If fname = Nothing Then
                fname = "unknown"
            End If

            Dim fn As String
            ' Takes the name up to the first dot, while FileInfo.Extension starts at the last dot. For
            ' "manual.v2.pdf", InStr returns 7, so Filename is "manual" and Extension is ".pdf".
            fn = Mid(fi.Name, 1, If(InStr(fi.Name, ".", CompareMethod.Text) > 0, InStr(fi.Name, ".", CompareMethod.Text) - 1, Len(fi.Name)))

            Dim fs As New System.IO.FileStream(picName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

            ' The buffer holds exactly fs.Length bytes, because VB array bounds are inclusive. Read is
            ' asked for the whole file in a single call.
            Dim image As Byte() = New Byte(fs.Length - 1) {}

            fs.Read(image, 0, fs.Length)
            fs.Close()


            Dim newDownload As New Download()
            newDownload.UseDownloadUrl = False
            newDownload.DownloadUrl = ""
            newDownload.DownloadBinary = image
            newDownload.ContentType = fname
            newDownload.Filename = fn
            newDownload.Extension = fi.Extension
            newDownload.IsNew = True
            ' A returned id of 0 is treated as failure, and the page is left untouched. On
            ' success, the id goes to the hidden label for btnRemoveDownload, and the label shows
            ' the full file name with its extension.
            download_id = svcProduct.InsertDownload(newDownload)
            If download_id <> 0 Then
                pic.Controls("lblhdnDownloadID").Text = download_id
                pic.Controls("txtDownloadFile").Text = ""
                pic.Controls("lblDownloadFile").Text = fi.Name
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as btnUpload_Click, but it reads from and writes to the sample-download controls,
    ''' so the sample keeps its own hidden id.
    ''' </summary>
    Private Sub btnUploadSample_Click(sender As Object, e As EventArgs) Handles btnUploadSample.Click

        Dim pic As New RadPageViewPage
        pic = CType(pg.Pages("pgDownload"), RadPageViewPage)

        Dim picName As String
        Dim fi As System.IO.FileInfo
        Dim fname As String

        Try
            picName = pic.Controls("txtSampleDownloadFile").Text()
            fi = My.Computer.FileSystem.GetFileInfo(picName)
            Dim download_id As Integer

            download_id = 0

            fname = GetMIMEType(picName)

            If fname = Nothing Then
                fname = "unknown"
            End If

            Dim fn As String
            fn = Mid(fi.Name, 1, If(InStr(fi.Name, ".", CompareMethod.Text) > 0, InStr(fi.Name, ".", CompareMethod.Text) - 1, Len(fi.Name)))

            Dim fs As New System.IO.FileStream(picName, System.IO.FileMode.Open, System.IO.FileAccess.Read)

            Dim image As Byte() = New Byte(fs.Length - 1) {}

            fs.Read(image, 0, fs.Length)
            fs.Close()


            Dim newDownload As New Download()
            newDownload.UseDownloadUrl = False
            newDownload.DownloadUrl = ""
            newDownload.DownloadBinary = image
            newDownload.ContentType = fname
            newDownload.Filename = fn
            newDownload.Extension = fi.Extension
            newDownload.IsNew = True
            download_id = svcProduct.InsertDownload(newDownload)
            If download_id <> 0 Then
                pic.Controls("lblhdnSampleDownloadID").Text = download_id
                pic.Controls("txtSampleDownloadFile").Text = ""
                pic.Controls("lblSampleDownloadFile").Text = fi.Name
            End If

        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes whatever id is in lblhdnDownloadID. The fields are cleared and the id is reset to
    ''' "0" only if the delete call does not throw, so after a failure the page still shows the old
    ''' file.
    ''' </summary>
    Private Sub btnRemoveDownload_Click(sender As Object, e As EventArgs) Handles btnRemoveDownload.Click

        Dim pic As New RadPageViewPage
        pic = CType(pg.Pages("pgDownload"), RadPageViewPage)
        Dim strDownloadID As String
        strDownloadID = pic.Controls("lblhdnDownloadID").Text
        Try
            svcProduct.DeleteDownloadByID(strDownloadID)
            pic.Controls("txtDownloadFile").Text = ""
            pic.Controls("lblDownloadFile").Text = ""
            pic.Controls("lblhdnDownloadID").Text = "0"
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors btnRemoveDownload_Click for the sample download, using lblhdnSampleDownloadID.
    ''' </summary>
    Private Sub btnRemoveSampleDownload_Click(sender As Object, e As EventArgs) Handles btnRemoveSampleDownload.Click

        Dim pic As New RadPageViewPage
        pic = CType(pg.Pages("pgDownload"), RadPageViewPage)
        Dim strDownloadID As String
        strDownloadID = pic.Controls("lblhdnSampleDownloadID").Text
        Try
            svcProduct.DeleteDownloadByID(strDownloadID)
            pic.Controls("txtSampleDownloadFile").Text = ""
            pic.Controls("lblSampleDownloadFile").Text = ""
            pic.Controls("lblhdnSampleDownloadID").Text = "0"
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Compares the selected page name in lower case, so any casing of "pgLongDesc" reloads the
    ''' description.
    ''' </summary>
    Private Sub pg_Click(sender As Object, e As EventArgs) Handles pg.Click
        Dim pgName As String

        pgName = CType(sender, Telerik.WinControls.UI.RadPageView).SelectedPage.Name

        Select Case pgName.ToLower
            Case "pglongdesc"
                RefreshLongDesc()
        End Select

    End Sub

    Private Sub btnReloadLongDesc_Click(sender As Object, e As EventArgs) Handles btnReloadLongDesc.Click
        RefreshLongDesc()
    End Sub

    ''' <summary>
    ''' Index 0 of ddLanguage is treated as the default language: the editor is set up again and
    ''' shows gblFullDescription. Any other index, once a product id is set, fetches the product's
    ''' FullDescription for the selected language id.
    ''' </summary>
    Private Sub RefreshLongDesc()
        Dim lp As List(Of LocalizedProperty)

        tmpProductID = hdnProductID.Text

        If ddLanguage.SelectedIndex = 0 Then
            Call initProductEditor()
            Me.fck1.HtmlContent = Me.gblFullDescription
        ElseIf hdnProductID.Text <> "" Then
            lp = svcLanguage.GetLocalizedPropertiesForProductIDandLanguageIDandLocale(ddLanguage.SelectedValue, CInt(tmpProductID), "Product", "FullDescription")
            ' Each match overwrites the editor, so the last one wins. An empty list leaves the
            ' editor showing whatever it showed before.
            For Each l As LocalizedProperty In lp
                Me.fck1.HtmlContent = l.LocaleValue
            Next
        End If

    End Sub

    Private Sub noP_MaintProductsQuickEntry_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Every tab switch passes the new page's name on, so data is reloaded each time a tab is
    ''' entered, not just the first time.
    ''' </summary>
    Private Sub pg_SelectedPageChanged(sender As Object, e As EventArgs) Handles pg.SelectedPageChanged
        Dim rpv As Telerik.WinControls.UI.RadPageView
        Dim pgName As String

        rpv = CType(sender, Telerik.WinControls.UI.RadPageView)
        pgName = rpv.SelectedPage.Name

        GetContentBasedOnTab(pgName)

    End Sub

    ''' <summary>
    ''' Nothing loads until hdnProductID is non-empty, i.e. until a product is known. The names are
    ''' matched exactly and case-sensitively, unlike pg_Click. Any other tab does nothing here.
    ''' </summary>
    Private Sub GetContentBasedOnTab(ByVal pgname As String)
        If hdnProductID.Text <> "" Then
            If pgname = "pgCat" Then
                GetCats(CInt(hdnProductID.Text))
            ElseIf pgname = "pgSpecs" Then
                BindProductSpecifications()
            ElseIf pgname = "pgAttr" Then
                BindAttributes(CInt(hdnProductID.Text))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checks the box by trying to convert it with the current culture. Text that fails, including
    ''' empty text, turns the box yellow and pulls focus back to it.
    ''' </summary>
    Private Sub txtBasePrice_MouseLeave(sender As Object, e As EventArgs) Handles txtBasePrice.MouseLeave
        Try
            Convert.ToDouble(txtBasePrice.Text.Trim)
        Catch ex As Exception
            txtBasePrice.BackColor = System.Drawing.Color.Yellow
            txtBasePrice.Focus()
        End Try
    End Sub

    ''' <summary>
    ''' Same check as txtBasePrice_MouseLeave, applied to the base amount box.
    ''' </summary>
    Private Sub txtBasePriceBaseAmount_MouseLeave(sender As Object, e As EventArgs) Handles txtBasePriceBaseAmount.MouseLeave
        Try
            Convert.ToDouble(txtBasePriceBaseAmount.Text.Trim)
        Catch ex As Exception
            txtBasePriceBaseAmount.BackColor = System.Drawing.Color.Yellow
            txtBasePriceBaseAmount.Focus()
        End Try
    End Sub


End Class
