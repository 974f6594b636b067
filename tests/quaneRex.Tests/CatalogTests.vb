' Seeds categories, manufacturers and stores through the program's own services, then drives the
' maintenance and mapping screens with the Ui module's raised clicks and events, and checks both
' the database and the screens' trees. Drag builds a drop from At's node point and Find's lookup
' by id, so each tree test finds nodes by the id they are named with. xUnit makes a new instance
' for each test, so each test has its own tag and its own Dispose pass over the rows that carry
' it.
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports quaneRex
Imports QuaneRex.DAL

''' <summary>
''' The category, manufacturer and store screens and their mapping screens, opened directly (the
''' unlicensed trial) against the store database of the test config. Every name they create starts
''' with "cat" and a run tag; Dispose removes those rows and their mappings again.
''' </summary>
Public Class CatalogTests
    Implements IDisposable

    ''' <summary>
    ''' Guid "N" text is lower-case hex, so the tag is already lower case; a slug made by
    ''' lower-casing a tagged name therefore still starts with the tag, which Dispose relies on.
    ''' </summary>
    Private ReadOnly tag As String = "cat" & Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New()
        ' English, as the program's start sets it; the search drop-downs hold its texts.
        quaneRex.My.MyProject.Forms.frmMDI.LanguageCode = "1"
    End Sub

    ''' <summary>
    ''' EnsureVisible and DoEvents come first so Bounds is current. The point lies 3 pixels in from
    ''' the node's left edge, at half its height: bounds X=20, Y=36, Height=16 give (23, 44), in the
    ''' tree's client coordinates.
    ''' </summary>
    Private Shared Function At(n As TreeNode) As Point
        n.EnsureVisible()
        Application.DoEvents()
        Return New Point(n.Bounds.X + 3, n.Bounds.Y + n.Bounds.Height \ 2)
    End Function

    ' Drags the selected nodes of one tree as the user does: mouse down on the node (which selects
    ' it), then drop onto a node of the other tree.
    Private Shared Sub Drag(node As TreeNode, target As TreeNode)
        ' The cast is needed because SelectedNodes exists only on TreeViewMS; both trees in a drag
        ' are expected to be of that type.
        Dim src = CType(node.TreeView, TreeViewMS.TreeViewMS)
        Dim p = At(node)
        Raise(src, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
        ' Sets the selection to exactly this one node, whatever the mouse down left selected, so
        ' the drop carries only it.
        src.SelectedNodes = New ArrayList From {node}
        ' DragEventArgs X and Y are screen coordinates, as a real drop gives them, so the target
        ' node's client point is converted first.
        Dim s = target.TreeView.PointToScreen(At(target))
        Raise(target.TreeView, "OnDragDrop", New DragEventArgs(New DataObject(node), 0, s.X, s.Y, DragDropEffects.Move, DragDropEffects.Move))
    End Sub

    ''' <summary>
    ''' Nodes are keyed by the entity id as text; the search covers every level and yields Nothing
    ''' when no node has that key, which the delete tests assert.
    ''' </summary>
    Private Shared Function Find(tv As TreeView, id As Integer) As TreeNode
        Return tv.Nodes.Find(CStr(id), True).FirstOrDefault()
    End Function

    ''' <summary>
    ''' The default parent of 0 makes a top-level category, as the save test also types. The tagged
    ''' name lets Dispose find the row.
    ''' </summary>
    Private Function NewCategory(name As String, Optional parent As Integer = 0) As Integer
        Return New svcCategory.Nop_Category().InsertCategory(New Category With {.Name = tag & name, .ParentCategoryId = parent, .Published = True, .CreatedOnUtc = Now, .UpdatedOnUtc = Now})
    End Function

    ''' <summary>
    ''' Every call gives the same tagged name; only the returned id tells two of them apart.
    ''' </summary>
    Private Function NewManufacturer() As Integer
        Return New svcManufacturer().InsertManufacturer(New Manufacturer With {.Name = tag & "m", .Published = True, .CreatedOnUtc = Now, .UpdatedOnUtc = Now})
    End Function

    ' A product inside the trial's search window (the lowest ids), made when the store has none.
    Private Shared Function TrialProduct() As Product
        Using en As New nopEntities
            ' The filter runs after Take, so only non-deleted products among the 50 lowest ids
            ' qualify; if all 50 are deleted, a new product is made.
            Dim p = en.Products.OrderBy(Function(x) x.Id).Take(50).Where(Function(x) Not x.Deleted).FirstOrDefault()
            If p IsNot Nothing Then Return p
        End Using
        Dim np As New Product With {.Name = "catProduct", .Sku = "catProduct", .Published = True, .CreatedOnUtc = Now, .UpdatedOnUtc = Now}
        ' The insert returns the new id, which is copied onto the object so callers can use p.Id.
        np.Id = New svcProduct().InsertProductQuery(np)
        Return np
    End Function

    <Fact>
    Public Sub CategorySavesTopLevelThenSubcategoryWithParentAndUrlRecord()
        Dim f As New noP_Categories
        f.NameTextBox.Text = tag & "top"
        f.ParentCategoryIdTextBox.Text = "0"
        Click(f.btnSave)
        ' The first save puts the new id into lblPID; the second save's parent is typed from it.
        Dim top = CInt(f.lblPID.Text)
        Click(f.RadButton1)
        f.NameTextBox.Text = tag & "sub"
        f.ParentCategoryIdTextBox.Text = CStr(top)
        Click(f.btnSave)
        Dim subId = CInt(f.lblPID.Text)
        ' Tree nodes are named by id, so the sub's node hanging under a node named with top's id
        ' shows that the tree shows the parent link.
        Assert.Equal(CStr(top), Find(f.tvCat, subId).Parent.Name)
        Using en As New nopEntities
            Assert.Equal(top, en.Categories.Single(Function(c) c.Id = subId).ParentCategoryId)
            ' The slug is the lower-cased name; with a lower-case tag that is tag & "sub".
            Assert.Equal(tag.ToLower() & "sub", en.UrlRecords.Single(Function(u) u.EntityName = "Category" AndAlso u.EntityId = subId).Slug)
        End Using
        ' A label edited on the tree renames the category; one with "ID=" but no "(" is kept whole
        Raise(f.tvCat, "OnAfterLabelEdit", New NodeLabelEditEventArgs(Find(f.tvCat, subId), tag & "subID=1"))
        Assert.Equal(tag & "subID=1", New nopEntities().Categories.Single(Function(c) c.Id = subId).Name)
        f.Close()
    End Sub

    <Fact>
    Public Sub CategoryDeleteRemovesItsChildrenAndProductMappings()
        Dim top = NewCategory("top")
        NewCategory("c1", top)
        NewCategory("c2", top)
        Call New BAL.Category_Mappings().InsertProductCategoryMap(TrialProduct().Id, top, False, 1)
        Dim f As New noP_Categories
        Dim e As New TreeNodeMouseClickEventArgs(Find(f.tvCat, top), MouseButtons.Left, 1, 0, 0)
        ' Calls the form's private node-click handler directly with the top node, so that category
        ' is the one loaded when Delete runs.
        f.GetType().GetMethod("tvCat_NodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {f.tvCat, e})
        ' Delete first asks for confirmation; Yes lets it go ahead.
        Answer(Sub() Click(f.btnDelete), DialogResult.Yes)
        Using en As New nopEntities
            ' Both children c1 and c2 must be gone too, not only top.
            Assert.Empty(en.Categories.Where(Function(c) c.Id = top OrElse c.ParentCategoryId = top))
            Assert.Empty(en.Product_Category_Mapping.Where(Function(m) m.CategoryId = top))
        End Using
        Assert.Null(Find(f.tvCat, top))
        f.Close()
    End Sub

    <Fact>
    Public Sub CategoryImageDropStoresEveryDroppedFile()
        Dim files = {1, 2}.Select(Function(i)
                                      Dim file = Path.Combine(Path.GetTempPath(), tag & i & ".png")
                                      Call New Bitmap(2, 2).Save(file, Imaging.ImageFormat.Png)
                                      Return file
                                  End Function).ToArray()
        Dim f As New noP_Categories
        Dim before As Integer
        Using en As New nopEntities
            ' Max over a nullable id gives Nothing on an empty table, so before is 0 then and
            ' every new picture counts.
            before = en.Pictures.Max(Function(p) CType(p.Id, Integer?)).GetValueOrDefault()
        End Using
        Dim data As New DataObject(DataFormats.FileDrop, files)
        ' Both files go in one drop, so the handler must store each one, not just the first.
        Raise(f.txtAddImage, "OnDragDrop", New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Using en As New nopEntities
            Dim ids = en.Pictures.Where(Function(p) p.Id > before).Select(Function(p) p.Id).ToList()
            Assert.Equal(2, ids.Count)
            ' Of the two new pictures, the text box keeps the id of the later, higher one.
            Assert.Equal(CStr(ids.Max()), f.PictureIdTextBox.Text)
            For Each p In en.Pictures.Where(Function(x) x.Id > before).ToList()
                ' Both files hold the same blank 2×2 bitmap, so the first file's bytes must match
                ' every stored picture.
                Assert.Equal(File.ReadAllBytes(files(0)), p.PictureBinary)
                ' The pictures are removed here because Dispose matches only tagged names and
                ' slugs.
                en.DeleteObject(p)
            Next
            en.SaveChanges()
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub ManufacturerSaveWritesUrlRecordAndDeleteRemovesIt()
        Dim keep = NewManufacturer()
        Dim f As New frmMaintManufacturers
        f.Show()
        ' The form joins FormsCollection on Show and must leave it on Close, as checked at the
        ' end.
        Assert.Contains(f, FormsCollection.Forms.Cast(Of Object))
        f.NameTextBox.Text = tag & "Maker"
        Click(f.btnSave)
        Dim id = CInt(f.lblPID.Text)
        Using en As New nopEntities
            Assert.Equal(tag.ToLower() & "maker", en.UrlRecords.Single(Function(u) u.EntityName = "Manufacturer" AndAlso u.EntityId = id).Slug)
        End Using
        ' A right click loads the manufacturer without selecting its node.
        f.tvMan.SelectedNode = f.tvMan.Nodes(keep.ToString)
        ' The selected node is keep while the right click lands on id, so the Delete that follows
        ' proves the right-clicked manufacturer is the one loaded.
        Raise(f.tvMan, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(f.tvMan.Nodes(id.ToString), MouseButtons.Right, 1, 0, 0))
        Click(f.btnDelete)
        Using en As New nopEntities
            Assert.Empty(en.Manufacturers.Where(Function(m) m.Id = id))
        End Using
        Assert.Null(f.tvMan.Nodes(id.ToString))
        ' Only the deleted manufacturer's node leaves the tree; keep stays.
        Assert.NotNull(f.tvMan.Nodes(keep.ToString))
        f.Close()
        Assert.DoesNotContain(f, FormsCollection.Forms.Cast(Of Object))
    End Sub

    <Fact>
    Public Sub RenamedManufacturerShowsItsNewNameInTheTree()
        Dim id = NewManufacturer()
        Dim f As New frmMaintManufacturers
        f.Show()
        f.tvMan.SelectedNode = f.tvMan.Nodes(id.ToString)
        Raise(f.tvMan, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(f.tvMan.SelectedNode, MouseButtons.Left, 1, 0, 0))
        f.NameTextBox.Text = tag & "Renamed"
        Click(f.btnSave)
        ' The node text is name, "(ID=", the id, ")" and a trailing space: tag "cat1a2b3c4d" and
        ' id 42 give "cat1a2b3c4dRenamed (ID=42) ".
        Assert.Equal(tag & "Renamed (ID=" & id & ") ", f.tvMan.Nodes(id.ToString).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub StoreInsertUpdateAndDelete()
        Dim f As New frmMaintStores
        f.Show()
        f.NameTextBox.Text = tag & "Shop"
        Click(f.btnSave)
        ' The first save inserts and shows the new id; the second save, with the URL typed, must
        ' update that same row.
        Dim id = CInt(f.lblPID.Text)
        f.UrlTextBox.Text = "http://shop.example/"
        Click(f.btnSave)
        Using en As New nopEntities
            Assert.Equal("http://shop.example/", en.Stores.Single(Function(s) s.Id = id).Url)
        End Using
        Click(f.btnDelete)
        Using en As New nopEntities
            Assert.Empty(en.Stores.Where(Function(s) s.Id = id))
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub StoreDeleteWithNothingSelectedSaysSo()
        ' The form is neither shown nor given a selection, so Delete has no store to act on.
        Dim f As New frmMaintStores
        Click(f.btnDelete)
        Assert.Equal("Nothing to Delete.  Select a store.", f.lblConfirm.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub CategoryToStoreMapsSubtreeAndUnmapsIt()
        Dim top = NewCategory("top")
        Dim child = NewCategory("child", top)
        Dim store = New svcStores.svcStores().InsertStore(New Store With {.Name = tag & "Shop", .Url = "http://shop.example/"})
        Dim f As New frmCategoryStoreMapping
        f.Show()
        ' Dropping the top category on the store maps its child as well, hence the count of 2.
        Drag(Find(f.tvcat1, top), Find(f.tvStores, store))
        Using en As New nopEntities
            Assert.Equal(2, en.StoreMappings.Where(Function(m) m.StoreId = store AndAlso m.EntityName = "Category" AndAlso (m.EntityId = top OrElse m.EntityId = child)).Count())
            Assert.All(en.Categories.Where(Function(c) c.Id = top OrElse c.Id = child).ToList(), Sub(c) Assert.True(c.LimitedToStores))
        End Using
        ' The store's first child node is a mapped category; dropping it back on the category tree
        ' unmaps it.
        Drag(Find(f.tvStores, store).Nodes(0), Find(f.tvcat1, top))
        Using en As New nopEntities
            ' Every mapping of the store goes, including the child's, and both categories lose
            ' LimitedToStores.
            Assert.Empty(en.StoreMappings.Where(Function(m) m.StoreId = store))
            Assert.All(en.Categories.Where(Function(c) c.Id = top OrElse c.Id = child).ToList(), Sub(c) Assert.False(c.LimitedToStores))
        End Using
        Assert.Empty(Find(f.tvStores, store).Nodes.Cast(Of TreeNode))
        f.Close()
    End Sub

    <Fact>
    Public Sub ManufacturerToStoreMapsAndUnmaps()
        Dim man = NewManufacturer()
        Dim store = New svcStores.svcStores().InsertStore(New Store With {.Name = tag & "Shop", .Url = "http://shop.example/"})
        Dim f As New frmManufacturerStoreMapping
        f.Show()
        Drag(Find(f.tvman, man), Find(f.tvStores, store))
        Using en As New nopEntities
            Assert.Single(en.StoreMappings.Where(Function(m) m.StoreId = store AndAlso m.EntityName = "Manufacturer" AndAlso m.EntityId = man))
            Assert.True(en.Manufacturers.Single(Function(m) m.Id = man).LimitedToStores)
        End Using
        Drag(Find(f.tvStores, store).Nodes(0), Find(f.tvman, man))
        Using en As New nopEntities
            Assert.Empty(en.StoreMappings.Where(Function(m) m.StoreId = store))
            Assert.False(en.Manufacturers.Single(Function(m) m.Id = man).LimitedToStores)
        End Using
        ' A store node itself dropped on the manufacturers removes no mapping and throws nothing
        Drag(Find(f.tvman, man), Find(f.tvStores, store))
        ' After the first drag the manufacturer is mapped once again; this second drag moves the
        ' store node itself.
        Drag(Find(f.tvStores, store), Find(f.tvman, man))
        Using en As New nopEntities
            Assert.Single(en.StoreMappings.Where(Function(m) m.StoreId = store))
        End Using
        f.Close()
    End Sub

    <Fact>
    Public Sub ProductToCategoryMapShowsUnderItAndUnmapRemovesIt()
        Dim cat = NewCategory("pc")
        Dim p = TrialProduct()
        Dim f As New noP_MaintProductCategoryMapping
        f.Show()
        f.txtSearchBy.Text = p.Name
        Click(f.btnLoadProducts)
        ' The search by name lists p, and dragging its node onto the category maps the product to
        ' it.
        Drag(Find(f.tvProducts, p.Id), Find(f.tvcat1, cat))
        Assert.Single(New BAL.Category_Mappings().GetDataByProductIDCatID(p.Id, cat))
        f.cmbSearchBy.SelectedIndex = 3
        ' The criterion item whose Value is the category id narrows the next load to that
        ' category; the assert that follows expects p alone.
        f.cmbSearchCriteria.SelectedItem = f.cmbSearchCriteria.Items.Cast(Of ComboBoxItem).Single(Function(i) CStr(i.Value) = CStr(cat))
        Click(f.btnLoadProducts)
        Assert.Equal(CStr(p.Id), f.tvProducts.Nodes.Cast(Of TreeNode).Single().Name)
        ' Checking the box asks a question first; answered Yes, the existing mappings appear as
        ' product nodes under their categories.
        Answer(Sub() f.chkLoadExistingAssignments.Checked = True, DialogResult.Yes)
        Dim mapped = Find(f.tvcat1, cat).Nodes.Cast(Of TreeNode).Single()
        Assert.Equal(CStr(p.Id), mapped.Name)
        ' Dragging the mapped node back to the product tree unmaps it and removes the node from
        ' under the category.
        Drag(mapped, Find(f.tvProducts, p.Id))
        Assert.Empty(New BAL.Category_Mappings().GetDataByProductIDCatID(p.Id, cat))
        Assert.Empty(Find(f.tvcat1, cat).Nodes.Cast(Of TreeNode))
        ' A product dropped on a mapped product is mapped to that product's category.
        Drag(Find(f.tvProducts, p.Id), Find(f.tvcat1, cat))
        ' The second drop lands on the product node now under cat, which gives a second mapping to
        ' cat, not a mapping to a category with the product's id.
        Drag(Find(f.tvProducts, p.Id), Find(f.tvcat1, cat).Nodes(0))
        Assert.Equal(2, New BAL.Category_Mappings().GetDataByProductIDCatID(p.Id, cat).Count)
        Assert.Empty(New BAL.Category_Mappings().GetDataByProductIDCatID(p.Id, p.Id))
        f.Close()
    End Sub

    <Fact>
    Public Sub ProductToManufacturerMapsAndUnmaps()
        Dim man = NewManufacturer()
        Dim p = TrialProduct()
        Dim f As New noP_MaintProductManufacturerMapping
        f.Show()
        f.txtSearchBy.Text = p.Name
        Click(f.btnLoadProducts)
        ' On this screen tvcat1 lists manufacturers, so its nodes are found by manufacturer id.
        Drag(Find(f.tvProducts, p.Id), Find(f.tvcat1, man))
        Dim maps = New vwProductManufacturerMap().GetAllvwManufacturerMapsByManufacturerID(man)
        Assert.Equal(p.Id, maps.Single().ProductID)
        Drag(Find(f.tvcat1, man).Nodes(0), Find(f.tvProducts, p.Id))
        Assert.Empty(New vwProductManufacturerMap().GetAllvwManufacturerMapsByManufacturerID(man))
        Assert.Empty(Find(f.tvcat1, man).Nodes.Cast(Of TreeNode))
        f.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Using en As New nopEntities
            Dim cats = en.Categories.Where(Function(c) c.Name.StartsWith(tag)).ToList()
            Dim mans = en.Manufacturers.Where(Function(m) m.Name.StartsWith(tag)).ToList()
            Dim stores = en.Stores.Where(Function(s) s.Name.StartsWith(tag)).ToList()
            ' The ids are read before any delete, since the mapping queries below filter on them.
            Dim catIds = cats.Select(Function(c) c.Id).ToList(), manIds = mans.Select(Function(m) m.Id).ToList(), storeIds = stores.Select(Function(s) s.Id).ToList()
            Dim rows As New List(Of Object)
            rows.AddRange(cats) : rows.AddRange(mans) : rows.AddRange(stores)
            rows.AddRange(en.Product_Category_Mapping.Where(Function(m) catIds.Contains(m.CategoryId)).ToList())
            rows.AddRange(en.Product_Manufacturer_Mapping.Where(Function(m) manIds.Contains(m.ManufacturerId)).ToList())
            ' Store mappings are found by store id only, which covers both category and
            ' manufacturer mappings made to tagged stores.
            rows.AddRange(en.StoreMappings.Where(Function(m) storeIds.Contains(m.StoreId)).ToList())
            ' Slugs are lower-cased tagged names and the tag is lower case, so StartsWith(tag)
            ' finds each URL record the tests made.
            rows.AddRange(en.UrlRecords.Where(Function(u) u.Slug.StartsWith(tag)).ToList())
            ' All rows are marked first and saved in one SaveChanges, so one pass removes entities
            ' and mappings together.
            rows.ForEach(Sub(r) en.DeleteObject(r))
            en.SaveChanges()
        End Using
    End Sub
End Class
