' Tests for the Utilities menu of the main window, plus the Run SQL Commands form. The constructor
' switches to the test store and saves one product named with a per-instance tag. Each test then
' adds related rows through the shared context and clicks a menu label through Run, which feeds
' answers to the confirmation boxes. Results are read back through a fresh context, so the
' assertions see database state rather than cached objects. Each test checks both what a command
' removed and what it left in place.
Imports System.Windows.Forms
Imports quaneRex
Imports QuaneRex.DAL

''' <summary>
''' The Utilities page of the main window: each clean-up command from its menu label, confirmed
''' twice, on rows the test adds (names start with "utlt"); and Run SQL Commands.
''' </summary>
Public Class UtilityTests
    Implements IDisposable

    ''' <summary>
    ''' "utlt" plus the first eight hex digits of a new GUID, so each instance's rows are distinct
    ''' and queries on Name, Sku or SeoFilename match only them.
    ''' </summary>
    Private ReadOnly tag As String = "utlt" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly en As New nopEntities
    Private ReadOnly mdi As New frmMDI
    Private ReadOnly p As Product

    Public Sub New()
        UseTestStore()
        ' Price starts at 10, so the SQL test can see its update change it to 11.
        p = New Product With {.Name = tag, .Sku = tag, .Price = 10, .CreatedOnUtc = DateTime.UtcNow, .UpdatedOnUtc = DateTime.UtcNow}
        Add(p)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mdi.Dispose()
    End Sub

    Private Sub Add(row As Object)
        ' Picks the context property whose generic type argument is the row's type and passes its
        ' name as the entity set name; First throws if no property matches. Saving at once fills
        ' in the row's Id, which later mapping rows need as a foreign key.
        en.AddObject(en.GetType().GetProperties().First(Function(x) x.PropertyType.IsGenericType AndAlso x.PropertyType.GetGenericArguments()(0) Is row.GetType()).Name, row)
        en.SaveChanges()
    End Sub

    ''' <summary>Clicks the menu label, answering Yes to both confirmations; returns the boxes' texts.</summary>
    Private Function Run(label As Control, ParamArray answers As DialogResult()) As String
        ' Given only a No, the first box is declined and the command should stop there.
        Return Answer(Sub() Click(label), If(answers.Length = 0, {DialogResult.Yes, DialogResult.Yes}, answers))
    End Function

    Private Function Db() As nopEntities
        ' A new context on each call avoids the tracked entities held by en.
        Return New nopEntities
    End Function

    Private Function NewPicture() As Picture
        Dim pic As New Picture With {.MimeType = "image/jpeg", .SeoFilename = tag}
        Add(pic)
        Return pic
    End Function

    <Fact>
    Public Sub RemoveImageMapsRemovesMappingsAndKeepsPictures()
        Dim pic = NewPicture()
        Add(New Product_Picture_Mapping With {.ProductId = p.Id, .PictureId = pic.Id})
        Run(mdi.lblUtilRemoveImagemaps)
        ' Only this product's mappings are checked, and the picture must remain, so the command
        ' removes links without removing images.
        Assert.Empty(Db().Product_Picture_Mapping.Where(Function(m) m.ProductId = p.Id))
        Assert.NotEmpty(Db().Pictures.Where(Function(x) x.Id = pic.Id))
    End Sub

    <Fact>
    Public Sub RemoveDatabaseImagesRemovesPictures()
        Dim pic = NewPicture()
        Run(mdi.lblutilRemovedatabaseimages)
        ' The product must survive when its images are deleted.
        Assert.Empty(Db().Pictures.Where(Function(x) x.Id = pic.Id))
        Assert.NotEmpty(Db().Products.Where(Function(x) x.Id = p.Id))
    End Sub

    <Fact>
    Public Sub RemoveManufacturersAndTheirMappings()
        Dim m As New Manufacturer With {.Name = tag, .CreatedOnUtc = DateTime.UtcNow, .UpdatedOnUtc = DateTime.UtcNow}
        Add(m)
        Add(New Product_Manufacturer_Mapping With {.ProductId = p.Id, .ManufacturerId = m.Id})
        Run(mdi.lblutilRemoveManufacturerMaps)
        Assert.Empty(Db().Product_Manufacturer_Mapping.Where(Function(x) x.ProductId = p.Id))
        ' After the mapping command runs, the manufacturer itself must still exist; only the
        ' second command removes it.
        Assert.NotEmpty(Db().Manufacturers.Where(Function(x) x.Id = m.Id))
        Run(mdi.lblutilremovemanufacturers)
        Assert.Empty(Db().Manufacturers.Where(Function(x) x.Id = m.Id))
        Assert.NotEmpty(Db().Products.Where(Function(x) x.Id = p.Id))
    End Sub

    <Fact>
    Public Sub RemoveAttributesRemovesAttributesValuesAndMappings()
        Dim a As New ProductAttribute With {.Name = tag}
        Add(a)
        Dim m As New Product_ProductAttribute_Mapping With {.ProductId = p.Id, .ProductAttributeId = a.Id}
        Add(m)
        Add(New ProductAttributeValue With {.ProductAttributeMappingId = m.Id, .Name = tag})
        Run(mdi.lblUtilRemoveAttr)
        Dim d = Db()
        ' Adding the three counts lets one assertion cover attributes, mappings and values; a
        ' leftover row in any table makes the sum nonzero.
        Assert.Equal(0, d.ProductAttributes.Count(Function(x) x.Id = a.Id) + d.Product_ProductAttribute_Mapping.Count(Function(x) x.Id = m.Id) + d.ProductAttributeValues.Count(Function(x) x.ProductAttributeMappingId = m.Id))
        Assert.NotEmpty(d.Products.Where(Function(x) x.Id = p.Id))
    End Sub

    <Fact>
    Public Sub RemoveSpecificationsRemovesAttributesOptionsAndMappings()
        Dim s As New SpecificationAttribute With {.Name = tag}
        Add(s)
        Dim o As New SpecificationAttributeOption With {.SpecificationAttributeId = s.Id, .Name = tag}
        Add(o)
        Add(New Product_SpecificationAttribute_Mapping With {.ProductId = p.Id, .SpecificationAttributeOptionId = o.Id})
        Run(mdi.lblUtilSpecs)
        Dim d = Db()
        ' Mappings are counted by product, because the mapping row's own Id is never read.
        Assert.Equal(0, d.SpecificationAttributes.Count(Function(x) x.Id = s.Id) + d.SpecificationAttributeOptions.Count(Function(x) x.Id = o.Id) + d.Product_SpecificationAttribute_Mapping.Count(Function(x) x.ProductId = p.Id))
        Assert.NotEmpty(d.Products.Where(Function(x) x.Id = p.Id))
    End Sub

    <Fact>
    Public Sub RemoveTierPricesKeepsProducts()
        ' Quantity 5 at price 8 is an ordinary tier price for the test product.
        Add(New TierPrice With {.ProductId = p.Id, .Quantity = 5, .Price = 8})
        Run(mdi.lblUtilityRemoveTierPrices)
        Assert.Empty(Db().TierPrices.Where(Function(x) x.ProductId = p.Id))
        Assert.NotEmpty(Db().Products.Where(Function(x) x.Id = p.Id))
    End Sub

    <Fact>
    Public Sub RemoveAllProductsOnlyAfterTwoYes()
        Dim pic = NewPicture()
        ' Declining the first box, and then declining only the second, must both leave the product
        ' in place.
        Run(mdi.lblutilremoveallproducts, DialogResult.No)
        Run(mdi.lblutilremoveallproducts, DialogResult.Yes, DialogResult.No)
        Assert.NotEmpty(Db().Products.Where(Function(x) x.Id = p.Id))
        Run(mdi.lblutilremoveallproducts)
        Assert.Empty(Db().Products.Where(Function(x) x.Id = p.Id))
        ' Pictures are kept when all products are removed.
        Assert.NotEmpty(Db().Pictures.Where(Function(x) x.Id = pic.Id))
    End Sub

    <Fact>
    Public Sub RunSqlShowsSelectedRowsAndReportsErrors()
        Dim f As New frmUtilSQL
        f.Show()
        ' Filtering on the tag means exactly one row should come back.
        f.txtsql.Text = "select Name, Sku from Product where Sku = '" & tag & "'"
        Answer(Sub() Click(f.btn), DialogResult.OK)
        Assert.Equal(tag, CStr(f.RadGridView1.Rows(0).Cells("Name").Value))
        Assert.Equal(1, f.RadGridView1.Rows.Count)
        f.txtsql.Text = "selec Name from Product"
        Dim said = Answer(Sub() Click(f.btn), DialogResult.OK)
        ' A malformed statement is reported in the message box, and the grid is left with no rows.
        Assert.Contains("SQL syntax", said)
        Assert.Equal(0, f.RadGridView1.Rows.Count)
        ' A command with a select inside it that returns no rows is not reported as an error.
        f.txtsql.Text = "update Product set Price = 11 where Sku = (select '" & tag & "')"
        said = Answer(Sub() Click(f.btn), DialogResult.OK)
        Assert.Contains("ran successfully", said)
        ' The update changed Price from 10 to 11, so the statement really ran against the
        ' database.
        Assert.Equal(11D, Db().Products.Single(Function(x) x.Sku = tag).Price)
        f.Close()
    End Sub
End Class
