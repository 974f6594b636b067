' Tests for the Excel import and export screens, run unlicensed on workbooks that Book writes
' through the VM.xPort DS2XL writer; results are then checked in the store through nopEntities.
' Most imports go through Run: it shows the screen, puts the workbook path into txtImport, clicks
' the button, waits by reflection for the screen's worker thread, and returns the ListView log.
' One frmMDI is shared by all tests. The constructor sets its language to "1", and Dispose sets it
' back and deletes the temporary folder and the store rows whose names, SKUs or slugs start with
' "xlt". Some tests call a screen's worker method directly, by name or by reflection, so it runs
' on the test thread.
Imports System.Data
Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports quaneRex
Imports QuaneRex.DAL

' The Excel Operations screens, unlicensed, on workbooks written here through the VM.xPort writer.
' Every name and SKU the tests create starts with "xlt"; Dispose removes those rows again.
Public Class ExcelTests
    Implements IDisposable

    ' The program's language (English), so the screens log and show their own texts.
    Private Shared ReadOnly mdi As New frmMDI
    ''' <summary>
    ''' Field initializers run before the constructor body, so this keeps the shared window's
    ''' language as it was before the constructor sets "1"; Dispose restores it.
    ''' </summary>
    Private ReadOnly language As String = mdi.LanguageCode

    Public Sub New()
        mdi.LanguageCode = "1"
    End Sub

    ''' <summary>
    ''' "xlt" plus 8 hex digits, always lower case, which is why slugs built from these names can be
    ''' matched directly.
    ''' </summary>
    Private ReadOnly tag As String = "xlt" & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' A temporary folder per test instance; Book and the image test create it when needed, and
    ''' Dispose deletes it.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), tag)
    ''' <summary>
    ''' 17 columns in template order, which Row fills by position: 4 and 5 are the Deleted flags, 7
    ''' and 9 the category and manufacturer lists, and 10 to 14 the image fields.
    ''' </summary>
    Private Const ProductCols As String = "ProcessThis,Name,Sku,Price,ProductDeleted,VariantDeleted,ProcessCategories,CategoryList," &
        "ProcessManufacturers,ManufacturerList,ProcessImages,ImagePath,ImageName,ProcessVariantImage,VariantImageName," &
        "AvailableStartDateTimeUtc,AvailableEndDateTimeUtc"

    ' A one-sheet workbook, the first row the column names.
    Private Function Book(sheet As String, cols As String, ParamArray rows As Object()()) As String
        ' The table is named after the sheet the screen looks for, so a book named "Other" has no
        ' "Products" sheet.
        Dim dt As New DataTable(sheet)
        For Each c In cols.Split(","c)
            ' Object columns keep each cell's given type, whether number, text or DBNull.
            dt.Columns.Add(c, GetType(Object))
        Next
        For Each r In rows
            ' Rows.Add fills values by position; a shorter row leaves its remaining columns as
            ' DBNull, and a longer row throws.
            dt.Rows.Add(r)
        Next
        Directory.CreateDirectory(folder)
        ' Each workbook gets a unique file name, so several books in one test do not overwrite
        ' each other.
        Dim file = Path.Combine(folder, Guid.NewGuid().ToString("N") & ".xlsx")
        Call New VM.xPort.DS2XL().Export(dt, file, VM.xPort.xpOutputFormat.XLSX, True, True)
        Return file
    End Function

    Private Shared Function Row(sku As String, price As Object, cat As Object, mans As String, Optional name As String = Nothing) As Object()
        ' For example, Row(sku, 10, cat, mans) gives name sku & "N", price 10, categories and
        ' manufacturers on, images off and blank dates; If only replaces Nothing, so an empty name
        ' stays empty.
        Return {"True", If(name, sku & "N"), sku, price, "False", "False", "True", cat, "True", mans, "False", "", "", "False", "", "", ""}
    End Function

    ' Pumps messages until the worker thread the screen started has ended.
    Private Shared Sub WaitWorker(f As Form)
        ' Reads the screen's private demoThread field; when the screen started no thread, t is
        ' Nothing and the loop ends at once.
        Dim t = CType(f.GetType().GetField("demoThread", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Thread)
        Dim until = Now.AddMinutes(2)
        ' Pumps messages so the UI work the worker has queued can run while the test waits; the 20
        ' ms sleep keeps the loop from spinning, and the wait stops after two minutes.
        Do While t IsNot Nothing AndAlso t.IsAlive AndAlso Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        ' Fails the test if the worker is still alive when the two-minute limit is reached.
        Assert.False(t IsNot Nothing AndAlso t.IsAlive, "worker still running")
    End Sub

    ' Runs the action answering No to every message box; returns their texts.
    ' Opens the screen on the workbook, runs the button's job, returns the results list.
    Private Shared Function Run(f As Form, file As String, button As Control, Optional threaded As Boolean = True) As String
        f.Show()
        Application.DoEvents()
        ' All these import screens use the same control names (txtImport, ListView1, btnPreview),
        ' which Find searches for through the whole control tree.
        f.Controls.Find("txtImport", True)(0).Text = file
        Click(button)
        ' Pass threaded:=False for screens whose button does its work without a worker thread.
        If threaded Then WaitWorker(f)
        Dim lv = CType(f.Controls.Find("ListView1", True)(0), ListView)
        ' Log lines are joined with LF so callers can search the whole log with Contains.
        Dim log = String.Join(vbLf, lv.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        f.Close()
        Return log
    End Function

    Private Function ImportProducts(file As String, Optional runTest As Boolean = False, Optional setup As Action(Of Form) = Nothing) As String
        Dim f As New frmImportXLSNew
        f.Show()
        f.chkRunTest.Checked = runTest
        ' setup runs after Show and before the import, so a test can change the screen's private
        ' fields first.
        If setup IsNot Nothing Then setup(f)
        Return Run(f, file, f.btnProductImport)
    End Function

    Private Function NewProduct(sku As String, Optional deleted As Boolean = False) As Integer
        ' Returns the new product's Id; the name sku & "N" matches the default name Row writes for
        ' the same SKU.
        Return New svcProduct().InsertProductQuery(New Product With {.Name = sku & "N", .Sku = sku, .Published = True, .Deleted = deleted, .CreatedOnUtc = Now, .UpdatedOnUtc = Now})
    End Function

    Private Function NewVariant(sku As String) As Integer
        ' Creates a product with the same SKU first, then a variant that is available for one
        ' year.
        Return New svcProduct().InsertVariantQuery(New ProductVariant With {.ProductId = NewProduct(sku), .Sku = sku, .Published = True,
            .CreatedOnUtc = Now, .UpdatedOnUtc = Now, .AvailableStartDateTimeUtc = Now, .AvailableEndDateTimeUtc = Now.AddYears(1)})
    End Function

    <Fact>
    Public Sub ProductSheetCreatesProductsWithMappingsAndPricesAndASecondRunUpdates()
        Dim cat = New svcCategory.Nop_Category().InsertCategory(New Category With {.Name = tag & "cat", .Published = True, .CreatedOnUtc = Now, .UpdatedOnUtc = Now})
        Dim sm As New svcManufacturer
        ' ManufacturerList takes Ids separated by semicolons, for example "12;13".
        Dim mans = sm.InsertManufacturer(New Manufacturer With {.Name = tag & "m1", .CreatedOnUtc = Now, .UpdatedOnUtc = Now}) & ";" &
                   sm.InsertManufacturer(New Manufacturer With {.Name = tag & "m2", .CreatedOnUtc = Now, .UpdatedOnUtc = Now})
        ' Blank Deleted cells leave the product and its variant live.
        Dim blankDeleted = Row(tag & "b", 20, cat, mans)
        ' Blanks positions 4 and 5, ProductDeleted and VariantDeleted.
        blankDeleted(4) = "" : blankDeleted(5) = ""
        ImportProducts(Book("Products", ProductCols, Row(tag & "a", 10, cat, mans), blankDeleted))
        Assert.Equal(10D, New nopEntities().Products.Single(Function(p) p.Sku = tag & "a").Price)
        Assert.False(New nopEntities().Products.Single(Function(p) p.Sku = tag & "b").Deleted)
        Assert.False(New nopEntities().ProductVariants.Single(Function(p) p.Sku = tag & "b").Deleted)
        ' A product that has the row's SKU but no variant is the one updated.
        Dim skuOnly = NewProduct(tag & "p")
        ' The second run updates "a" to price 15, renames the variant-less product "p" found by
        ' its SKU, and sets "b" to price 25.
        ImportProducts(Book("Products", ProductCols, Row(tag & "a", 15, cat, mans), Row(tag & "p", 7, "", "", tag & "pNew"), Row(tag & "b", 25, cat, mans)))
        Assert.Equal(tag & "pNew", New nopEntities().Products.Single(Function(p) p.Id = skuOnly).Name)
        Using en As New nopEntities
            For Each sku In {tag & "a", tag & "b"}
                Dim v = en.ProductVariants.Where(Function(x) x.Sku = sku).ToList()
                ' After two runs, each SKU must still have one variant and one product, with one
                ' category mapping and two manufacturer mappings, so no mapping was added twice.
                Assert.Single(v)
                Dim pid = v(0).ProductId
                Assert.Equal(1, en.Products.Count(Function(p) p.Name = sku & "N"))
                Assert.Equal(pid, en.Products.Single(Function(p) p.Name = sku & "N").Id)
                Assert.Equal(1, en.Product_Category_Mapping.Count(Function(m) m.ProductId = pid AndAlso m.CategoryId = cat))
                Assert.Equal(2, en.Product_Manufacturer_Mapping.Count(Function(m) m.ProductId = pid))
            Next
            ' The new price is written to both the variant and its product.
            Assert.Equal(15D, en.ProductVariants.Single(Function(x) x.Sku = tag & "a").Price)
            Assert.Equal(15D, en.Products.Single(Function(x) x.Sku = tag & "a").Price)
        End Using
    End Sub

    <Fact>
    Public Sub RowFoundBySkuMapsItsOwnProductWhenAnotherHasTheSameName()
        Dim cat = New svcCategory.Nop_Category().InsertCategory(New Category With {.Name = tag & "cat", .Published = True, .CreatedOnUtc = Now, .UpdatedOnUtc = Now})
        Dim own = NewVariant(tag & "s")
        ' twin has the same name as own's product (tag & "sN") but a different SKU, so the import
        ' must find the product through the variant's SKU rather than by name.
        Dim twin = New svcProduct().InsertProductQuery(New Product With {.Name = tag & "sN", .Sku = tag & "twin", .Published = True, .CreatedOnUtc = Now, .UpdatedOnUtc = Now})
        ImportProducts(Book("Products", ProductCols, Row(tag & "s", 5, cat, "")))
        Using en As New nopEntities
            Dim pid = en.ProductVariants.Single(Function(v) v.Id = own).ProductId
            Assert.Equal(1, en.Product_Category_Mapping.Count(Function(m) m.ProductId = pid AndAlso m.CategoryId = cat))
            Assert.Equal(0, en.Product_Category_Mapping.Count(Function(m) m.ProductId = twin))
        End Using
    End Sub

    <Fact>
    Public Sub ImagesAreLinkedOnlyWhenTheirFileIsReadAndWritten()
        Directory.CreateDirectory(folder)
        ' A three-byte file, so the stored picture can be compared byte for byte.
        File.WriteAllBytes(Path.Combine(folder, "held.jpg"), {1, 2, 3})
        Dim held = Row(tag & "h", 5, "", "")
        held(10) = "True" : held(11) = folder : held(12) = "held.jpg"
        Dim dead = Row(tag & "d", 5, "", "")
        ' No folder is given, and the name is a URL that cannot be fetched.
        dead(10) = "True" : dead(12) = "http://localhost:1/dead.jpg"
        ' A picture another program holds open for reading is read; a dead link adds no picture.
        Using New FileStream(Path.Combine(folder, "held.jpg"), FileMode.Open, FileAccess.Read, FileShare.Read)
            Assert.DoesNotContain(" error is ", ImportProducts(Book("Products", ProductCols, held), runTest:=True))
            ImportProducts(Book("Products", ProductCols, held, dead))
        End Using
        Dim svc As New svcProduct
        Using en As New nopEntities
            ' The product's single picture holds exactly the file's bytes.
            Assert.Equal(New Byte() {1, 2, 3}, svc.GetAllProductPictureDataByProductID(en.Products.Single(Function(p) p.Sku = tag & "h").Id).Single.PictureBinary)
            Assert.Empty(svc.GetAllProductPictureDataByProductID(en.Products.Single(Function(p) p.Sku = tag & "d").Id))
        End Using
        ' Pictures kept as files: a file that can't be written links no picture to the product or its variant.
        Dim unwritten = Row(tag & "w", 5, "", "")
        ' Positions 13 and 14 also make the file the variant's picture.
        unwritten(10) = "True" : unwritten(11) = folder : unwritten(12) = "held.jpg" : unwritten(13) = "True" : unwritten(14) = "held.jpg"
        ImportProducts(Book("Products", ProductCols, unwritten), setup:=Sub(f)
                                                                           ' Pictures are stored as files in a folder that is
                                                                           ' never created, so writing the file fails.
                                                                           SetField(f, "gblMediaStoreInDb", False)
                                                                           SetField(f, "myImageDir", Path.Combine(folder, "missing") & "\")
                                                                       End Sub)
        Using en As New nopEntities
            Assert.Empty(svc.GetAllProductPictureDataByProductID(en.Products.Single(Function(p) p.Sku = tag & "w").Id))
            ' A PictureId of 0 means the variant has no picture.
            Assert.Equal(0, en.ProductVariants.Single(Function(v) v.Sku = tag & "w").PictureId)
        End Using
    End Sub

    <Fact>
    Public Sub TestRunWritesNothing()
        ImportProducts(Book("Products", ProductCols, Row(tag & "t", 5, "", "")), runTest:=True)
        Using en As New nopEntities
            Assert.Equal(0, en.ProductVariants.Count(Function(x) x.Sku = tag & "t"))
            Assert.Equal(0, en.Products.Count(Function(p) p.Name = tag & "tN"))
            ' The slug is the product name in lower case; the tag's hex digits are already lower
            ' case.
            Assert.Equal(0, en.UrlRecords.Count(Function(u) u.Slug = tag & "tn"))
        End Using
    End Sub

    <Fact>
    Public Sub RowWithoutSkuOrNameIsLoggedAndSkipped()
        ' The first row has a name but an empty SKU; the second has a SKU but an empty name. Both
        ' must appear in the log.
        Dim log = ImportProducts(Book("Products", ProductCols, Row("", 5, "", "", tag & "nosku"), Row(tag & "non", 5, "", "", "")))
        Assert.Contains(tag & "nosku", log)
        Assert.Contains(tag & "non", log)
        Using en As New nopEntities
            Assert.Equal(0, en.ProductVariants.Count(Function(x) x.Sku = tag & "non"))
            Assert.Equal(0, en.Products.Count(Function(p) p.Name = tag & "nosku"))
        End Using
    End Sub

    <Fact>
    Public Sub MissingSheetShowsTheMessage()
        Dim f As New frmImportXLSNew
        f.Show()
        f.txtImport.Text = Book("Other", "ProcessThis", {"True"})
        Dim said = Answer(Sub() Click(f.btnPreview))
        f.Close()
        Assert.Contains("The sheet Products could not be read", said)
        ' The grid is left without a data source when the sheet is missing.
        Assert.Null(f.radGridPreview.DataSource)
    End Sub

    <Fact>
    Public Sub CategorySheetBuildsTheTreeOnce()
        ' The import reads the 15 level columns of the template by position.
        Dim file = Book("Categories", "ProcessThis," & String.Join(",", Enumerable.Range(1, 15).Select(Function(i) "Level" & i)),
                        {"True", tag & "root;;3", tag & "child"})
        ' The same book is imported twice; the Single below proves the root was not created twice.
        For i = 1 To 2
            Dim f As New noP_frmImportCategories
            f.chkAttr1.Checked = False
            Run(f, file, f.btnLoad)
        Next
        Using en As New nopEntities
            Dim root = en.Categories.Where(Function(c) c.Name = tag & "root").ToList()
            Assert.Single(root)
            Assert.Equal(0, root(0).ParentCategoryId)
            Assert.Equal(3, root(0).DisplayOrder)
            Dim rid = root(0).Id
            Assert.Equal(1, en.Categories.Count(Function(c) c.Name = tag & "child" AndAlso c.ParentCategoryId = rid))
        End Using
    End Sub

    <Fact>
    Public Sub ManufacturerSheetInsertsThenUpdates()
        ' Two runs on the same manufacturer name; Single fails if the second run added a row
        ' instead of updating the first.
        For Each d In {"first", "second"}
            Dim f As New noP_frmImportManufacturers
            f.chkMans.Checked = False
            Run(f, Book("QuaneRexManufacturers", "ProcessThis,Name,AllowCustomersToSelectPageSize,Deleted,Description,DisplayOrder," &
                "ManufacturerTemplateId,MetaDescription,MetaKeywords,MetaTitle,PageSize,PageSizeOptions,PriceRanges,Published",
                {"True", tag & "man", "True", "False", d, 2, 1, "", "", "", 10, "", "", "True"}), f.btnLoad)
        Next
        Using en As New nopEntities
            Assert.Equal("second", en.Manufacturers.Single(Function(m) m.Name = tag & "man").Description)
        End Using
    End Sub

    <Fact>
    Public Sub TierPriceSheetAddsThenUpdates()
        Dim vid = NewVariant(tag & "tp")
        ' Same variant, quantity and role with prices 9.5 then 8; the Single below requires the
        ' second run to update that tier.
        For Each price In {9.5, 8}
            Dim f As New noP_frmImportTierPrices
            f.chkTiers.Checked = False
            Run(f, Book("QuaneRexTierPrices", "ProcessThis,ProductVariantId,Quantity,Price,CustomerRoleId", {"True", vid, 5, price, 2}), f.btnLoad)
        Next
        ' Loading the product's sheet again keeps its flag
        ImportProducts(Book("Products", ProductCols, Row(tag & "tp", 3, "", "")))
        Using en As New nopEntities
            Assert.Equal(8D, en.TierPrices.Single(Function(t) t.ProductVariantId = vid AndAlso t.Quantity = 5).Price)
            Assert.Equal(2, en.TierPrices.Single(Function(t) t.ProductVariantId = vid).CustomerRoleId)
            Assert.True(en.ProductVariants.Single(Function(v) v.Id = vid).HasTierPrices)
            ' The tier price carries the variant's product Id, and both the product and the
            ' variant are flagged as having tier prices.
            Dim pid = en.ProductVariants.Single(Function(v) v.Id = vid).ProductId
            Assert.Equal(pid, en.TierPrices.Single(Function(t) t.ProductVariantId = vid).ProductId)
            Assert.True(en.Products.Single(Function(p) p.Id = pid).HasTierPrices)
        End Using
    End Sub

    <Fact>
    Public Sub LanguageSheetWritesLocalizedProperties()
        Dim vid = NewVariant(tag & "lg")
        Dim f As New noP_frmImportLanguages
        f.chkAttr1.Checked = False
        ' An empty cell (MetaKeyWords) leaves the cells after it to be written.
        Run(f, Book("Languages", "ProcessThis,LanguageId,SKU,ProductName,ProductShortDescription,ProductFullDescription,MetaKeyWords," &
            "MetaDescription,MetaTitle,SearchEngineName,VariantName,VariantDescription",
            {"True", 1, tag & "lg", "Nom", "court", "long", DBNull.Value, "desc", "titre", tag & "se", "variante", "vdesc"}), f.btnLoad)
        Using en As New nopEntities
            Dim pid = en.ProductVariants.Single(Function(v) v.Id = vid).ProductId
            ' Language 1, group "Product", key "Name" on the product's Id; the variant's name uses
            ' group "ProductVariant" on the variant's Id.
            Assert.Equal("Nom", en.LocalizedProperties.Single(Function(l) l.EntityId = pid AndAlso l.LanguageId = 1 AndAlso l.LocaleKeyGroup = "Product" AndAlso l.LocaleKey = "Name").LocaleValue)
            Assert.Equal("variante", en.LocalizedProperties.Single(Function(l) l.EntityId = vid AndAlso l.LocaleKeyGroup = "ProductVariant" AndAlso l.LocaleKey = "Name").LocaleValue)
        End Using
    End Sub

    ' The screens' worker methods run on the test's thread, so that a failure reaches the test and
    ' does not end the process.
    <Fact>
    Public Sub ImportsReportAMissingWorkbookAndSkipRowsWithAnEmptyKeyCell()
        Dim empty = DBNull.Value
        ' Each tuple is a screen, its worker method, its sheet, its columns and its rows, and
        ' every row has an empty key cell; the tier price sheet has one row with ProcessThis empty
        ' and one with ProductVariantId empty.
        For Each s In {Tuple.Create(Of Form, String, String, String, Object()())(New noP_frmImportCategories, "ReadCats", "Categories", "ProcessThis,Level1", {New Object() {empty, tag & "skip"}}),
                       Tuple.Create(Of Form, String, String, String, Object()())(New noP_frmImportLanguages, "ReadCats", "Languages", "ProcessThis,SKU", {New Object() {empty, tag & "skip"}}),
                       Tuple.Create(Of Form, String, String, String, Object()())(New noP_frmImportManufacturers, "ReadManufacturers", "QuaneRexManufacturers", "ProcessThis,Name", {New Object() {"True", empty}}),
                       Tuple.Create(Of Form, String, String, String, Object()())(New noP_frmImportTierPrices, "ReadPrices", "QuaneRexTierPrices", "ProcessThis,ProductVariantId,Quantity,Price",
                                                                                  {New Object() {empty, 1, 5, 9}, New Object() {"True", empty, 5, 9}})}
            s.Item1.Show()
            Dim box = s.Item1.Controls.Find("txtImport", True)(0)
            box.Text = Path.Combine(folder, "missing.xlsx")
            ' CallByName runs the worker on the test thread; with no file at the path, both the
            ' worker and Preview must show a message naming it.
            Assert.Contains("missing.xlsx", Answer(Sub() CallByName(s.Item1, s.Item2, CallType.Method)))
            Assert.Contains("missing.xlsx", Answer(Sub() Click(s.Item1.Controls.Find("btnPreview", True)(0))))
            box.Text = Book(s.Item3, s.Item4, s.Item5)
            CallByName(s.Item1, s.Item2, CallType.Method)
            Dim lv = CType(s.Item1.Controls.Find("ListView1", True)(0), ListView)
            ' The log's last line starts with "Import finished", so the rows with an empty key
            ' cell were passed over without ending the run.
            Assert.StartsWith("Import finished", lv.Items(lv.Items.Count - 1).Text)
            s.Item1.Close()
        Next
        ' A real run gives variant 0 (no variant) no tier price
        Dim tp As New noP_frmImportTierPrices
        tp.chkTiers.Checked = False
        tp.Show()
        tp.txtImport.Text = Book("QuaneRexTierPrices", "ProcessThis,ProductVariantId,Quantity,Price", {"True", 0, 5, 9})
        tp.ReadPrices()
        tp.Close()
        ' Variant 0 with quantity 5 and price 9 must have no tier price.
        Assert.Equal(0, New nopEntities().TierPrices.Count(Function(t) t.ProductVariantId = 0 AndAlso t.Quantity = 5 AndAlso t.Price = 9D))
    End Sub

    <Fact>
    Public Sub RelatedProductPairsAreStoredOnce()
        Dim p1 = NewProduct(tag & "r1"), p2 = NewProduct(tag & "r2")
        Dim file = Book("QuaneRexRelatedProducts", "ProcessThis,ProductSku,RelatedProductSku", {"True", tag & "r1", tag & "r2"})
        For i = 1 To 2
            Dim f As New noP_frmImportRelatedProducts
            f.chkTest.Checked = False
            ' Imports the same pair twice; the count below must still be one.
            Run(f, file, f.btnLoad, threaded:=False)
        Next
        Using en As New nopEntities
            Assert.Equal(1, en.RelatedProducts.Count(Function(r) r.ProductId1 = p1 AndAlso r.ProductId2 = p2))
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheLiveProductsOfTheRange()
        NewProduct(tag & "e1")
        ' One live product and one deleted one, so the export can be checked for leaving the
        ' deleted one out.
        NewProduct(tag & "e2", deleted:=True)
        Dim f As New frmExportToExcel
        f.Show()
        Application.DoEvents()
        Dim file = Path.Combine(folder, "Products.xlsx")
        Directory.CreateDirectory(folder)
        ' Calls the private export method by reflection, with the file path and False.
        Answer(Sub() f.GetType().GetMethod("ExporttoXLXporter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {file, False}))
        ' txtTo is the upper end of the export range, read before the form closes.
        Dim last = CInt(f.txtTo.Value)
        Dim total = f.lblTotal.Text
        f.Close()
        ' HDR=True makes the first row the column names, so cells can be read by "Id" and "Sku".
        Dim cn As New VM.xPort.ExcelClient.ExcelConnection("Data Source=" & file & ";Format=xlsx;HDR=True;")
        cn.Open()
        Dim dt As New DataTable
        Call New VM.xPort.ExcelClient.ExcelDataAdapter(New VM.xPort.ExcelClient.ExcelCommand("Products", cn)).Fill(dt)
        cn.Close()
        Using en As New nopEntities
            Dim live = en.Products.Where(Function(p) Not p.Deleted)
            ' lblTotal shows the number of live products between spaces.
            Assert.Contains(" " & live.Count() & " ", total)
            ' The expected rows are the live products in Id order, up to txtTo's count; this
            ' proves deleted products are left out and the range counts only live ones.
            Dim ids = live.OrderBy(Function(p) p.Id).Take(last).Select(Function(p) p.Id).ToList()
            Assert.Equal(ids, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("Id"))).ToList())
            Assert.Contains(tag & "e1", dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Sku"))))
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Using en As New nopEntities
            For Each t In {"Product_Category_Mapping", "Product_Manufacturer_Mapping", "Product_Picture_Mapping"}
                ' Rows that point to products, tier prices, localized texts and slugs are deleted
                ' before the variants and products, so no rows are left pointing at deleted
                ' products; the pattern 'xlt%' matches rows from any test in this class, not only
                ' this instance's.
                en.ExecuteStoreCommand("DELETE FROM " & t & " WHERE ProductId IN (SELECT Id FROM Product WHERE Name LIKE 'xlt%')")
            Next
            en.ExecuteStoreCommand("DELETE FROM RelatedProduct WHERE ProductId1 IN (SELECT Id FROM Product WHERE Name LIKE 'xlt%')")
            en.ExecuteStoreCommand("DELETE FROM TierPrice WHERE ProductVariantId IN (SELECT Id FROM ProductVariant WHERE Sku LIKE 'xlt%')")
            ' One delete covers both product and variant texts, since the Ids come from both
            ' tables.
            en.ExecuteStoreCommand("DELETE FROM LocalizedProperty WHERE LocaleKeyGroup LIKE 'Product%' AND EntityId IN (SELECT Id FROM Product WHERE Name LIKE 'xlt%' " &
                                   "UNION SELECT Id FROM ProductVariant WHERE Sku LIKE 'xlt%')")
            en.ExecuteStoreCommand("DELETE FROM UrlRecord WHERE Slug LIKE 'xlt%'")
            ' Variants are deleted before products, by SKU, followed by products, categories and
            ' manufacturers by name.
            en.ExecuteStoreCommand("DELETE FROM ProductVariant WHERE Sku LIKE 'xlt%'")
            For Each t In {"Product", "Category", "Manufacturer"}
                en.ExecuteStoreCommand("DELETE FROM " & t & " WHERE Name LIKE 'xlt%'")
            Next
        End Using
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
        ' Puts back the language the shared window had before this test.
        mdi.LanguageCode = language
    End Sub

End Class
