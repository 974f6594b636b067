Imports System.Reflection
Imports System.Windows.Forms
Imports quaneRex
Imports QuaneRex.DAL
Imports Telerik.WinControls.UI

''' <summary>
''' Drives the program's screens as a user does: clicks reach the joined handlers, typed grid cells
''' go through the grid's own events, and message boxes are answered in turn.
''' </summary>
Friend Module Ui
    ''' <summary>Points the program's own database settings at the store of the test config.</summary>
    Sub UseTestStore()
        Dim cs = Configuration.ConfigurationManager.ConnectionStrings("nopEntities").ConnectionString
        Dim ef As New System.Data.Common.DbConnectionStringBuilder With {.ConnectionString = cs}
        Dim b As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder(CStr(ef("provider connection string")))
        quaneRex.My.MySettings.Default.DatabaseName = b.Database
        quaneRex.My.MySettings.Default.Servername = b.Server
        quaneRex.My.MySettings.Default.Username = b.UserID
        quaneRex.My.MySettings.Default.Password = b.Password
        quaneRex.My.MyProject.Forms.frmMDI.LanguageCode = "1"
    End Sub

    Sub Click(c As Control)
        Raise(c, "OnClick", EventArgs.Empty)
    End Sub

    ''' <summary>Raises a control's event through its On... method, as the user's action does.</summary>
    Sub Raise(c As Control, name As String, e As EventArgs)
        c.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {e})
        Application.DoEvents()
    End Sub

    ''' <summary>Runs the action, answering the message boxes that open in turn; returns their texts.</summary>
    Function Answer(action As Action, ParamArray answers As DialogResult()) As String
        Dim said As New Text.StringBuilder
        Dim n As Integer = 0
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                For Each f In Application.OpenForms.Cast(Of Form).ToList()
                                    If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                                        said.AppendLine(CStr(f.GetType().GetProperty("UIAMessage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f, Nothing)))
                                        f.DialogResult = If(n < answers.Length, answers(n), DialogResult.OK)
                                        n += 1
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            action()
        Finally
            tm.Dispose()
        End Try
        Return said.ToString()
    End Function

    Function View(g As RadGridView) As DataGridView
        Return CType(g.Controls(0), DataGridView)
    End Function

    ''' <summary>Types a value into the shown grid line's cell of the named column of that line's level.</summary>
    Sub TypeCell(g As RadGridView, line As Integer, template As GridViewTemplate, column As String, value As Object)
        Dim v = View(g)
        Dim shown = v.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible AndAlso c.Index > 0).ToList()
        Dim cols = template.Columns.Where(Function(c) c.IsVisible).ToList()
        Dim k = cols.FindIndex(Function(c) c.Name = column)
        v.CurrentCell = v(shown(k).Index, line)
        v(shown(k).Index, line).Value = value
        Application.DoEvents()
    End Sub

    ''' <summary>Edits a text cell as a user does: begin the edit, type, end it.</summary>
    Sub EditCell(g As RadGridView, line As Integer, column As String, text As String)
        Application.DoEvents()   ' lets a grid filled just before finish binding
        Dim v = View(g)
        v.CurrentCell = v(v.Columns(column).Index, line)
        v.BeginEdit(True)
        v.EditingControl.Text = text
        v.EndEdit()
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks a shown grid line's first (expander) cell.</summary>
    Sub ClickLine(g As RadGridView, line As Integer)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(View(g), {New DataGridViewCellEventArgs(0, line)})
        Application.DoEvents()
    End Sub

    ''' <summary>The shown line of the grid whose first column reads text (e.g. "*" for a new row).</summary>
    Function Line(g As RadGridView, pred As Func(Of DataGridViewRow, Boolean)) As Integer
        Application.DoEvents()
        Return View(g).Rows.Cast(Of DataGridViewRow).First(pred).Index
    End Function

    ''' <summary>Sets a screen's private field, e.g. the picture store mode read on Load.</summary>
    Sub SetField(o As Object, name As String, value As Object)
        o.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(o, value)
    End Sub
End Module

''' <summary>
''' Product Attribute Manager (frmVariants) and Product Attribute Stock (frmProductAttrStock), opened
''' as the Products menu opens them, on rows each test adds (names start with "attt").
''' </summary>
Public Class AttributeTests
    Implements IDisposable

    Private ReadOnly tag As String = "attt" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Private ReadOnly en As New nopEntities

    Public Sub New()
        UseTestStore()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub

    Private Function NewProduct() As Product
        Dim p As New Product With {.Name = tag & "P", .Sku = tag, .Price = 10, .Published = True, .CreatedOnUtc = DateTime.UtcNow, .UpdatedOnUtc = DateTime.UtcNow}
        en.Products.AddObject(p)
        en.SaveChanges()
        Return p
    End Function

    Private Function NewAttribute() As ProductAttribute
        Dim a As New ProductAttribute With {.Name = tag & "A"}
        en.ProductAttributes.AddObject(a)
        en.SaveChanges()
        Return a
    End Function

    Private Function Values(p As Product, a As ProductAttribute) As List(Of String)
        Dim db As New nopEntities
        Dim m = db.Product_ProductAttribute_Mapping.Where(Function(x) x.ProductId = p.Id And x.ProductAttributeId = a.Id).Select(Function(x) x.Id).ToList()
        Return db.ProductAttributeValues.Where(Function(v) m.Contains(v.ProductAttributeMappingId)).Select(Function(v) v.Name).OrderBy(Function(n) n).ToList()
    End Function

    ''' <summary>Opens the screen, adds a group for the attribute on the grid's new-row line and its
    ''' values on the group's new-row line, and returns the screen with the group row current.</summary>
    Private Function AddGroup(a As ProductAttribute, ParamArray names As String()) As frmVariants
        Dim f As New frmVariants
        f.Show()
        Dim g = f.gvProducts2
        Dim nl = Line(g, Function(r) CStr(r.Cells(0).Value) = "*")
        TypeCell(g, nl, g.MasterTemplate, "AttributeName", a.Id)
        TypeCell(g, nl, g.MasterTemplate, "GroupName", tag)
        View(g).CurrentCell = View(g)(3, 0)
        ClickLine(g, Line(g, Function(r) CStr(r.Cells(4).Value) = tag))
        For Each n In names
            TypeCell(g, Line(g, Function(r) CStr(r.Cells(0).Value) = "  *"), g.Templates(0), "name", tag & n)
            View(g).CurrentCell = View(g)(3, 0)
        Next
        Application.DoEvents()
        g.CurrentRow = g.Rows.First(Function(r) CStr(r.Cells("GroupName").Value) = tag)
        Return f
    End Function

    ''' <summary>Finds the test's products and drops the current group on them, with the attribute
    ''' label as gvProducts2's mouse-down sets it before the drag.</summary>
    Private Sub Drop(f As frmVariants, a As ProductAttribute)
        f.txtSearchBy.Text = tag
        Click(f.btnGetProducts)
        f.lblProductAttributeId.Text = a.Id
        f.gvproducts_DragDrop(f.gvProducts, Nothing)
    End Sub

    <Fact>
    Public Sub GroupWithTwoValuesDroppedOnProductGivesItTheAttributeAndValues()
        Dim p = NewProduct()
        Dim a = NewAttribute()
        Dim f = AddGroup(a, "S", "M")
        Assert.Equal(a.Id, New nopEntities().QuaneRexAttrHeaders.Single(Function(x) x.GroupName = tag).ProductAttributeId)
        Drop(f, a)
        Assert.Equal({tag & "M", tag & "S"}, Values(p, a))
    End Sub

    <Fact>
    Public Sub EditedValueNameIsSavedPushedToProductsAndCopiedByRebuildAll()
        Dim p = NewProduct()
        Dim a = NewAttribute()
        Dim f = AddGroup(a, "S")
        Drop(f, a)
        f.chkApplyChildChangestoProducts.Checked = True
        Dim g = f.gvProducts2
        TypeCell(g, Line(g, Function(r) CStr(r.Cells(3).Value) = tag & "S"), g.Templates(0), "name", tag & "X")
        Assert.Equal(tag & "X", New nopEntities().QuaneRexAttrDetails.Single(Function(d) d.Name.StartsWith(tag)).Name)
        Assert.Equal({tag & "X"}, Values(p, a))
        ' Rebuild All in the same screen copies the name the database now holds
        Answer(Sub() Click(f.btnLoadExisting), DialogResult.OK)
        Assert.Equal({tag & "X"}, New nopEntities().QuaneRexAttrDetails.Where(Function(d) d.Name.StartsWith(tag)).Select(Function(d) d.Name).ToArray())
    End Sub

    <Fact>
    Public Sub DeleteAttributesOfAProductRemovesItsMappingAndGroupLink()
        Dim p = NewProduct()
        Dim a = NewAttribute()
        Dim f = AddGroup(a, "S")
        Drop(f, a)
        Answer(Sub() Click(f.btnGvProductsDelete), DialogResult.OK)
        Dim db As New nopEntities
        Assert.Empty(db.Product_ProductAttribute_Mapping.Where(Function(x) x.ProductId = p.Id))
        Assert.Empty(db.QuaneRexAttrHeader_ProductVariant_Mapping.Where(Function(x) x.fkProductVariantId = p.Id))
        Assert.NotEmpty(db.QuaneRexAttrHeaders.Where(Function(x) x.GroupName = tag))
    End Sub

    <Fact>
    Public Sub RebuildAllRecreatesGroupsFromProductsAndDeleteAllEmptiesThem()
        Dim p = NewProduct()
        Dim a = NewAttribute()
        Dim m As New Product_ProductAttribute_Mapping With {.ProductId = p.Id, .ProductAttributeId = a.Id, .AttributeControlTypeId = 1}
        en.Product_ProductAttribute_Mapping.AddObject(m)
        en.SaveChanges()
        For Each n In {"S", "M"}
            en.ProductAttributeValues.AddObject(New ProductAttributeValue With {.ProductAttributeMappingId = m.Id, .Name = tag & n})
        Next
        en.SaveChanges()
        Dim f As New frmVariants
        f.Show()
        Answer(Sub() Click(f.btnLoadExisting), DialogResult.OK)
        Dim db As New nopEntities
        Dim h = db.QuaneRexAttrHeaders.Single(Function(x) x.GroupName = p.Name & " (" & p.Sku & ")(" & a.Name & ")")
        Assert.Equal(a.Id, h.ProductAttributeId)
        Assert.Equal({tag & "M", tag & "S"}, db.QuaneRexAttrDetails.Where(Function(d) d.fkQuaneRexAttrHeaderId = h.Id).Select(Function(d) d.Name).OrderBy(Function(n) n).ToArray())
        Assert.NotEmpty(db.QuaneRexAttrHeader_ProductVariant_Mapping.Where(Function(x) x.fkQuaneRexAttrHeaderId = h.Id))

        ' Delete All empties the four QuaneRex tables and leaves the products' values
        Answer(Sub() Click(f.btnDelete), DialogResult.OK)
        db = New nopEntities
        Assert.Equal(0, db.QuaneRexAttrHeaders.Count() + db.QuaneRexAttrDetails.Count() + db.QuaneRexAttrDetail_PVAV_Mapping.Count() + db.QuaneRexAttrHeader_ProductVariant_Mapping.Count())
        Assert.Equal(2, Values(p, a).Count)
    End Sub

    <Fact>
    Public Sub PickingAddNewInAGroupsAttributeListShowsTheAddAttributePanel()
        Dim f As New frmVariants
        f.Show()
        Dim v = View(f.gvProducts2)
        v.CurrentCell = v(v.Columns("AttributeName").Index, Line(f.gvProducts2, Function(r) CStr(r.Cells(0).Value) = "*"))
        v.BeginEdit(True)
        Dim list = CType(v.EditingControl, ComboBox)
        list.SelectedIndex = list.FindStringExact("Add New")
        Application.DoEvents()
        Assert.True(f.Panel1.Visible)
    End Sub

    <Fact>
    Public Sub AttributeTableScriptThatCannotRunIsReported()
        quaneRex.My.MySettings.Default.Password = "wrong"
        Try
            Assert.Contains("denied", Answer(Sub() Call New clsCommon().DetermineIfNoTables(True)))
        Finally
            UseTestStore()
        End Try
    End Sub

    <Fact>
    Public Sub CombinationStockIsInsertedThenUpdated()
        Dim p = NewProduct()
        Dim a = NewAttribute()
        Dim v As New ProductVariant With {.ProductId = p.Id, .Sku = tag, .Name = tag & "V", .CreatedOnUtc = DateTime.UtcNow, .UpdatedOnUtc = DateTime.UtcNow}
        en.ProductVariants.AddObject(v)
        en.SaveChanges()
        Dim vm As New ProductVariant_ProductAttribute_Mapping With {.ProductVariantId = v.Id, .ProductAttributeId = a.Id}
        en.ProductVariant_ProductAttribute_Mapping.AddObject(vm)
        en.SaveChanges()
        en.ProductVariantAttributeValues.AddObject(New ProductVariantAttributeValue With {.ProductVariantAttributeId = vm.Id, .Name = tag & "S"})
        en.SaveChanges()

        Dim f As New frmProductAttrStock
        f.Show()
        f.txtSearchBy.Text = tag
        Click(f.btnGetProducts)
        f.gvProducts.CurrentRow = f.gvProducts.Rows(0).ChildRows(0)
        Application.DoEvents()
        ' A Stock that is not a number is reported and not written
        Assert.NotEqual("", Answer(Sub() EditCell(f.gvAttr, 0, "Stock", "many")))
        Assert.Empty(New nopEntities().ProductVariantAttributeCombinations.Where(Function(x) x.ProductVariantId = v.Id))
        EditCell(f.gvAttr, 0, "Stock", "7")
        Dim c = New nopEntities().ProductVariantAttributeCombinations.Single(Function(x) x.ProductVariantId = v.Id)
        Assert.Equal(7, c.StockQuantity)
        ' The row keeps the new combination's id, so the next edit of the row updates it
        EditCell(f.gvAttr, 0, "ERPItm", "E" & tag)
        c = New nopEntities().ProductVariantAttributeCombinations.Single(Function(x) x.ProductVariantId = v.Id)
        Assert.Equal({"7", "E" & tag}, {CStr(c.StockQuantity), c.ERPItem})
        ' Stock reads the stored combination back into the row; the next edit updates it
        Click(f.btnStock)
        EditCell(f.gvAttr, 0, "Stock", "8")
        c = New nopEntities().ProductVariantAttributeCombinations.Single(Function(x) x.ProductVariantId = v.Id)
        Assert.Equal({"8", "E" & tag}, {CStr(c.StockQuantity), c.ERPItem})
        ' A new search empties the combinations grid, so Stock has no rows left to read
        Click(f.btnGetProducts)
        Click(f.btnStock)
        Assert.Equal(0, f.gvAttr.Rows.Count)
    End Sub
End Class
