' Tests for the configuration screens, run against the test store, where each test adds rows keyed
' by its own tag. The Text helper reads captions back through ClsLanguages.GetControlText, so
' writes made by getall.LoadARow and saves made in the language and brand screens are checked by
' reading the same stored texts. Tests that change shared state (the brand URL, the licence file,
' the database name) put it back in Finally blocks. Dispose closes every form a test left open, so
' the next test starts with no windows.
Imports System.Windows.Forms
Imports quaneRex
Imports QuaneRex.DAL

''' <summary>
''' The Configure page's screens: nopCommerce globals (noP_Settings), language texts (frmLanguage),
''' branding (frmBrand) and getall's LoadARow, on rows each test adds (names start with "cfgt").
''' </summary>
Public Class ConfigureTests
    Implements IDisposable

    ''' <summary>
    ''' "cfgt" plus the first 8 hex digits of a new GUID gives a 12-character name; xUnit builds a
    ''' new instance for each test, so each test writes under its own form name.
    ''' </summary>
    Private ReadOnly tag As String = "cfgt" & Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New()
        ' Runs before each test's body, because xUnit constructs the class once per test.
        UseTestStore()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the open forms first, because Close removes each form from
        ' Application.OpenForms and changing a collection while enumerating it throws.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            f.Close()
        Next
    End Sub

    ''' <summary>
    ''' Passes empty strings for the other two arguments; for a language, form and control that were
    ''' never loaded, the result starts with "Language Error", as the first test asserts.
    ''' </summary>
    Private Shared Function Text(langNo As String, formName As String, controlName As String) As String
        Return quaneRex.My.MyProject.Forms.ClsLanguages.GetControlText(langNo, formName, "", controlName, "")
    End Function

    <Fact>
    Public Sub LoadARowInsertsThenUpdates()
        Dim ga As New getall
        ga.LoadARow("1", tag, "System.Windows.Forms.Label", "lblX", "first")
        Assert.Equal("first", Text("1", tag, "lblX"))
        ' The same language, form and control loaded again must replace the text rather than add a
        ' second row, so the read that follows gives "second".
        ga.LoadARow("1", tag, "System.Windows.Forms.Label", "lblX", "second")
        Assert.Equal("second", Text("1", tag, "lblX"))
        ' A control that was never loaded must give the same error text on every read.
        Assert.Equal(Text("1", tag, "lblY"), Text("1", tag, "lblY"))
        Assert.StartsWith("Language Error", Text("1", tag, "lblY"))
    End Sub

    <Fact>
    Public Sub SavedBrandFieldIsReadBack()
        ' Reads the stored brand URL (language "998") first, both to compare it with the box and
        ' to put it back in the Finally.
        Dim before = Text("998", "Brand", "URL")
        Dim f As New frmBrand
        f.Show()
        ' Lets the shown form handle its pending messages before the box is read.
        Application.DoEvents()
        Assert.Equal(before, f.txtURL.Text)
        Try
            f.txtURL.Text = "http://" & tag & ".example"
            Click(f.btn)
            Assert.Equal("http://" & tag & ".example", Text("998", "Brand", "URL"))
        Finally
            ' Restores the earlier URL through getall's default instance, with "Brand" as the form
            ' type.
            quaneRex.My.MyProject.Forms.getall.LoadARow("998", "Brand", "Brand", "URL", before)
        End Try
    End Sub

    <Fact>
    Public Sub EditedSettingIsSaved()
        Dim en As New nopEntities
        Dim st As New Setting With {.Name = tag, .Value = "old"}
        en.Settings.AddObject(st)
        ' SaveChanges gives st its Id, which is used to find the row again after the edit.
        en.SaveChanges()
        Dim f As New noP_Settings
        f.Show()
        Dim g = f.gvSettings
        EditCell(g, Line(g, Function(r) CStr(r.Cells("Name").Value) = tag), "Value", "new")
        ' A fresh context reads from the store rather than the cached entity, so the assertion
        ' proves the grid edit was saved.
        Assert.Equal("new", New nopEntities().Settings.Single(Function(x) x.Id = st.Id).Value)
    End Sub

    ''' <summary>Opens every screen of the main window's menu, each page of it shown, in the trial
    ''' and (with its product number in the licence file, still unlicensed) the full edition, and
    ''' lists every control that shows a "Language Error" instead of its caption.</summary>
    <Fact>
    Public Sub EveryScreenTheMenuOpensShowsItsCaptions()
        ' Menu controls, clicked in this order; the position of "lblImport" is used later to find
        ' the Excel import screen in the shown list.
        Dim menu = {"lblProductQuickEntry", "lblProductBulkEdit", "lblProductCrossSells", "lblImportRelatedProducts", "lblExcelOpManufacturers",
            "lblProductsDragandDropImages", "lblproductCategoryMapping", "lblproductmanufactmapping", "lblProductStoreMapping", "lblProductsEditVariants",
            "lblProductsAttrStock", "lblProductsEditRelatedproducts", "lblCatmaintain", "lblCatImportCategoriesExcel", "lblCategoryStoreMap",
            "lblManufacturersMaintain", "lblManMapToStore", "lblManufacturerImport", "lblStoreMaintainStores", "lblStoreProducttoStoreMap",
            "lblStoreCatToStore", "lblStoreManToStore", "lblImport", "lblExcelImportCategories", "lblExcelImportMultiLang", "lblExcelImportTierPrices",
            "lblConfigSetDatabase", "lblConfignopcommerceGlobals", "lblquanerexLicense", "lblExcelExport", "lblUtilRunSQL", "configLangEdit", "ConfigBrandPrefs"}
        Dim lic = IO.Path.Combine(Application.StartupPath, "QuaneRex.lic")
        Dim h As New RijnDaelEncrypter.HashCaller
        Dim errors As New List(Of String)
        Dim scan = Sub(screen As Control)
                       ' The screen itself is appended so that a caption on the form is checked
                       ' too; each hit is recorded as "screen.control".
                       For Each c In ClsLanguages.GetControls(screen).Append(screen)
                           If c.Text.Contains("Language Error") Then errors.Add(screen.Name & "." & c.Name)
                       Next
                   End Sub
        Try
            ' Two passes: Nothing writes no licence file (trial), and the second writes two
            ' encrypted fields joined by "|" and ended by CRLF.
            For Each licence In {Nothing, h.strEncrypt("ProductNo") & "|" & h.strEncrypt("NOPFU-ENXXX-XXXXX-XXXXX-XXXXX")}
                If licence IsNot Nothing Then IO.File.WriteAllText(lic, licence & vbCrLf)
                Answer(Sub()
                           Dim mdi As New frmMDI
                           mdi.Show()
                           scan(mdi)
                           Dim shown As New List(Of Form)
                           For Each name In menu
                               Click(mdi.Controls.Find(name, True)(0))
                               ' After each click, the opened screen is taken as the first control
                               ' in the right-hand panel.
                               Dim screen = mdi.SplitContainer1.Panel2.Controls(0)
                               shown.Add(CType(screen, Form))
                               ' Selects each page of every page view and pumps messages, so
                               ' controls on pages that are never shown by default are also
                               ' scanned with their captions set.
                               For Each pages In ClsLanguages.GetControls(screen).OfType(Of Telerik.WinControls.UI.RadPageView)()
                                   For Each pg In pages.Pages
                                       pages.SelectedPage = pg
                                       Application.DoEvents()
                                   Next
                               Next
                               scan(screen)
                           Next
                           ' A screen left is released, the Excel import's default instance is kept.
                           If Not shown(0).IsDisposed Then errors.Add("Quick Entry kept")
                           If shown(Array.IndexOf(menu, "lblImport")).IsDisposed Then errors.Add("Excel import released")
                           ' Load Controls opens as a window of its own
                           Click(mdi.confLoadControls)
                           ' Scans getall's default instance, the window that the Load Controls
                           ' click opens.
                           scan(quaneRex.My.MyProject.Forms.getall)
                           ' Disposes the main window so that the next pass builds a new one with
                           ' the licence file then present.
                           mdi.Dispose()
                       End Sub)
            Next
        Finally
            ' Removes the licence file and resets the default main window's licence flag and
            ' version, so later tests see an unlicensed program.
            IO.File.Delete(lic)
            quaneRex.My.MyProject.Forms.frmMDI.isLicensed = False
            quaneRex.My.MyProject.Forms.frmMDI.Version = Nothing
        End Try
        Assert.Empty(errors)
    End Sub

    <Fact>
    Public Sub TestedDatabaseSettingsAreSavedAndShownAgain()
        Dim s = quaneRex.My.MySettings.Default
        ' Keeps the current database name so the Finally can restore and save it.
        Dim db = s.DatabaseName
        Try
            Dim f As New noP_frmConfig
            f.Show()
            f.txtDBName.Text = tag
            f.txtnopCVersion.Text = "2.70"
            Click(f.btnTest)
            f.Close()
            ' A new MySettings instance reads the saved settings, so this proves btnTest saved the
            ' name rather than only setting it in memory.
            Assert.Equal(tag, New quaneRex.My.MySettings().DatabaseName)
            Dim again As New noP_frmConfig
            again.Show()
            Assert.Equal(tag, again.txtDBName.Text)
            ' The store's own version is checked, whatever version is typed.
            again.txtDBName.Text = db
            again.txtnopCVersion.Text = "2.80"
            Click(again.btnTest)
            Assert.True(again.btnSet.Enabled, again.lblerr.Text)
        Finally
            s.DatabaseName = db
            s.Save()
        End Try
    End Sub

    <Fact>
    Public Sub EditedLanguageTextIsSaved()
        ' Seeds a row under this test's form name so the language grid has a row to find by
        ' FormName.
        quaneRex.My.MyProject.Forms.getall.LoadARow("1", tag, "System.Windows.Forms.Label", "lblX", "before")
        Dim f As New frmLanguage
        f.Show()
        Dim g = f.RadGridView1
        EditCell(g, Line(g, Function(r) CStr(r.Cells("FormName").Value) = tag), "ControlText", "after")
        ' Reading through GetControlText proves the grid edit reached the stored texts.
        Assert.Equal("after", Text("1", tag, "lblX"))
    End Sub
End Class
