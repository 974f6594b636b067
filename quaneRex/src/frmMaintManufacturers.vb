' Maintains manufacturer records. A tree lists every manufacturer from svcLookup, and clicking a
' node loads that record through svcMan into the edit fields. Save either updates the record or
' inserts a new one, then writes its URL record and rebuilds the tree. lblPID is the shared state
' that says which record is in view: a numeric id means update and delete act on it, and
' ClearFields blanks it so the next save inserts. Images dropped on txtAddImage become Picture
' rows, with bytes in the database or an empty row plus a file in myImageDir, chosen by
' gblMediaStoreInDb, and RenderImage shows whatever id PictureIdTextBox holds.
#Region "Namespace imports"
Imports Telerik.WinControls.Data
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Data
Imports System.Data
Imports Telerik.WinControls.System.IO
Imports System.ServiceModel
Imports System.Drawing
Imports System.Windows
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports QuaneRex.DAL
Imports QuaneRex.BAL
#End Region

Public Class frmMaintManufacturers

    ''' <summary>
    ''' Paired with the Load handler, which adds this form to FormsCollection, so the form is listed
    ''' only while it is open.
    ''' </summary>
    Private Sub noP_MaintValueTables_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FormsCollection.Forms.Remove(Me)
    End Sub
    Private bsSetting As New BindingSource
    Private svcLookup As New svcLookup
    ''' <summary>
    ''' Holds the list from the most recent SetTreeview call.
    ''' </summary>
    Dim tblmanufacturers As List(Of Manufacturer)
    Private clsconn As New clsConnStrings()
    ''' <summary>
    ''' False means image bytes live in files under myImageDir and the database rows carry empty
    ''' bytes; True means the bytes are stored in the Picture row itself.
    ''' </summary>
    Dim gblMediaStoreInDb As Boolean
    ''' <summary>
    ''' Folder where files named by SetImageName are written on drop and read by RenderImage.
    ''' </summary>
    Dim myImageDir As String = AppDomain.CurrentDomain.BaseDirectory & "WebSiteImages\"

    Dim objCommon As New clsCommon
    Private svcMan As New QuaneRex.DAL.svcManufacturer
    Private svcProduct As New QuaneRex.DAL.svcProduct
    Private svcUrlRec As New QuaneRex.BAL.UrlRecord

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        lblConfirm.Text = ""

        ' Add any initialization after the InitializeComponent() call.
        ClsLanguages.SetLabels(Me)
        Try
            ' The setting is converted to Boolean; any failure while reading or converting it
            ' falls back to True, so database storage is the default.
            gblMediaStoreInDb = objCommon.GetSettings("Media.Images.StoreInDB")
        Catch ex As Exception
            gblMediaStoreInDb = True
        End Try

        SetTreeview()
        ' The template list must be bound before ClearFields, because ClearFields selects index 1
        ' of that list.
        BindManufacturerTemplate()
        ClearFields()
    End Sub

    Private Sub noP_MaintValueTables_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FormsCollection.Forms.Add(Me)
    End Sub

    Public Sub BindManufacturerTemplate()
        Dim tblTemplate As List(Of ManufacturerTemplate)
        ' ValueMember Id is what Save stores as ManufacturerTemplateId and what a loaded record's
        ' template id selects.
        tblTemplate = svcLookup.GetManufacturerTemplateAll
        Me.manTemplateList.DataSource = tblTemplate
        manTemplateList.ValueMember = "Id"
        manTemplateList.DisplayMember = "Name"
    End Sub

    Public Sub SetTreeview()
        ' Each node's Name is the manufacturer id, which the click handler and btnDelete's
        ' RemoveByKey depend on.
        tvMan.Nodes.Clear()
        For Each c As TreeNode In tvMan.Nodes
            c.Remove()
        Next
        tblmanufacturers = svcLookup.GetManufacturerAll

        For Each m As Manufacturer In tblmanufacturers
            Dim n As New TreeNode()
            n.Text = String.Empty
            ' For a manufacturer named Alpha with Id 5, the text is "Alpha (ID=5) " and the Name
            ' is "5".
            n.Text = m.Name & " (ID=" & m.Id & ") "
            n.Name = m.Id
            tvMan.Nodes.Add(n)
            Dim t2 As TreeNode
            t2 = tvMan.Nodes(tvMan.Nodes.Count - 1)
            ' Reselects the record currently in lblPID, so after a save the saved manufacturer
            ' stays highlighted.
            If n.Name = lblPID.Text Then
                tvMan.SelectedNode = n
            End If
        Next

        tvMan.Refresh()
        ' With no node selected, SelectedNode is Nothing, and the resulting exception is
        ' swallowed.
        Try
            tvMan.SelectedNode.EndEdit(True)
        Catch ex As Exception
        End Try

        ' Sorting is by node text, so the order follows the name and then the id suffix.
        tvMan.Sort()
    End Sub

    Private Sub tvman_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvMan.NodeMouseClick
        ' The node Name holds the id as text and is converted to Integer here.
        Dim PID As Integer = e.Node.Name
        Dim MyID As Integer = e.Node.Name
        ' Setting lblPID makes a later Save update this record and a Delete remove it.
        lblPID.Text = PID
        ' Templates are rebound before SelectedValue is set below.
        BindManufacturerTemplate()
        Dim jd As List(Of Manufacturer)
        jd = svcMan.GetDataByManID(lblPID.Text)
        ' Each returned row overwrites the fields, so the last row wins; an empty result leaves
        ' the previous values on screen.
        For Each d In jd
            lblConfirm.Text = ""
            IdTextBox.Text = d.Id
            NameTextBox.Text = d.Name
            DescriptionTextBox.Text = d.Description
            MetaDescriptionTextBox.Text = d.MetaDescription
            MetaKeywordsTextBox.Text = d.MetaKeywords
            MetaTitleTextBox.Text = d.MetaTitle
            manTemplateList.SelectedValue = d.ManufacturerTemplateId
            AllowCustomersToSelectPageSizeCheckBox.Checked = d.AllowCustomersToSelectPageSize
            DisplayOrderTextBox.Text = d.DisplayOrder
            PageSizeTextBox.Text = d.PageSize
            PageSizeOptionsTextBox.Text = d.PageSizeOptions
            PriceRangesTextBox.Text = d.PriceRanges
            PublishedCheckBox.Checked = d.Published
            PictureIdTextBox.Text = d.PictureId
            ' Runs only after PictureIdTextBox holds this record's picture id, which RenderImage
            ' reads.
            RenderImage()
        Next
    End Sub

    Public Sub RenderImage()
        Me.tmpSkuPictureBox.Visible = False
        If tmpSkuPictureBox.Image IsNot Nothing Then
            ' The old image is detached and disposed before a new one is loaded, so its resources
            ' are released.
            Dim oldImage As System.Drawing.Image = tmpSkuPictureBox.Image
            tmpSkuPictureBox.Image = Nothing
            oldImage.Dispose()
        End If
        Dim PictureIdType As String = PictureIdTextBox.Text
        With tmpSkuPictureBox
            .Size = New System.Drawing.Size(108, 81)
            .SizeMode = PictureBoxSizeMode.Zoom
            ' "0" or blank means no picture, and the box stays hidden.
            If PictureIdType.Trim <> "0" And PictureIdType.Trim <> "" Then
                Me.tmpSkuPictureBox.Visible = True
                Dim f As List(Of Picture)
                f = svcProduct.GetAllPictureDataByID(PictureIdType)
                ' The box stays hidden until an image is assigned, so an empty result shows
                ' nothing; with several rows, the last one's image remains.
                .Visible = False
                For Each c In f
                    ' In folder mode the image is read from the file named from the picture id;
                    ' PictureBinary is read only in the Catch, when that file fails and bytes are
                    ' stored.
                    If gblMediaStoreInDb = False Then
                        Dim FinalIDStr As String = c.Id
                        Dim FinalIDStr2IterativeIID As String = SetImageNameForVariant(FinalIDStr)
                        Dim bmp As Bitmap = Nothing
                        Try
                            ' Copying into a new Bitmap and disposing the source releases the file
                            ' lock that GDI+ holds on a file-backed Bitmap. For example, picture
                            ' id 42 reads "0000042_0.jpeg".
                            Using src As New Bitmap(myImageDir & FinalIDStr2IterativeIID)
                                bmp = New Bitmap(src)
                            End Using
                        Catch ex As Exception
                        End Try
                        Try
                            ' Throws on purpose to reach the Catch, which decodes the stored
                            ' bytes, but only when the file failed and bytes exist. If the file
                            ' failed and there are no bytes, Nothing is assigned.
                            If bmp Is Nothing AndAlso c.PictureBinary IsNot Nothing AndAlso c.PictureBinary.Length > 0 Then Throw New System.IO.FileNotFoundException(FinalIDStr2IterativeIID)
                            .Image = bmp
                            bmp = Nothing
                            .Visible = True
                        Catch ex As Exception
                            Dim ms As New System.IO.MemoryStream(c.PictureBinary)
                            Dim bm As New Bitmap(ms)
                            .Image = bm
                            .Visible = True
                        End Try
                    Else
                        ' The MemoryStream is left open, because GDI+ needs a stream-backed
                        ' Bitmap's stream for the bitmap's lifetime.
                        Dim ms As New System.IO.MemoryStream(c.PictureBinary)
                        Dim bm As New Bitmap(ms)
                        .Image = bm
                        .Visible = True
                    End If
                Next
            Else
                .Visible = False
            End If
        End With
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        SetTreeview()
    End Sub

    Private Sub txtAddImage_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddImage.DragDrop
        Dim PictureIdType As String = PictureIdTextBox.Text
        Dim ID As String = lblPID.Text

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim files() As String = e.Data.GetData(DataFormats.FileDrop)
            ' Each dropped file becomes its own Picture. PictureIdTextBox is overwritten on each
            ' pass, so it ends with the last file's id.
            For i As Integer = 1 To files.Length
                Dim fs As System.IO.FileStream
                fs = New System.IO.FileStream(files(i - 1), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
                ' The upper bound is Length-1, so the array is exactly the file's size.
                Dim buff(CInt(fs.Length) - 1) As Byte
                fs.Read(buff, 0, fs.Length)
                fs.Close()
                Dim newId As Integer = 0
                Try
                    ' In folder mode, a Picture with empty bytes is inserted only to obtain an id,
                    ' and the file is then written as SetImageName(newId) in myImageDir.
                    ' FileMode.Create overwrites any file of that name.
                    If gblMediaStoreInDb = False Then
                        Dim ui() As Byte = New Byte() {}
                        Try
                            Dim ssm As New Picture
                            ssm.PictureBinary = ui
                            ' The MIME type is set to image/jpeg whatever the dropped file's
                            ' format.
                            ssm.MimeType = "image/jpeg"
                            ssm.IsNew = False
                            newId = svcProduct.InsertPicture(ssm)
                            Dim fs2 As New System.IO.FileStream(myImageDir & SetImageNameForVariant(newId), IO.FileMode.Create, IO.FileAccess.Write)
                            fs2.Write(buff, 0, buff.Length)
                            fs2.Flush()
                            fs2.Close()
                        Catch ex As Exception
                            Throw
                        End Try
                    Else
                        Dim ssm As New Picture
                        ssm.PictureBinary = buff
                        ssm.MimeType = "image/jpeg"
                        ssm.IsNew = False
                        newId = svcProduct.InsertPicture(ssm)
                    End If
                    ' The manufacturer is not changed here; the new id reaches its PictureId only
                    ' when Save copies PictureIdTextBox.
                    PictureIdTextBox.Text = newId
                    Dim PictureID As Integer = 0
                    RenderImage()
                Catch ex As Exception
                    ' A failure on one file shows its message, and the loop continues with the
                    ' next file.
                    lblConfirm.Text = "Error - Message is " & ex.Message
                End Try
            Next
        End If
    End Sub

    Private Sub txtAddImage_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddImage.DragEnter
        ' Copy is offered for any dragged data; DragDrop itself acts only on FileDrop data.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub txtAddImage_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddImage.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub

    ''' <summary>
    ''' A pass-through to SetImageName; the Integer newId passed on drop is converted to String at
    ''' the call.
    ''' </summary>
    Function SetImageNameForVariant(ByVal FinalIDStr As String) As Object
        Dim FinalFilename As Object
        FinalFilename = SetImageName(FinalIDStr)
        Return FinalFilename
    End Function
    ''' <summary>
    ''' Left-pads the id with zeros to seven characters and appends "_0.jpeg": "42" gives
    ''' "0000042_0.jpeg", and "1234567" or longer is used unpadded, giving "1234567_0.jpeg".
    ''' </summary>
    Function SetImageName(ByVal FinalIDStr As String) As Object
        Dim FinalFilename As Object
        If Len(FinalIDStr) = 1 Then
            FinalFilename = "000000" + FinalIDStr + "_0" + ".jpeg"
        ElseIf Len(FinalIDStr) = 2 Then
            FinalFilename = "00000" + FinalIDStr + "_0" + ".jpeg"
        ElseIf Len(FinalIDStr) = 3 Then
            FinalFilename = "0000" + FinalIDStr + "_0" + ".jpeg"
        ElseIf Len(FinalIDStr) = 4 Then
            FinalFilename = "000" + FinalIDStr + "_0" + ".jpeg"
        ElseIf Len(FinalIDStr) = 5 Then
            FinalFilename = "00" + FinalIDStr + "_0" + ".jpeg"
        ElseIf Len(FinalIDStr) = 6 Then
            FinalFilename = "0" + FinalIDStr + "_0" + ".jpeg"
        Else
            FinalFilename = FinalIDStr + "_0" + ".jpeg"
        End If
        Return FinalFilename
    End Function
    Private Sub tmpSkuPictureBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tmpSkuPictureBox.MouseClick
        ' Only the right button acts, opening the delete menu at the cursor; left and middle
        ' clicks do nothing.
        Select Case e.Button
            Case MouseButtons.Left
            Case MouseButtons.Right
                conMenuImageDelete.TopLevel = True
                conMenuImageDelete.Show(MousePosition.X, MousePosition.Y)
            Case MouseButtons.Middle
        End Select
    End Sub

    Private Sub conMenuImageDelete_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles conMenuImageDelete.ItemClicked
        If e.ClickedItem.Name = "ToolDelete" Then
            Dim PictureID As String = lblPID.Text
            ' No service call is made here. Only the form's picture id becomes 0, and the record
            ' changes when Save writes PictureIdTextBox.
            PictureIdTextBox.Text = 0
            tmpSkuPictureBox.Hide()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim doInsert As Boolean = False
        Dim validateError As Boolean = False
        ' All checks always run, so one click can show several messages before the save is skipped.
        If IsNumeric(DisplayOrderTextBox.Text) = False Then
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "Manufacturers", "lblm1", ""))
            validateError = True
        End If

        If Len(NameTextBox.Text) = 0 Then
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "Manufacturers", "lblm2", ""))
            validateError = True
        End If

        If IsNumeric(PageSizeTextBox.Text) = False Then
            MsgBox("Page size must be a number.")
            validateError = True
        End If

        If validateError = False Then
            ' A numeric lblPID means a loaded record, so it is updated; the blank value left by
            ' ClearFields leads to an insert.
            If IsNumeric(lblPID.Text) Then
                ' The stored record is fetched and its editable fields overwritten, so
                ' CreatedOnUtc keeps its original value.
                Dim t As Manufacturer = svcMan.GetDataByManIDForUpdate(lblPID.Text)
                doInsert = False
                With t
                    .Name = NameTextBox.Text
                    .Description = DescriptionTextBox.Text
                    .MetaDescription = MetaDescriptionTextBox.Text
                    .MetaKeywords = MetaKeywordsTextBox.Text
                    .MetaTitle = MetaTitleTextBox.Text
                    .AllowCustomersToSelectPageSize = AllowCustomersToSelectPageSizeCheckBox.Checked
                    ' DisplayOrder and PageSize have been checked as numeric above.
                    .DisplayOrder = DisplayOrderTextBox.Text
                    .PageSize = PageSizeTextBox.Text
                    .PageSizeOptions = PageSizeOptionsTextBox.Text
                    ' SelectedValue is the template Id through the ValueMember set in
                    ' BindManufacturerTemplate.
                    .ManufacturerTemplateId = manTemplateList.SelectedValue
                    .PriceRanges = PriceRangesTextBox.Text
                    .Published = PublishedCheckBox.Checked
                    .PictureId = PictureIdTextBox.Text
                    .UpdatedOnUtc = Date.UtcNow
                End With
                ' The URL record is written after the manufacturer update, inside its Try, keyed
                ' by the existing id and the current name.
                Try
                    svcMan.UpdateManufacturer(t)
                    Dim c As String = svcUrlRec.InsertOrUpdateUrlRecord(lblPID.Text, 0, "Manufacturer", NameTextBox.Text)
                    lblConfirm.Text = "Changes Were Saved Sucessfully"
                    ' Rebuilding the tree picks up any name change, and SetTreeview reselects the
                    ' node by lblPID.
                    SetTreeview()
                Catch ex As Exception
                    lblConfirm.Text = "Error - Message is " & ex.Message
                End Try
            Else
                Dim t As New Manufacturer
                With t
                    .Name = NameTextBox.Text
                    .Description = DescriptionTextBox.Text
                    .MetaDescription = MetaDescriptionTextBox.Text
                    .MetaKeywords = MetaKeywordsTextBox.Text
                    .MetaTitle = MetaTitleTextBox.Text
                    .ManufacturerTemplateId = manTemplateList.SelectedValue
                    .AllowCustomersToSelectPageSize = AllowCustomersToSelectPageSizeCheckBox.Checked
                    .DisplayOrder = DisplayOrderTextBox.Text
                    .PageSize = PageSizeTextBox.Text
                    .PageSizeOptions = PageSizeOptionsTextBox.Text
                    .PriceRanges = PriceRangesTextBox.Text
                    .Published = PublishedCheckBox.Checked
                    .PictureId = PictureIdTextBox.Text
                    .CreatedOnUtc = Date.UtcNow
                    .UpdatedOnUtc = Date.UtcNow
                End With
                doInsert = True
                Try
                    ' The returned id goes into lblPID, so the URL record and the tree selection
                    ' use it, and a second Save updates rather than inserting again.
                    lblPID.Text = svcMan.InsertManufacturer(t)
                    lblConfirm.Text = "Record Was Added Sucessfully"
                    Dim j As String = svcUrlRec.InsertOrUpdateUrlRecord(lblPID.Text, 0, "Manufacturer", NameTextBox.Text)
                    SetTreeview()
                Catch ex As Exception
                    lblConfirm.Text = "Error - Message is " & ex.Message
                End Try
            End If
        End If
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Only a loaded record can be deleted. On success ClearFields blanks lblPID, so the next
        ' Save inserts; if the service throws, the node and the fields stay.
        If IsNumeric(lblPID.Text) = True Then
            Try
                ' The node removed is the one whose Name is the manufacturer id in lblPID.
                svcMan.DeleteByManufacturerID(lblPID.Text)
                tvMan.Nodes.RemoveByKey(lblPID.Text)
                ClearFields()
            Catch ex As Exception
                lblConfirm.Text = "Error - Message is " & ex.Message
            End Try
        Else
            lblConfirm.Text = "Nothing to Delete.  Select a manufacturer."
        End If
    End Sub

    ''' <summary>
    ''' Resets the form to new-record defaults. The blank lblPID marks insert mode for Save and
    ''' makes Delete refuse.
    ''' </summary>
    Public Sub ClearFields()
        lblPID.Text = ""
        IdTextBox.Text = ""
        NameTextBox.Text = ""
        DescriptionTextBox.Text = ""
        MetaDescriptionTextBox.Text = ""
        MetaKeywordsTextBox.Text = ""
        MetaTitleTextBox.Text = ""
        ' Selects the second template in the bound list as the default.
        manTemplateList.SelectedIndex = 1
        AllowCustomersToSelectPageSizeCheckBox.Checked = False
        DisplayOrderTextBox.Text = 1
        PageSizeTextBox.Text = 10
        PageSizeOptionsTextBox.Text = "4, 2, 8, 12, 25, 50, 100"
        PriceRangesTextBox.Text = ""
        PublishedCheckBox.Checked = True
        SeNameTextBox.Text = ""
        PictureIdTextBox.Text = 0

        lblConfirm.Text = ""
        tmpSkuPictureBox.Visible = False
        ' Deselects the tree node so that no existing record appears to be in view.
        tvMan.SelectedNode = Nothing
    End Sub

    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        ' Starts a new manufacturer by clearing the form into insert mode.
        ClearFields()
    End Sub
End Class
