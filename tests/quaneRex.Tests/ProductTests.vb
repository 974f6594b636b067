' Exercises the product screens end to end against the store database: Quick Entry, Images,
' Related Products, Cross Sells and Bulk Edit are opened as real forms and driven through their
' controls, and each result is read back through svcProduct, the BAL classes or a fresh
' nopEntities context. Helpers build the inputs the screens expect: a temporary PNG file, a
' file-drop or tree-node drag event, and a product or category row with a unique name. Each test
' creates its own rows under a random Guid-based name, so searches only find that test's data. The
' rows are removed in a Finally block, so a failed assertion still leaves the store as it was.
Imports System.Windows.Forms
Imports quaneRex
Imports QuaneRex.DAL

' Product screens (Quick Entry, Bulk Edit, images, related products, cross sells) behind the licence
' check: no QuaneRex.lic, so the program runs as an unlicensed trial.
Public Class ProductTests

    ' The screens read the language through the main window; Quick Entry's searches need the
    ' category list its constructor loads on another thread, so tests load it first (LoadGlobalCatTable).
    Public Sub New()
        ' frmMDI here is the shared default instance, so the language code set by one test stays
        ' set for every later test in the run.
        quaneRex.My.MyProject.Forms.frmMDI.LanguageCode = "1"
    End Sub

    Private Shared Function NewImage() As String
        ' A fresh Guid name in the temp folder keeps each test's picture file apart from the
        ' others; the 8x6 size only needs to give a valid, non-empty PNG.
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".png")
        Using bm As New Drawing.Bitmap(8, 6)
            bm.Save(path, Drawing.Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    ' Raises the control's DragDrop event as a file dropped from the desktop does.
    Private Shared Sub DropFile(ctl As Control, path As String)
        ' The event carries the path as a one-element FileDrop array, like an Explorer drop; the
        ' coordinates are zero because only the data is read.
        Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {path}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
        Raise(ctl, "OnDragDrop", e)
    End Sub

    ' Drops a tree node on the node under it in the target tree, as a drag with the mouse does.
    Private Shared Sub DragNode(node As TreeNode, target As TreeNode)
        ' DragEventArgs coordinates are screen coordinates, so a point two pixels inside the
        ' target node's bounds is converted with PointToScreen, letting the tree find the node
        ' under the drop.
        Dim p As Drawing.Point = target.TreeView.PointToScreen(New Drawing.Point(target.Bounds.X + 2, target.Bounds.Y + 2))
        Dim e As New DragEventArgs(New DataObject(node), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move)
        Raise(target.TreeView, "OnDragDrop", e)
    End Sub

    Private Shared Function NewProduct(name As String) As Integer
        ' Returns the new product's id, which the tests use to read the product back and to delete
        ' it afterwards.
        Return New svcProduct().InsertProductQuery(New Product With {.Name = name, .CreatedOnUtc = Now, .UpdatedOnUtc = Now, .Published = True})
    End Function

    Private Shared Function NewCategory() As Integer
        ' The six hex characters make the category name unique, so the Quick Entry category list
        ' can be searched for it by its "(Id=…)" suffix.
        Return New QuaneRex.BAL.Categories().InsertCategory("Cat " & Guid.NewGuid().ToString("N").Substring(0, 6), False, "", 1, "", "", "", "", 0, 0, 4, "", True, False, 1, Now, Now)
    End Function

    <Fact>
    Public Sub QuickEntryInsertsUpdatesAndDeletesProductWithCategoryPictureAndUrl()
        Dim catId As Integer = NewCategory()
        Dim name As String = "Quick " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim pid As Integer
        ' A specification attribute of its own gives gvspecs a row this test can find by the
        ' attribute's id.
        Dim en As New nopEntities
        Dim spec As New SpecificationAttribute With {.Name = name}
        en.SpecificationAttributes.AddObject(spec)
        en.SaveChanges()
        Try
            Using f As New noP_MaintProductsQuickEntry()
                f.Show()
                f.NameTextBox1.Text = name
                f.PriceTextBox.Text = "12.5"
                f.gblFullDescription = "<p>Long text</p>"
                f.btnProductSubmit.PerformClick()
                pid = CInt(f.hdnProductID.Text)
                ' The slug is the name lower-cased with spaces turned into hyphens, e.g. "Quick
                ' 3f9a0c1d" gives "quick-3f9a0c1d".
                Assert.Equal(name.ToLower.Replace(" ", "-"), New svcProduct().GetSlugByEntID_EntName_Language(pid, 0, "Product"))

                ' Specifications: a value cleared again is left out, a filled one is mapped.
                Dim specValue = Function() f.gvspecs.Rows.First(Function(r) CStr(r.Cells("SpecificationAttributeId").Value) = CStr(spec.Id)).Cells("SpecificationAttributeOptionName")
                specValue().Value = Nothing
                Assert.Equal("OK", f.DoSave())
                specValue().Value = "Red"
                Assert.Equal("OK", f.DoSave())
                ' Single also proves the first save, with the value cleared, created no option;
                ' only the "Red" save added one.
                Dim opt = New nopEntities().SpecificationAttributeOptions.Single(Function(o) o.SpecificationAttributeId = spec.Id)
                Assert.Equal("Red", opt.Name)
                ' The mapping is read through the test's own context en so its DisplayOrder can be
                ' changed and saved there.
                Dim map = en.Product_SpecificationAttribute_Mapping.Single(Function(m) m.ProductId = pid AndAlso m.SpecificationAttributeOptionId = opt.Id)
                ' A save with the value unchanged keeps the mapping and its settings
                map.DisplayOrder = 5
                en.SaveChanges()
                Assert.Equal("OK", f.DoSave())
                ' A new context reads the row from the database instead of en's cached entity, so
                ' a save that replaced the mapping would show up here.
                Assert.Equal(5, New nopEntities().Product_SpecificationAttribute_Mapping.Single(Function(m) m.Id = map.Id).DisplayOrder)

                f.LoadGlobalCatTable()
                f.pg.SelectedPage = f.pgCat
                ' First throws if the new category is missing from the list; the mapping is
                ' asserted straight after the check, with no submit, so checking the item writes
                ' it.
                f.listCat.SetItemChecked(Enumerable.Range(0, f.listCat.Items.Count).First(Function(i) f.listCat.Items(i).ToString.EndsWith("(Id=" & catId & ")")), True)
                Assert.Single(New QuaneRex.BAL.Category_Mappings().GetDataByProductIDCatID(pid, catId))

                Dim image As String = NewImage()
                DropFile(f.txtAddproductImage, image)
                Assert.Equal(1, f.lcPic.Items.Count)
                ' The stored picture must match the dropped file byte for byte.
                Assert.Equal(IO.File.ReadAllBytes(image), New svcProduct().GetAllProductPictureDataByProductID(pid).Single.PictureBinary)

                ' Clear leaves blank specifications for the next product
                f.btnProductClear.PerformClick()
                Assert.Equal("", specValue().Value)
            End Using

            ' A second form proves the product, its picture and its description come back from the
            ' database through a search and are not just held in the first form.
            Using f As New noP_MaintProductsQuickEntry()
                f.Show()
                f.LoadGlobalCatTable()
                f.txtSearchBy.Text = name
                f.btnGetProducts.PerformClick()
                Assert.Equal(name, f.NameTextBox1.Text)
                Assert.Equal(1, f.lcPic.Items.Count)
                ' Delete Picture with no picture chosen leaves the list as it is
                f.ProductPictureIDTextbox.Text = ""
                f.btnDeletePicture.PerformClick()
                Assert.Equal(1, f.lcPic.Items.Count)
                f.PriceTextBox.Text = "20"
                ' These optional numeric boxes are blanked to check that a submit with them empty
                ' raises no message box.
                f.txtOverrideGiftCardAmt.Text = ""
                f.txtParentProductid.Text = ""
                f.txtBasePrice.Text = ""
                f.txtMaxDownloads.Text = ""
                Assert.Equal("", Answer(Sub() f.btnProductSubmit.PerformClick()))
                Dim saved As Product = New svcProduct().GetProductDataByProductID(pid).Single
                Assert.Equal(20D, saved.Price)
                ' The second form never set the full description, so this text can only come from
                ' the save in the first form.
                Assert.Equal("<p>Long text</p>", saved.FullDescription)
                Assert.Equal(name.ToLower.Replace(" ", "-"), f.txtSEOName.Text)

                f.btnproductdelete.PerformClick()
                Assert.Empty(New svcProduct().GetProductDataByProductID(pid))
            End Using
        Finally
            Call New QuaneRex.BAL.Categories().DeleteByCategoryID(catId)
            ' Options reference the attribute, so they are deleted before it in the same
            ' SaveChanges.
            For Each o In en.SpecificationAttributeOptions.Where(Function(x) x.SpecificationAttributeId = spec.Id).ToList()
                en.SpecificationAttributeOptions.DeleteObject(o)
            Next
            en.SpecificationAttributes.DeleteObject(spec)
            en.SaveChanges()
        End Try
    End Sub

    <Fact>
    Public Sub QuickEntryRefusesInsertAtUnlicensedLimit()
        Dim svc As New svcProduct
        Dim fillers As New List(Of Integer)
        Try
            ' Filler products are added until the store holds at least 100, the count at which
            ' this test expects an unlicensed insert to be refused.
            While svc.CountAllProducts() < 100
                fillers.Add(NewProduct("Limit filler"))
            End While
            Dim before As Integer = svc.CountAllProducts()
            Using f As New noP_MaintProductsQuickEntry()
                f.Show()
                f.NameTextBox1.Text = "Over the limit"
                ' The refusal's message box is answered so the click does not block the test.
                Answer(Sub() f.btnProductSubmit.PerformClick())
                Assert.Equal("", f.hdnProductID.Text)
                ' A refused insert leaves no product id and clears the form.
                Assert.Equal("", f.NameTextBox1.Text)
            End Using
            Assert.Equal(before, svc.CountAllProducts())
        Finally
            ' Only the fillers this test added are removed; products already in the store stay.
            fillers.ForEach(Sub(id) svc.DeleteProductByProductID(id))
        End Try
    End Sub

    <Fact>
    Public Sub QuickEntrySavesTranslatedMetaTextsFromTheirBoxes()
        Dim en As New nopEntities
        ' The test later picks the last entry of ddLanguage as this language, so the save goes to
        ' its localized texts and not to the product row.
        Dim lang As New Language With {.Name = "Zz test", .Published = True, .DisplayOrder = 99}
        en.Languages.AddObject(lang)
        en.SaveChanges()
        Dim pid As Integer = NewProduct("Translated " & Guid.NewGuid().ToString("N").Substring(0, 8))
        Try
            Using f As New noP_MaintProductsQuickEntry()
                f.Show()
                f.LoadGlobalCatTable()
                f.txtSearchBy.Text = New svcProduct().GetProductDataByProductID(pid).Single.Name
                f.btnGetProducts.PerformClick()
                f.ddLanguage.SelectedIndex = f.ddLanguage.Items.Count - 1
                f.NameTextBox1.Text = "Nom"
                f.MetaTitleTextBox.Text = "Titre"
                f.btnProductSubmit.PerformClick()
                f.ddLanguage.SelectedIndex = 0
                ' Switching to the first language shows other text, so "Titre" was not written to
                ' the base product.
                Assert.NotEqual("Titre", f.MetaTitleTextBox.Text)
                f.ddLanguage.SelectedIndex = f.ddLanguage.Items.Count - 1
                ' Switching back reloads the texts saved for the added language.
                Assert.Equal("Titre", f.MetaTitleTextBox.Text)
                Assert.Equal("Nom", f.NameTextBox1.Text)
            End Using
            ' The meta title is kept as a localized property of the product under the key
            ' "MetaTitle".
            Assert.Equal("Titre", New svcLanguage().GetLocalizedPropertiesForProductIDandLanguageIDandLocale(lang.Id, pid, "Product", "MetaTitle").Single.LocaleValue)
        Finally
            ' Localized properties reference the language, so they are deleted before it.
            For Each lp In en.LocalizedProperties.Where(Function(z) z.LanguageId = lang.Id).ToList()
                en.LocalizedProperties.DeleteObject(lp)
            Next
            en.Languages.DeleteObject(lang)
            en.SaveChanges()
            Call New svcProduct().DeleteProductByProductID(pid)
        End Try
    End Sub

    <Fact>
    Public Sub QuickEntrySavesANewProductAsSimpleAndKeepsAGroupedProductsType()
        Dim name As String = "Typed " & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' ProductTypeId 10 is set directly so the resave further down can show that Quick Entry
        ' keeps it.
        Dim grouped As Integer = New svcProduct().InsertProductQuery(New Product With {.Name = name & " G", .ProductTypeId = 10, .CreatedOnUtc = Now, .UpdatedOnUtc = Now, .Published = True})
        Dim simple As Integer
        Try
            Using f As New noP_MaintProductsQuickEntry()
                f.Show()
                f.NameTextBox1.Text = name & " S"
                f.btnProductSubmit.PerformClick()
                simple = CInt(f.hdnProductID.Text)
                f.LoadGlobalCatTable()
                f.txtSearchBy.Text = name & " G"
                f.btnGetProducts.PerformClick()
                ' The loaded product is saved again unchanged; the assertion below checks that
                ' this does not reset its type.
                f.btnProductSubmit.PerformClick()
            End Using
            ' A product first saved from Quick Entry gets type 5, while the one loaded with type
            ' 10 keeps 10.
            Assert.Equal(5, New svcProduct().GetProductDataByProductID(simple).Single.ProductTypeId)
            Assert.Equal(10, New svcProduct().GetProductDataByProductID(grouped).Single.ProductTypeId)
        Finally
            Call New svcProduct().DeleteProductByProductID(grouped)
            ' simple stays 0 if the first submit failed before an id was read, and then there is
            ' nothing to delete.
            If simple <> 0 Then Call New svcProduct().DeleteProductByProductID(simple)
        End Try
    End Sub

    <Fact>
    Public Sub ImagesScreenAddsAndRemovesDroppedPicture()
        Dim name As String = "Imaged " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim pid As Integer = NewProduct(name)
        Try
            Using f As New noP_MaintImages()
                f.Show()
                Dim image As String = NewImage()
                ' A drop before any product is listed is ignored.
                DropFile(f.drImages, image)
                f.txtSearchBy.Text = name
                f.btnLoadProducts.PerformClick()
                ' After the search has listed the product, a drop on the text box adds the picture
                ' to it.
                DropFile(f.txtDragDrop, image)
                Assert.Equal(1, f.drImages.ItemCount)
                Assert.Equal(IO.File.ReadAllBytes(image), New svcProduct().GetAllProductPictureDataByProductID(pid).Single.PictureBinary)
                f.BindingNavigatorDeleteItem.PerformClick()
                Assert.Empty(New svcProduct().GetAllProductPictureDataByProductID(pid))
                ' Pictures kept as files: a file that can't be written is reported and not linked.
                SetField(f, "gblMediaStoreInDb", False)
                SetField(f, "myImageDir", IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N")) & "\")
                ' A write failure must produce a message box, so the text returned must not be
                ' empty.
                Assert.NotEqual("", Answer(Sub() DropFile(f.txtDragDrop, image)))
                Assert.Empty(New svcProduct().GetAllProductPictureDataByProductID(pid))
            End Using
        Finally
            Call New svcProduct().DeleteProductByProductID(pid)
        End Try
    End Sub

    <Fact>
    Public Sub RelatedAndCrossSellPairsAreAddedAndRemovedByDragging()
        ' Both trees are filtered by the same prefix, so they list only the two products made
        ' here.
        Dim prefix As String = "Pair " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim a As Integer = NewProduct(prefix & " A")
        Dim b As Integer = NewProduct(prefix & " B")
        Dim svc As New svcProduct
        Try
            Using f As New noP_MaintRelatedProducts()
                f.Show()
                f.txtSearchBy.Text = prefix
                f.txtSearchByProd.Text = prefix
                f.btnFilterRel.PerformClick()
                f.btnFilterProd.PerformClick()
                ' Tree nodes are keyed by product id, so B is taken from the product list and
                ' dropped on A in the map tree, which should store the pair A to B.
                DragNode(f.tvProducts.Nodes(b.ToString), f.tvMap.Nodes(a.ToString))
                Assert.Equal(b, svc.FillByProductID1(a).Single.ProductId2)
                ' Dragging A's only child, B, back onto the product tree must remove the pair.
                DragNode(f.tvMap.Nodes(a.ToString).Nodes(0), f.tvProducts.Nodes(0))
                Assert.Empty(svc.FillByProductID1(a))
            End Using
            ' The cross-sell screen is driven the same way but must write to the cross-sell table
            ' read by FillByProductID1CrossSell.
            Using f As New noP_MaintProductsCrossSell()
                f.Show()
                f.txtSearchBy.Text = prefix
                f.txtSearchByProd.Text = prefix
                f.btnFilterRel.PerformClick()
                f.btnFilterProd.PerformClick()
                DragNode(f.tvProducts.Nodes(b.ToString), f.tvMap.Nodes(a.ToString))
                Assert.Equal(b, svc.FillByProductID1CrossSell(a).Single.ProductId2)
                DragNode(f.tvMap.Nodes(a.ToString).Nodes(0), f.tvProducts.Nodes(0))
                Assert.Empty(svc.FillByProductID1CrossSell(a))
            End Using
        Finally
            svc.DeleteProductByProductID(a)
            svc.DeleteProductByProductID(b)
        End Try
    End Sub

    <Fact>
    Public Sub BulkEditWritesEditedCellsAndSavesLoadsAndDeletesLayout()
        Dim name As String = "Bulk " & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim layout As String = "layout " & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim a As Integer = NewProduct(name & " A")
        Dim b As Integer = NewProduct(name & " B")
        Dim svc As New svcProduct
        Try
            Using f As New frmBulkEdit()
                f.Show()
                ' Before any search has bound the grid: the picture box, then a search that finds nothing
                f.chkLoadPicture.Checked = True
                f.chkLoadPicture.Checked = False
                f.txtSearchBy.Text = name & " none"
                f.btnGetProducts.PerformClick()
                ' A search that finds nothing hides the grid instead of showing an empty one.
                Assert.False(f.gvProducts.Visible)
                f.txtSearchBy.Text = name
                f.btnGetProducts.PerformClick()
                ' With several rows an edit waits until the user moves to another row.
                Dim rowA As Integer = If(CInt(f.gvProducts.Rows(0).Cells("Id").Value) = a, 0, 1)
                EditCell(f.gvProducts, rowA, "MetaTitle", "Row title")
                Assert.Null(svc.GetProductDataByProductID(a).Single.MetaTitle)
                ' Editing the other row moves off row A, which writes A's pending title; the empty
                ' text put in B is not checked.
                EditCell(f.gvProducts, 1 - rowA, "MetaTitle", "")
                Assert.Equal("Row title", svc.GetProductDataByProductID(a).Single.MetaTitle)
                ' With one row the edit is written at once.
                f.txtSearchBy.Text = name & " B"
                f.btnGetProducts.PerformClick()
                EditCell(f.gvProducts, 0, "MetaTitle", "Bulk title")
                Assert.Equal("Bulk title", svc.GetProductDataByProductID(b).Single.MetaTitle)
                ' A date is converted too.
                f.gvProducts.Columns("AvailableStartDateTimeUtc").IsVisible = True
                ' The date goes in as text in the current culture's format and must be stored as
                ' that date.
                EditCell(f.gvProducts, 0, "AvailableStartDateTimeUtc", New Date(2030, 1, 2).ToString())
                Assert.Equal(New Date(2030, 1, 2), svc.GetProductDataByProductID(b).Single.AvailableStartDateTimeUtc.Value)

                f.gvProducts.Columns("Sku").IsVisible = False
                f.ddGridLayout.Text = layout
                ' The save asks for confirmation; Yes is chosen.
                Answer(Sub() f.btnSaveLayout.PerformClick(), DialogResult.Yes)
                Dim saved As List(Of QuaneRexBulkEdit) = New svcBulkEdit().GetBulkEditByScreenNameLayoutName("BulkEditProducts", layout)
                ' A saved layout records the visible columns only: Name is listed and the hidden
                ' Sku is not.
                Assert.Contains(saved, Function(c) c.CoName = "Name")
                Assert.DoesNotContain(saved, Function(c) c.CoName = "Sku")

                f.ddGridLayout.SelectedIndex = f.ddGridLayout.FindStringExact("default")
                ' Choosing "default" shows Sku again, and loading the saved layout hides it, so
                ' the layout is read back from the store.
                Assert.True(f.gvProducts.Columns("Sku").IsVisible)
                f.ddGridLayout.SelectedIndex = f.ddGridLayout.FindStringExact(layout)
                Assert.False(f.gvProducts.Columns("Sku").IsVisible)

                Answer(Sub() f.btnDelete.PerformClick(), DialogResult.Yes)
                Assert.Empty(New svcBulkEdit().GetBulkEditByScreenNameLayoutName("BulkEditProducts", layout))

                ' An edit on the row last touched is written when the window closes.
                f.txtSearchBy.Text = name
                f.btnGetProducts.PerformClick()
                EditCell(f.gvProducts, 0, "MetaTitle", "Closing title")
                Dim edited As Integer = CInt(f.gvProducts.Rows(0).Cells("Id").Value)
                ' Close must write the pending edit on the row last touched, with no move to
                ' another row first.
                f.Close()
                Assert.Equal("Closing title", svc.GetProductDataByProductID(edited).Single.MetaTitle)
            End Using
            ' A write that fails is reported.
            Using f As New frmBulkEdit()
                f.Show()
                f.txtSearchBy.Text = name & " B"
                f.btnGetProducts.PerformClick()
                ' The test relies on a 401-character name failing to save; the failure must be
                ' shown, and the name in the store must stay unchanged.
                Assert.NotEqual("", Answer(Sub() EditCell(f.gvProducts, 0, "Name", New String("x"c, 401))))
                Assert.Equal(name & " B", svc.GetProductDataByProductID(b).Single.Name)
            End Using
        Finally
            svc.DeleteProductByProductID(a)
            svc.DeleteProductByProductID(b)
        End Try
    End Sub

    <Fact>
    Public Sub QuickEntryAddsAttributeValueOnTheGridsNewRow()
        Dim en As New nopEntities
        Dim att As New ProductAttribute With {.Name = "Att " & Guid.NewGuid().ToString("N").Substring(0, 8)}
        en.ProductAttributes.AddObject(att)
        en.SaveChanges()
        Dim pid As Integer = NewProduct(att.Name)
        Try
            Using f As New noP_MaintProductsQuickEntry()
                f.Show()
                f.LoadGlobalCatTable()
                f.txtSearchBy.Text = att.Name
                f.btnGetProducts.PerformClick()
                f.pg.SelectedPage = f.pgAttr
                f.pg.SelectedPage = f.pgProduct
                f.pg.SelectedPage = f.pgAttr
                ' The attribute page is entered twice, and the column count must still be 19.
                Assert.Equal(19, f.gvatt.Columns.Count)
                ' No values yet: line 0 is the new-row line. A default value typed first goes into
                ' the new mapping.
                EditCell(f.gvatt, 0, "colDefaultValue", "Navy")
                EditCell(f.gvatt, 0, "cmbattr", att.Name)
                ' The default value typed before any attribute was picked ends up on the mapping
                ' created when the attribute is chosen.
                Assert.Equal("Navy", New nopEntities().Product_ProductAttribute_Mapping.Single(Function(x) x.ProductId = pid And x.ProductAttributeId = att.Id).DefaultValue)
                EditCell(f.gvatt, 0, "colValue", "Blue")
                Raise(View(f.gvatt), "OnKeyDown", New KeyEventArgs(Keys.Enter))
                ' A value typed before its attribute is picked keeps its name, and the row's mapping
                ' takes a later change of its Type.
                EditCell(f.gvatt, 1, "colValue", "Green")
                EditCell(f.gvatt, 1, "cmbattr", att.Name)
                Dim db As New nopEntities
                Dim m = db.Product_ProductAttribute_Mapping.Single(Function(x) x.ProductId = pid And x.ProductAttributeId = att.Id)
                ' Both values belong to the one mapping; they are sorted because the order they
                ' were stored in is not fixed.
                Assert.Equal({"Blue", "Green"}, db.ProductAttributeValues.Where(Function(v) v.ProductAttributeMappingId = m.Id).Select(Function(v) v.Name).OrderBy(Function(n) n).ToArray())
                EditCell(f.gvatt, 1, "colType", "Textbox")
                ' Choosing "Textbox" must change the mapping's AttributeControlTypeId to 4.
                Assert.Equal(4, New nopEntities().Product_ProductAttribute_Mapping.Single(Function(x) x.Id = m.Id).AttributeControlTypeId)
            End Using
        Finally
            Call New svcProduct().DeleteProductByProductID(pid)
            ' The product, and with it the mapping, is deleted first; only then is the attribute
            ' deleted.
            en.ProductAttributes.DeleteObject(att)
            en.SaveChanges()
        End Try
    End Sub
End Class
