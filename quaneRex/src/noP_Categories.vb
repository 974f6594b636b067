' Maintains a category hierarchy: it builds a tree of categories, loads the clicked category into
' edit controls, and saves, inserts or deletes categories together with their URL records,
' category mappings and picture. lblPID.Text is the shared state that ties the handlers together:
' clicking a node sets it to that category's id, SetTreeview reselects the node that matches it,
' and btnSave updates when it is numeric but inserts when it is blank. Dropped image files become
' picture rows that are stored either as bytes or as files under WebSiteImages, according to a
' setting read in the constructor. RenderImage shows the picture whose id is in PictureIdTextBox.
Imports QuaneRex.BAL


Public Class noP_Categories
    Inherits frmCommon
    Dim clsconn As New clsConnStrings
    Dim common As New clsCommon
    ''' <summary>
    ''' Shared right-click menu given to every node that SetTreeview, GetTreeChildren and the Add
    ''' Subcategory handler create. It is Nothing until ContextMenuSetup runs.
    ''' </summary>
    Dim docMenu As ContextMenuStrip
    Dim BAL_Categories As New Categories()
    Dim BAL_Category_Mappings As New Category_Mappings()
    ''' <summary>
    ''' False means picture bytes live in files under myImageDir, named by SetImageNameForVariant
    ''' from the picture id. True means the bytes live in PictureBinary. Both RenderImage and the
    ''' drag-drop handler branch on it.
    ''' </summary>
    Dim gblMediaStoreInDb As Boolean
    Dim svcProduct As New QuaneRex.DAL.svcProduct()
    Dim dal_categories As New QuaneRex.DAL.svcCategory.Nop_Category
    ''' <summary>
    ''' Ends in a backslash so that a picture file name can be appended directly.
    ''' </summary>
    Dim myImageDir As String = System.AppDomain.CurrentDomain.BaseDirectory & "WebSiteImages\"
    Dim svcUrlRec As New BAL.UrlRecord

    ''' <summary>
    ''' Order matters: ContextMenuSetup must run before SetTreeview so that nodes get a non-Nothing
    ''' docMenu. ClearFields then blanks lblPID and the selection, so the form opens ready to insert
    ''' a new category.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        lblConfirm.Text = ""

        ClsLanguages.SetLabels(Me)

        SplitPanel2.BackColor = Color.White

        'Launch the startup form as a background form
        frmLoading.StartPosition = FormStartPosition.CenterScreen
        frmLoading.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
        frmLoading.Show()
        frmLoading.lblStatus.Text = "Loading Categories"
        frmLoading.lblStatus.Refresh()

        'Add this form to the tabpageCollection
        FormsCollection.Forms.Add(Me)

        ContextMenuSetup()
        BindCategoryTemplate()
        SetTreeview()
        ClearFields()

        Try
            ' If the setting cannot be read or converted to Boolean, pictures are treated as
            ' stored in the database.
            gblMediaStoreInDb = common.GetSettings("Media.Images.StoreInDB")
        Catch ex As Exception
            gblMediaStoreInDb = True
        End Try
        frmLoading.Close()
    End Sub
    ''' <summary>
    ''' Loads the template rows into bsCategoryTemplate. It is called once, from the constructor.
    ''' </summary>
    Sub BindCategoryTemplate()
        Dim dalctemp As New DAL.svcCategory.Nop_Category
        bsCategoryTemplate.DataSource = dalctemp.GetCategoryTemplateData
    End Sub
    Sub ContextMenuSetup()
        '************************************************************************************************************
        'Purpose:   This procedure sets up the global context menu that applies to the general catgory tree
        '           The menu items are added to the Docmenu which is the rightclick object assigned to each category
        '           tree node in the SetTreeView function.
        '************************************************************************************************************

        docMenu = ContextMenuStrip1

        Dim menuItem, delItem As ToolStripMenuItem

        menuItem = New ToolStripMenuItem ' Create an add subcategory menu item
        menuItem.Text = "Add Subcategory"
        delItem = New ToolStripMenuItem ' Create a Delete menu items
        delItem.Text = "Delete"
        Dim ModItem As New ToolStripMenuItem

        ' ContextMenuStrip1_ItemClicked dispatches on these Text values, so changing "Add
        ' Subcategory" or "Delete" here breaks that handler.
        docMenu.Items.AddRange(New System.Windows.Forms.ToolStripMenuItem() {menuItem, delItem})

    End Sub
    ''' <summary>
    ''' Rebuilds the whole tree from the data layer. Each node's Text is "Name (ID=n) ", for example
    ''' "Boots (ID=12) ", and its Name is the id string. Other handlers parse or look up nodes by
    ''' both of these.
    ''' </summary>
    Sub SetTreeview()

        'Purpose:   This creates the categories treeview every time the form loads
        '           It does this by calling a recursive funtion called GetTreeChildren


        'clear out existing nodes
        'Very important code.  Must remove all nodes before adding, else we keep adding
        'the same nodes again and again

        tvCat.Nodes.Clear()

        Dim node As TreeNode

        For Each node In tvCat.Nodes
            node.Remove()
        Next

        'loop through Category table and select records with a ParentCategoryID of 0
        'these are the top level categories

        Dim tmpCatData As List(Of DAL.Category) = BAL_Categories.GetDataOrderByName()

        Dim tmpCatNode As TreeNode
        Dim newNode As TreeNode

        For Each c As DAL.Category In tmpCatData
            tmpCatNode = New TreeNode
            tmpCatNode.Text = String.Empty
            tmpCatNode.Text = c.Name & " (ID=" & CStr(c.Id) & ") "
            ' The node Name holds the category id. NodeMouseClick converts it to Integer, and the
            ' delete handler finds nodes by it.
            tmpCatNode.Name = c.Id

            'Associate the docmenu, set up earlier with this treeview

            tmpCatNode.ContextMenuStrip = docMenu
            tvCat.Nodes.Add(tmpCatNode)

            'a TreeNode variable will be used to pass the parent node
            '(i.e. the node to add child nodes to) to a function call to find the children
            newNode = tvCat.Nodes(tvCat.Nodes.Count - 1)

            ' Keeps the category whose id is in lblPID selected after a rebuild, for example after
            ' Save.
            If tmpCatNode.Name = lblPID.Text Then tvCat.SelectedNode = tmpCatNode
            GetTreeChildren(newNode, c.Id)

        Next

        tvCat.Refresh()

        Try
            ' SelectedNode is Nothing when no node matched lblPID. The resulting exception is
            ' ignored.
            tvCat.SelectedNode.EndEdit(True)
        Catch ex As Exception

        End Try
        ' Sorts every level alphabetically by node Text, replacing the order in which the data was
        ' returned.
        tvCat.Sort()
    End Sub
    ''' <summary>
    ''' Depth-first: for each child of carCatID it adds a node and recurses into that child, issuing
    ''' one query per category. The parent links must not form a cycle, or the recursion never ends.
    ''' </summary>
    Sub GetTreeChildren(ByVal curnode As TreeNode, ByVal carCatID As Integer)
        'this is a recursive function to find and render all child nodes
        Dim tmpCatData As List(Of DAL.Category) = BAL_Categories.GetDataOrderByParentID(carCatID)
        Dim newNode As TreeNode
        Dim C As DAL.Category
        For Each C In tmpCatData
            Dim tmpCatNode As New TreeNode
            ' Only nested nodes get this font. Top-level nodes keep the tree's default font.
            tmpCatNode.NodeFont = New Font("Arial", 8, FontStyle.Regular)
            tmpCatNode.Text = String.Empty
            tmpCatNode.Text = C.Name & " (ID=" & CStr(C.Id) & ") "

            tmpCatNode.Name = C.Id
            'add the context menu we set up earlier on FormLoad to this node
            tmpCatNode.ContextMenuStrip = docMenu
            curnode.Nodes.Add(tmpCatNode)
            newNode = curnode.Nodes(curnode.Nodes.Count - 1)

            If tmpCatNode.Name = lblPID.Text Then tvCat.SelectedNode = tmpCatNode
            GetTreeChildren(newNode, C.Id)
        Next

    End Sub
    ''' <summary>
    ''' If the query returns several rows, the label ends up with the last row's DisplayOrder. On
    ''' any error the label keeps its previous text.
    ''' </summary>
    Private Sub RefreshDisplayOrder(ByVal catid As Integer)

        'purpose - this function is called when loading the category tree.  Its purpose is to always populate
        '          the displayorder textbox from the database when a user clicks on a new category

        Dim tmpCatData As List(Of DAL.Category)

        Try
            tmpCatData = BAL_Categories.GetDataOrderByCatID(catid)
            For Each C In tmpCatData
                lblDBDisplayOrder.Text = C.DisplayOrder
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies every field of the clicked category into the edit controls and sets lblPID, which
    ''' turns a later Save into an update of this id. Name always holds a numeric id, so the Integer
    ''' conversion succeeds for tree nodes.
    ''' </summary>
    Private Sub tvCat_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvCat.NodeMouseClick
        'purpose -  when the user selects a category to edit in the treeview, load the categories fields on the left

        Dim CATid As Integer = e.Node.Name
        Dim CATParentid As Integer = e.Node.Name
        lblPID.Text = CATid
        Dim tmpCatData As List(Of DAL.Category)

        Dim dalCategory As New DAL.svcCategory.Nop_Category()

        tmpCatData = dalCategory.GetDataByCatID(CATid)

        Dim d As New DAL.Category()

        Dim cat As DAL.Category = BAL_Categories.GetDataByCatIDForUpdate(CATid)
        lblConfirm.Text = ""

        IdTextBox.Text = cat.Id
        NameTextBox.Text = cat.Name

        DescriptionTextBox.Text = cat.Description
        MetaDescriptionTextBox.Text = cat.MetaDescription
        MetaKeywordsTextBox.Text = cat.MetaKeywords
        MetaTitleTextBox.Text = cat.MetaTitle

        ' The list selects the entry whose value equals the category's template id.
        catTemplateList.SelectedValue = cat.CategoryTemplateId

        AllowCustomersToSelectPageSizeCheckBox.Checked = cat.AllowCustomersToSelectPageSize

        DisplayOrderTextBox.Text = cat.DisplayOrder
        PageSizeTextBox.Text = cat.PageSize
        PageSizeOptionsTextBox.Text = cat.PageSizeOptions
        ParentCategoryIdTextBox.Text = cat.ParentCategoryId
        PriceRangesTextBox.Text = cat.PriceRanges
        PublishedCheckBox.Checked = cat.Published
        ShowOnHomePageCheckBox.Checked = cat.ShowOnHomePage
        PictureIdTextBox.Text = cat.PictureId

        ' RenderImage reads PictureIdTextBox, so it must run after that box is filled above.
        RenderImage()

        For Each c As DAL.Category In tmpCatData

        Next
    End Sub

    ''' <summary>
    ''' Shows the picture named by PictureIdTextBox. The previous image is disposed first so that
    ''' its bitmap resources are released before a new one is assigned.
    ''' </summary>
    Sub RenderImage()
        tmpSkuPictureBox.Visible = False
        If tmpSkuPictureBox.Image IsNot Nothing Then
            Dim oldImage As System.Drawing.Image = tmpSkuPictureBox.Image
            tmpSkuPictureBox.Image = Nothing
            oldImage.Dispose()
        End If
        Dim pid As String = PictureIdTextBox.Text
        With tmpSkuPictureBox
            ' A fixed 108x81 box. Zoom scales the picture to fit while keeping its aspect ratio.
            .Size = New Size(108, 81)
            .SizeMode = PictureBoxSizeMode.Zoom
        End With
        'Dont display image if ID is Null, empty or 0
        If (pid.Trim <> "0") And pid.Trim <> "" Then

            tmpSkuPictureBox.Visible = True

            ' Each picture row found assigns the box in turn, so with several rows the last one is
            ' shown.
            Dim allpictures As List(Of DAL.Picture) = svcProduct.GetAllPictureDataByID(pid)

            tmpSkuPictureBox.Visible = False

            For Each d As DAL.Picture In allpictures
                If Not gblMediaStoreInDb Then
                    ' The file name comes from the picture id. For example, id 42 gives
                    ' "0000042_0.jpeg" inside myImageDir.
                    Dim tmpPictureFile As String = d.Id
                    tmpPictureFile = SetImageNameForVariant(tmpPictureFile)

                    Dim aimg As Bitmap = Nothing

                    ' A missing or unreadable file leaves aimg as Nothing, and the stored bytes
                    ' are shown instead when there are any.
                    Try
                        ' Copying into a new Bitmap inside Using lets the source file be closed
                        ' right away, so it is not kept locked while displayed.
                        Using src As New Bitmap(myImageDir & tmpPictureFile)
                            aimg = New Bitmap(src)
                        End Using
                    Catch ex As Exception
                    End Try
                    Try
                        ' The throw jumps to the Catch below, which decodes the stored bytes. A
                        ' missing file with no bytes falls through and leaves the box showing no
                        ' image.
                        If aimg Is Nothing AndAlso d.PictureBinary IsNot Nothing AndAlso d.PictureBinary.Length > 0 Then Throw New System.IO.FileNotFoundException(tmpPictureFile)
                        tmpSkuPictureBox.Image = aimg
                        aimg = Nothing
                        tmpSkuPictureBox.Visible = True
                    Catch ex As Exception
                        Dim StreamImage As New System.IO.MemoryStream(d.PictureBinary)
                        Dim myVariantImage As New System.Drawing.Bitmap(StreamImage)
                        tmpSkuPictureBox.Image = myVariantImage
                        tmpSkuPictureBox.Visible = True
                    End Try
                Else
                    ' The database branch decodes the bytes directly. Bytes that are not a valid
                    ' image make the Bitmap constructor throw, and nothing here catches it.
                    Dim StreamImage As New System.IO.MemoryStream(d.PictureBinary)
                    Dim myImage As New System.Drawing.Bitmap(StreamImage)
                    tmpSkuPictureBox.Image = myImage
                    tmpSkuPictureBox.Visible = True
                End If
            Next
        Else
            tmpSkuPictureBox.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Saves the edited label as the category name. Only Name changes in the database, and the node
    ''' keeps the typed text until the next SetTreeview.
    ''' </summary>
    Private Sub tvCat_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvCat.AfterLabelEdit
        '************************************************************************************************************
        'Purpose:   This procedure handles what happends when someone edits a node label right on the treeview
        '           We have lots of validations here because the users are trying to put in the category id
        '           in the subsequent update
        '************************************************************************************************************

        Dim newlabel As String

        Try
            ' e.Label is Nothing when the edit ends without a change. Trim then throws, newlabel
            ' stays Nothing, and nothing is saved.
            newlabel = e.Label.Trim
        Catch ex As Exception
        End Try

        If Not newlabel Is Nothing Then
            Dim tmpNode As System.Windows.Forms.TreeNode
            tmpNode = e.Node
            Dim CatID As Integer
            CatID = e.Node.Name
            Dim CatName As String
            Dim NearestIDPosition, FarthestIDPosition, tmpInt As Integer
            CatName = newlabel
            NearestIDPosition = 0
            FarthestIDPosition = 0
            tmpInt = 0
            ' If the user left the "(ID=n)" suffix in the label, only the text before the last "("
            ' is kept, so "Boots (ID=12) " becomes "Boots ". A label without "(" is kept whole.
            NearestIDPosition = InStr(CatName, "ID=")
            If NearestIDPosition > 0 And InStrRev(CatName, "(") > 0 Then
                FarthestIDPosition = InStrRev(CatName, "(")
                CatName = Mid(CatName, 1, FarthestIDPosition - 1)
            End If

            Try

                ' Reloads the full row so that only Name changes when the category is written
                ' back.
                Dim c As DAL.Category = BAL_Categories.GetDataByCatIDForUpdate(CatID)
                c.Name = CatName.Trim()
                BAL_Categories.UpdateCategory(c)
                tvCat.Refresh()
            Catch ex As Exception
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "Categories1", "") & ex.Message)
            End Try
        End If

        Try
            ' Ends any edit still open on the selected node. A Nothing selection is ignored.
            tvCat.SelectedNode.EndEdit(True)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        SetTreeview()
    End Sub
    ''' <summary>
    ''' Reads the id back from the node text rather than from Name, and copies it into lblPID.
    ''' </summary>
    Private Sub tvCat_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'Purpose:  this subroutine occurs before the AfterNode expand occurs.  Its purpose is to refresh the displayorder
        'textbox in case the treeview is rearranged and the user is in the product add screen
        Dim p As New Point(e.X, e.Y)
        tvCat.SelectedNode = tvCat.GetNodeAt(p)

        ' For "Boots (ID=12) ", "ID=" starts at position 8, so the slice starts at 11 and yields
        ' "12) ". The Replace below then leaves "12 ".
        Dim curbvin As String = Mid(tvCat.SelectedNode.Text, InStr(tvCat.SelectedNode.Text, "ID=") + 3, Len(tvCat.SelectedNode.Text) - 2)
        curbvin = Replace(curbvin, ")", "")
        RefreshDisplayOrder(curbvin)

        lblPID.Text = curbvin
    End Sub


    ''' <summary>
    ''' Handles the per-node menu. The parent id comes from lblPID, which NodeMouseClick sets for
    ''' the clicked node, while the new child node goes under tvCat.SelectedNode.
    ''' </summary>
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        Dim ClickedNodeText As String
        ClickedNodeText = e.ClickedItem.Text
        Dim PotentialParentID As Integer
        ' A blank lblPID, meaning nothing is selected, fails this Integer conversion.
        PotentialParentID = lblPID.Text
        Dim ClickedNode As TreeNode = tvCat.SelectedNode
        Dim SubOrderLocation = 0
        If ClickedNodeText = "Add Subcategory" Then


            Try
                ' InsertCategory returns the new category's id, which becomes the node's Name and
                ' appears in its "(ID=n)" text.
                SubOrderLocation = BAL_Categories.InsertCategory("New Category", vbFalse, "", "3", "", "", "", "", PotentialParentID, "0", "10", "", vbTrue, vbFalse, "0", Now(), Now())
            Catch ex As Exception
                MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "Categories2", "") & ex.Message)
            End Try
            Try

                Dim NewNode As New TreeNode

                NewNode.Text = String.Empty
                ' Same text format as SetTreeview, so the label-edit and mouse-down parsing also
                ' work on this node.
                NewNode.Text = "New Category" & " (ID=" & CStr(SubOrderLocation) & ") "
                NewNode.Name = SubOrderLocation
                NewNode.ContextMenuStrip = docMenu
                Try
                    ClickedNode.Nodes.Add(NewNode)
                Catch ex As Exception
                    MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "Categories3", "") & ex.Message)
                End Try
            Catch ex As Exception
            End Try

        ElseIf ClickedNodeText = "Delete" Then

            ' Only Yes deletes. No and Cancel leave everything unchanged.
            Dim answer As DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "Categories4", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)

            If answer = Windows.Forms.DialogResult.Yes Then

                Try
                    ' The three deletes each have their own Try, so a failure in one step does not
                    ' stop the next. Rows linked by parent id go first, then the mappings, then
                    ' the category itself.
                    BAL_Categories.DeleteByParentCategoryID(lblPID.Text)
                Catch ex As Exception
                End Try

                Try
                    BAL_Category_Mappings.DeleteByCategoryID(lblPID.Text)
                Catch ex As Exception
                End Try

                Try
                    BAL_Categories.DeleteByCategoryID(lblPID.Text)
                Catch ex As Exception
                End Try

                ' searchAllChildren is True, so every node at any depth whose Name equals the id
                ' is removed without rebuilding the tree.
                For Each n As TreeNode In tvCat.Nodes.Find(lblPID.Text, True)
                    n.Remove()
                Next
                ClearFields()
            ElseIf ClickedNodeText = "Rename" Then
                tvCat.SelectedNode.BeginEdit()
            End If

        End If

    End Sub
    ''' <summary>
    ''' Handles the tree-wide menu. The one item it handles inserts a category with parent "0",
    ''' meaning it has no parent.
    ''' </summary>
    Private Sub ConTreeViewGlobal_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ConTreeViewGlobal.ItemClicked
        Dim ClickedNodeText As String
        ClickedNodeText = e.ClickedItem.Text
        Dim SubOrderLocation = 0
        If ClickedNodeText = "Add Top Level Category" Then

            'Create a new Category in Nopcommerce
            Try
                SubOrderLocation = BAL_Categories.InsertCategory("New Category", vbFalse, "", "3", "", "", "", "", "0", "0", "10", "", vbTrue, vbFalse, "0", Now(), Now())
            Catch ex As Exception
                MessageBox.Show("Could not create the category.  Error is " & ex.Message)
            End Try

            ' A result of 0 means the insert failed or was not attempted, so no node is created.
            If SubOrderLocation > 0 Then
                ' Now create a new node in the treeview
                Try

                    Dim NewNode As New TreeNode

                    NewNode.Text = String.Empty
                    NewNode.Text = "New Category" & " (ID=" & CStr(SubOrderLocation) & ") "
                    NewNode.Name = SubOrderLocation
                    Try
                        tvCat.Nodes.Add(NewNode)
                    Catch ex As Exception
                        MessageBox.Show("Could not show the new category.  Error is " & ex.Message)
                    End Try
                Catch ex As Exception
                End Try
                ' The rebuild replaces the node added above with one that carries docMenu and sits
                ' in its sorted position.
                SetTreeview()
            End If

        End If
        Try
            tvCat.SelectedNode.EndEdit(True)
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' For each dropped file, all its bytes are read, a picture row is inserted, and the new id
    ''' goes into PictureIdTextBox. The category row only receives that id when Save writes
    ''' PictureId. With several files, the last id wins.
    ''' </summary>
    Private Sub txtAddImage_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddImage.DragDrop

        Dim tmpPictureID As String = PictureIdTextBox.Text
        Dim catID As String = lblPID.Text
        If (e.Data.GetDataPresent(DataFormats.FileDrop)) Then
            Dim myFiles() As String = e.Data.GetData(DataFormats.FileDrop)
            For i As Integer = 1 To myFiles.Length
                Dim sr_Stream As New System.IO.FileStream(myFiles(i - 1), System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
                ' The upper bound is Length - 1, so the array holds exactly Length bytes.
                Dim imageByteArray(sr_Stream.Length - 1) As Byte
                sr_Stream.Read(imageByteArray, 0, sr_Stream.Length)
                sr_Stream.Close()
                Dim NewPictureID As Integer = 0

                Try
                    If Not gblMediaStoreInDb Then
                        ' An empty byte array goes into the row. The real bytes go to the file
                        ' named from the new id, for example 42 becomes "0000042_0.jpeg", which is
                        ' the name RenderImage looks for.
                        Dim myArr(-1) As Byte
                        Try


                            Dim p As New DAL.Picture

                            p.PictureBinary = myArr
                            ' The MIME type is always recorded as JPEG, whatever the dropped file
                            ' actually contains.
                            p.MimeType = "image/jpeg"
                            p.IsNew = False
                            ' If the insert or the file write fails, the error goes to the outer
                            ' Catch, which shows it.
                            NewPictureID = svcProduct.InsertPicture(p)
                            Dim writeStream As New System.IO.FileStream(myImageDir & SetImageNameForVariant(NewPictureID), System.IO.FileMode.Create, System.IO.FileAccess.Write)
                            writeStream.Write(imageByteArray, 0, imageByteArray.Length)
                            writeStream.Flush()
                            writeStream.Close()


                        Catch ex As Exception
                            Throw
                        End Try
                    Else

                        Dim p As New DAL.Picture

                        p.PictureBinary = imageByteArray
                        p.MimeType = "image/jpeg"
                        p.IsNew = False
                        NewPictureID = svcProduct.InsertPicture(p)

                    End If

                    PictureIdTextBox.Text = NewPictureID

                    Dim k As Integer = 0
                    RenderImage()
                Catch ex As Exception
                    lblConfirm.Text = "Error - Message is " & ex.Message
                End Try

            Next
        End If

    End Sub
    ''' <summary>
    ''' Copy is offered for any dragged data. DragDrop acts only when file names are present.
    ''' </summary>
    Private Sub txtAddImage_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddImage.DragEnter
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub txtAddImage_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtAddImage.DragOver
        e.Effect = DragDropEffects.Copy
    End Sub
    ''' <summary>
    ''' Delegates to SetImageName. There is no As clause, so the result is returned as Object.
    ''' </summary>
    Function SetImageNameForVariant(ByVal f As String)
        'Purpose - Nop assigns a file name for every image saved.  Given this filename, this function turns 
        'it into nopcommerce's 7 digit + suffix (_0.jpeg) format.

        Dim c As Object = SetImageName(f)
        Return c

    End Function
    ''' <summary>
    ''' Left-pads the id with zeros to 7 characters and appends "_0.jpeg". For example, "42" becomes
    ''' "0000042_0.jpeg". Ids of 7 or more characters are kept as they are.
    ''' </summary>
    Function SetImageName(ByVal f As String)

        If Len(f) = 1 Then
            Return "000000" & f & "_0.jpeg"
        ElseIf Len(f) = 2 Then
            Return "00000" & f & "_0.jpeg"
        ElseIf Len(f) = 3 Then
            Return "0000" & f & "_0.jpeg"
        ElseIf Len(f) = 4 Then
            Return "000" & f & "_0.jpeg"
        ElseIf Len(f) = 5 Then
            Return "00" & f & "_0.jpeg"
        ElseIf Len(f) = 6 Then
            Return "0" & f & "_0.jpeg"
        Else
            Return f & "_0.jpeg"

        End If

    End Function
    Private Sub tmpSkuPictureBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tmpSkuPictureBox.MouseClick
        'Purpose: This subroutine is attached to the SKU Picture box.  It is attached to the context menu object

        Select Case e.Button
            Case MouseButtons.Left
            Case MouseButtons.Middle
            ' Only the right button does something: it opens the image menu at the cursor's screen
            ' position.
            Case MouseButtons.Right
                conMenuImageDelete.TopLevel = True

                conMenuImageDelete.Show(Control.MousePosition.X, Control.MousePosition.Y)
        End Select

    End Sub

    ''' <summary>
    ''' Matches on the item's Name, not its Text.
    ''' </summary>
    Private Sub conMenuImageDelete_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles conMenuImageDelete.ItemClicked
        'Purpose:  Handles when the user wants to delete or refresh an image on a CAT

        Dim tmpName As String = e.ClickedItem.Name

        If tmpName = "ToolDelete" Then
            Dim catid As String = lblPID.Text
            ' Only clears the id on the form. The category keeps its picture until Save writes
            ' PictureId 0.
            PictureIdTextBox.Text = 0
            tmpSkuPictureBox.Hide()

        End If

    End Sub

    ''' <summary>
    ''' Every check runs and shows its own message, so several errors can appear before the save is
    ''' refused.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim validationErrorOccurred As Boolean = False

        If (Not IsNumeric(ParentCategoryIdTextBox.Text)) Then
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "Categories", "lblm1", ""))
            validationErrorOccurred = True
        End If
        If (Not IsNumeric(DisplayOrderTextBox.Text)) Then
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "Categories", "lblm2", ""))
            validationErrorOccurred = True
        End If

        If Len(NameTextBox.Text) = 0 Then
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "Categories", "lblm3", ""))

            validationErrorOccurred = True
        End If

        If IsNumeric(PageSizeTextBox.Text) = False Then
            MsgBox("Page size must be a number.")
            validationErrorOccurred = True
        End If

        If (validationErrorOccurred = False) Then

            ' A numeric lblPID updates that category. A blank lblPID, as left by ClearFields,
            ' inserts a new one.
            If (IsNumeric(lblPID.Text)) Then

                Dim c As DAL.Category = BAL_Categories.GetDataByCatIDForUpdate(lblPID.Text)

                Dim newSEName As String
                Dim validtiygbl As Boolean = False
                Dim urlRecordService As New BAL.UrlRecord
                ' The URL record is written after the update, inside its Try.

                c.Name = NameTextBox.Text
                c.Description = DescriptionTextBox.Text
                c.MetaDescription = MetaDescriptionTextBox.Text
                c.MetaKeywords = MetaKeywordsTextBox.Text

                c.MetaTitle = MetaTitleTextBox.Text
                c.CategoryTemplateId = catTemplateList.SelectedValue

                c.AllowCustomersToSelectPageSize = AllowCustomersToSelectPageSizeCheckBox.Checked
                ' These text-to-number conversions rely on the IsNumeric checks above.
                ' PageSizeOptions and PriceRanges are stored as free text.
                c.DisplayOrder = DisplayOrderTextBox.Text
                c.PageSize = PageSizeTextBox.Text
                c.PageSizeOptions = PageSizeOptionsTextBox.Text
                c.ParentCategoryId = ParentCategoryIdTextBox.Text
                c.PriceRanges = PriceRangesTextBox.Text
                c.Published = PublishedCheckBox.Checked

                c.ShowOnHomePage = ShowOnHomePageCheckBox.Checked


                c.PictureId = PictureIdTextBox.Text

                c.UpdatedOnUtc = Date.UtcNow

                ' Recomputed from the data on every update, whereas the insert branch sets it to
                ' False.
                c.HasDiscountsApplied = dal_categories.DetermineIfCategoryHasDiscountsApplied(lblPID.Text)

                Try
                    BAL_Categories.UpdateCategory(c)
                    ' Writes the URL record for this category id, with 0 as the second argument
                    ' and the entity name "Category", from the new name. The returned value is not
                    ' used.
                    newSEName = urlRecordService.InsertOrUpdateUrlRecord(lblPID.Text, 0, "Category", NameTextBox.Text)
                    lblConfirm.Text = "Changes Were Saved Sucessfully"

                    SetTreeview()
                Catch ex As Exception
                    lblConfirm.Text = "Error - Message is " & ex.Message
                End Try
            Else

                Dim c As New DAL.Category

                c.Name = NameTextBox.Text
                c.Description = DescriptionTextBox.Text
                c.MetaDescription = MetaDescriptionTextBox.Text
                c.MetaKeywords = MetaKeywordsTextBox.Text

                c.MetaTitle = MetaTitleTextBox.Text
                c.CategoryTemplateId = catTemplateList.SelectedValue

                c.AllowCustomersToSelectPageSize = AllowCustomersToSelectPageSizeCheckBox.Checked
                c.DisplayOrder = DisplayOrderTextBox.Text
                c.PageSize = PageSizeTextBox.Text
                c.PageSizeOptions = PageSizeOptionsTextBox.Text
                c.ParentCategoryId = ParentCategoryIdTextBox.Text
                c.PriceRanges = PriceRangesTextBox.Text
                c.Published = PublishedCheckBox.Checked

                c.ShowOnHomePage = ShowOnHomePageCheckBox.Checked


                c.PictureId = PictureIdTextBox.Text

                c.CreatedOnUtc = Date.UtcNow
                c.UpdatedOnUtc = Date.UtcNow
                Dim blnInsert As Boolean = True
                c.HasDiscountsApplied = False

                Try

                    ' Storing the new id in lblPID makes a second Save update this row instead of
                    ' inserting another, and lets SetTreeview select the new node.
                    lblPID.Text = dal_categories.InsertCategory(c)

                    Dim newSEName As String
                    newSEName = svcUrlRec.InsertOrUpdateUrlRecord(lblPID.Text, 0, "Category", NameTextBox.Text)

                    lblConfirm.Text = "Record Was Added Sucessfully"

                    SetTreeview()
                Catch ex As Exception
                    lblConfirm.Text = "Error - Message is " & ex.Message
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Runs the same three independent deletes as the context menu, then rebuilds the tree. The
    ''' outer Catch only sees errors from SetTreeview or ClearFields.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim answer As DialogResult = MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "Categories4", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)

        If answer = Windows.Forms.DialogResult.Yes Then

            If (IsNumeric(lblPID.Text)) Then
                Try

                    Try
                        BAL_Categories.DeleteByParentCategoryID(lblPID.Text)

                    Catch ex As Exception
                    End Try

                    Try
                        BAL_Category_Mappings.DeleteByCategoryID(lblPID.Text)

                    Catch ex As Exception
                    End Try

                    Try
                        BAL_Categories.DeleteByCategoryID(lblPID.Text)
                    Catch ex As Exception
                    End Try

                    SetTreeview()

                    ClearFields()
                Catch ex As Exception
                    lblConfirm.Text = "Error - Message is " & ex.Message
                End Try

            Else
                lblConfirm.Text = "Nothing to Delete.  Select a category"
            End If


        End If
    End Sub


    ''' <summary>
    ''' Resets the form to new-category defaults. Because it blanks lblPID and the selection, the
    ''' next Save inserts.
    ''' </summary>
    Sub ClearFields()
        lblPID.Text = ""
        IdTextBox.Text = ""
        NameTextBox.Text = ""
        DescriptionTextBox.Text = ""
        MetaDescriptionTextBox.Text = ""
        MetaKeywordsTextBox.Text = ""
        MetaTitleTextBox.Text = ""
        ' Index 1 is the second template, so the list needs at least two entries.
        catTemplateList.SelectedIndex = 1
        AllowCustomersToSelectPageSizeCheckBox.Checked = False
        DisplayOrderTextBox.Text = 1
        PageSizeTextBox.Text = 10
        PageSizeOptionsTextBox.Text = "4, 2, 8, 12, 25, 50, 100"
        ParentCategoryIdTextBox.Text = ""
        PriceRangesTextBox.Text = ""
        PublishedCheckBox.Checked = True
        SeNameTextBox.Text = ""
        ShowOnHomePageCheckBox.Checked = False
        ' A PictureId of 0 makes RenderImage hide the picture box.
        PictureIdTextBox.Text = 0
        lblConfirm.Text = ""

        tmpSkuPictureBox.Visible = False
        tvCat.SelectedNode = Nothing

    End Sub

    ''' <summary>
    ''' Starts a new category entry by clearing the form.
    ''' </summary>
    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click

        ClearFields()
    End Sub

    Private Sub IdLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub SplitPanel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SplitPanel2.Click

    End Sub
End Class
