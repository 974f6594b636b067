Imports System.Data.SqlServerCe
Imports VM.xPort.ExcelClient
Imports QuaneRex.BAL
Imports QuaneRex.DAL
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports System.ComponentModel
Imports Telerik.Data


Partial Public Class frmMDI
    Inherits frmCommon

    ''' <summary>
    ''' Embeds a screen into the right-hand panel of the split container. The parameter has no
    ''' declared type, so every property below is set through late binding at run time, and an
    ''' object that lacks one of these members fails only when that line runs. The form is parented,
    ''' maximised, docked to fill, and stripped of icon, taskbar entry, maximise button, control box
    ''' and border. As a result it looks like part of the main window rather than a separate one.
    ''' The same object is returned; the menu handlers here ignore the result.
    ''' </summary>
    Public Function SetChildPropertiesandShow(ByVal child)

        child.TopLevel = False
        child.WindowState = FormWindowState.Maximized
        child.Dock = DockStyle.Fill
        child.ShowIcon = False
        child.ShowInTaskbar = False
        child.MaximizeBox = False
        child.ControlBox = False
        child.FormBorderStyle = FormBorderStyle.None
        ' Clearing before adding keeps exactly one child screen in the panel; opening any menu
        ' entry takes the previously shown screen out of the panel.
        Dim oldControls(SplitContainer1.Panel2.Controls.Count - 1) As Control
        SplitContainer1.Panel2.Controls.CopyTo(oldControls, 0)
        SplitContainer1.Panel2.Controls.Clear()
        For Each old As Control In oldControls
            ' Default instances keep their state across clicks, and the imports that run on a worker
            ' thread may still be writing to their screen, so only the other screens are released.
            If old IsNot child AndAlso Not TypeOf old Is frmImportXLSNew AndAlso Not TypeOf old Is frmUtilSQL _
                    AndAlso Not TypeOf old Is noP_frmImportManufacturers AndAlso Not TypeOf old Is noP_frmImportLanguages _
                    AndAlso Not TypeOf old Is noP_frmImportCategories AndAlso Not TypeOf old Is noP_frmImportTierPrices Then
                old.Dispose()
            End If
        Next
        SplitContainer1.Panel2.Controls.Add(child)
        ' Show comes last, after the form is parented, docked and added to the panel, so it first
        ' appears already fitted to the panel rather than as a free window.
        child.Show()

        ' Assigning to the function name sets the return value, which is the same object that was
        ' passed in.
        SetChildPropertiesandShow = child

    End Function

    Private Sub lblProductsEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


        SetChildPropertiesandShow(New noP_MaintProductsQuickEntry)


    End Sub

    ''' <summary>
    ''' Each of these menu handlers builds a new instance of its screen on every click and hands it
    ''' to SetChildPropertiesandShow, so no screen state survives between clicks.
    ''' </summary>
    Private Sub lblProductsDragandDropImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductsDragandDropImages.Click

        SetChildPropertiesandShow(New noP_MaintImages)

    End Sub

    Private Sub lblproductCategoryMapping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblproductCategoryMapping.Click

        SetChildPropertiesandShow(New noP_MaintProductCategoryMapping)

    End Sub

    Private Sub lblproductmanufactmapping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblproductmanufactmapping.Click

        SetChildPropertiesandShow(New noP_MaintProductManufacturerMapping)

    End Sub

    Private Sub lblProductStoreMapping_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductStoreMapping.Click

        SetChildPropertiesandShow(New noP_MaintProductStoreMapping)

    End Sub

    Private Sub lblProductsEditVariants_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductsEditVariants.Click

        SetChildPropertiesandShow(New frmVariants)

    End Sub

    Private Sub lblProductsAttrStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductsAttrStock.Click
        SetChildPropertiesandShow(New frmProductAttrStock)
    End Sub

    Private Sub lblEditRelatedproducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductsEditRelatedproducts.Click

        SetChildPropertiesandShow(New noP_MaintRelatedProducts)

    End Sub

    Private Sub lblCatmaintain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCatmaintain.Click

        SetChildPropertiesandShow(New noP_Categories)

    End Sub

    Private Sub lblCatImportCategoriesExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCatImportCategoriesExcel.Click

        SetChildPropertiesandShow(New noP_frmImportCategories)
    End Sub

    Private Sub lblCategoryStoreMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCategoryStoreMap.Click

        ' The same screen is also reachable from the stores menu; both entries create separate
        ' fresh instances.
        SetChildPropertiesandShow(New frmCategoryStoreMapping)


    End Sub

    Private Sub lblManufacturersMaintain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblManufacturersMaintain.Click
        SetChildPropertiesandShow(New frmMaintManufacturers)


    End Sub

    Private Sub lblManMapToStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblManMapToStore.Click

        SetChildPropertiesandShow(New frmManufacturerStoreMapping)

    End Sub

    Private Sub lblManufacturerImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblManufacturerImport.Click

        SetChildPropertiesandShow(New noP_frmImportManufacturers)


    End Sub

    Private Sub lblStoreMaintainStores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStoreMaintainStores.Click

        SetChildPropertiesandShow(New frmMaintStores)

    End Sub

    Private Sub lblStoreProducttoStoreMap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStoreProducttoStoreMap.Click

        ' Same screen as the product-to-store entry in the products menu; this click builds its
        ' own new instance rather than reusing the one opened there.
        SetChildPropertiesandShow(New noP_MaintProductStoreMapping)

    End Sub

    Private Sub lblStoreCatToStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStoreCatToStore.Click

        ' Same screen as the category-to-store entry in the categories menu, again as a fresh
        ' instance.
        SetChildPropertiesandShow(New frmCategoryStoreMapping)

    End Sub

    Private Sub lblStoreManToStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblStoreManToStore.Click

        ' Same screen as the manufacturer-to-store entry in the manufacturers menu, again as a
        ' fresh instance.
        SetChildPropertiesandShow(New frmManufacturerStoreMapping)

    End Sub

    Private Sub lblImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblImport.Click
        ' No New here: this uses the Visual Basic default instance of frmImportXLSNew, so repeated
        ' clicks reuse one object and whatever state it holds, unlike most entries, which create a
        ' new form each time.
        SetChildPropertiesandShow(frmImportXLSNew)
    End Sub

    Private Sub lblExcelImportCategories_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelImportCategories.Click
        ' Same import screen as the categories menu entry, created anew on each click.
        SetChildPropertiesandShow(New noP_frmImportCategories)
    End Sub

    Private Sub lblExcelImportMultiLang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelImportMultiLang.Click
        SetChildPropertiesandShow(New noP_frmImportLanguages)
    End Sub

    Private Sub lblExcelImportTierPrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelImportTierPrices.Click

        SetChildPropertiesandShow(New noP_frmImportTierPrices)

    End Sub

    Private Sub lblUtilRemoveImagemaps_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUtilRemoveImagemaps.Click

        ' The destructive utilities all delegate to the Remove routines below, each of which asks
        ' for two confirmations before deleting anything.
        RemoveImageMappings()

    End Sub

    Private Sub lblutilRemovedatabaseimages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblutilRemovedatabaseimages.Click

        RemoveDBImages()

    End Sub

    Private Sub lblutilremovemanufacturers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblutilremovemanufacturers.Click

        RemoveManufacturers()

    End Sub

    Private Sub lblutilRemoveManufacturer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblutilRemoveManufacturerMaps.Click

        RemoveManufacturerMappings()

    End Sub

    Private Sub lblutilremoveallproducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblutilremoveallproducts.Click

        RemoveProducts()

    End Sub


    Private Sub lblConfigSetDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblConfigSetDatabase.Click

        SetChildPropertiesandShow(New noP_frmConfig)

    End Sub

    Private Sub lblConfignopcommerceGlobals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblConfignopcommerceGlobals.Click

        SetChildPropertiesandShow(New noP_Settings)

    End Sub

    Private Sub lblQuaneRexCompareEditions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuaneRexCompareEditions.Click

        ' The web address goes to xdg-open, which opens it in the user's default browser (Mono's
        ' Process.Start of a bare address finds no file); the tool does not wait for the page.
        System.Diagnostics.Process.Start("xdg-open", "http://www.storetool.example/topic/20-fast-and-easy-store-administration.aspx")

    End Sub
    Private Sub lblQuanerexPurchaseQuanerex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuanerexPurchaseQuanerex.Click

        System.Diagnostics.Process.Start("xdg-open", "http://www.storetool.example/BuyStoreTool.aspx")

    End Sub

    Private Sub lblquanerexLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblquanerexLicense.Click

        SetChildPropertiesandShow(New frmLicense)

    End Sub


    Private Sub lblQuaneRexSupportForums_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuaneRexSupportForums.Click

        System.Diagnostics.Process.Start("xdg-open", "http://www.storetool.example/boards/")

    End Sub
    Private Sub lblQuaneRexContactSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuaneRexContactSupport.Click

        System.Diagnostics.Process.Start("xdg-open", "http://www.storetool.example/topic/14-support-options.aspx")

    End Sub
    Private Sub lblQuaneRexQuanerexdotcom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuaneRexQuanerexdotcom.Click

        System.Diagnostics.Process.Start("xdg-open", "http://www.storetool.example")

    End Sub

    Private Sub lblQuanerexAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblQuanerexAbout.Click
        ' Uses the default instance of noP_About and shows it modally, centred on the screen
        ' instead of inside the panel. The main window is therefore blocked until the dialog
        ' closes.
        With noP_About
            .StartPosition = FormStartPosition.CenterScreen
            .ShowDialog()
        End With
    End Sub

    Private Sub lblExcelExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelExport.Click

        SetChildPropertiesandShow(New frmExportToExcel)

    End Sub

    Private Sub lblUtilRemoveAttr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUtilRemoveAttr.Click

        RemoveProductAttributes()

    End Sub

    Private Sub lblUtilSpecs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUtilSpecs.Click

        RemoveSpecifications()

    End Sub

    Private Sub lblUtilRunSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUtilRunSQL.Click

        ' Default instance again, so the SQL utility keeps its state across clicks, as the Excel
        ' import screen does.
        SetChildPropertiesandShow(frmUtilSQL)

    End Sub

    Private Sub lblExitClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExitClose.Click
        ' Application.Exit asks every open form to close and ends the message loops. The End
        ' statement that follows then stops the process at once, so shutdown completes even if a
        ' form's closing handler tried to keep it open.
        Application.Exit()
        End
    End Sub

    Private Sub configLangEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles configLangEdit.Click

        SetChildPropertiesandShow(New frmLanguage())

    End Sub

    Private Sub ConfigBrandPrefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigBrandPrefs.Click

        SetChildPropertiesandShow(New frmBrand)

    End Sub

    Private Sub confLoadControls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles confLoadControls.Click

        ' getall is shown through its default instance as a separate modeless window, not docked
        ' into the panel like the other screens.
        getall.Show()

    End Sub

    ''' <summary>
    ''' Decides whether this copy runs licensed and returns the outcome through two side effects:
    ''' the isLicensed flag and the ByRef retLicMessage text for the caller to display. The decision
    ''' uses regno, the stored order number and a registration query that identifies this computer.
    ''' The message is cleared first, so callers see an empty string unless a branch below fills it.
    ''' </summary>
    Function LicenseVer(ByRef retLicMessage As String) As String

        Dim regstr As String
        'Check the value of the last character entered in the Registration Number. 
        retLicMessage = ""

        ' A value of "NF" leaves at once with an empty message and isLicensed untouched.
        If regno = "NF" Then Exit Function

        ' Mid(regno, Len(regno), 1) takes the last character: for "ABCD1T" it is "T", so the trial
        ' branch runs. A whole value of "Empty" takes the same branch.
        If Mid(regno, Len(regno), 1) = "T" Or regno = "Empty" Then  ';If the last character is the letter "T" then leave but first set 
            'license key to false
            isLicensed = False
            ' The trial text is looked up under "Brand" / "TrialEdition" in the language table for
            ' the current LanguageCode.
            retLicMessage = ClsLanguages.GetControlText(LanguageCode, "Brand", "Brand", "TrialEdition", "")
            Exit Function
        Else
            Dim OrderNo As String


            Dim mn, cn As String
            mn = Environment.MachineName

            cn = Environment.UserDomainName
            ' Builds "domain\machine" and keeps at most the first 50 characters. For domain "CORP"
            ' and machine "PC01" this gives "CORP\PC01", 9 characters, which the cut leaves
            ' unchanged; longer names lose their tail.
            regstr = Mid(cn & "\" & mn, 1, 50)
            ' Trim removes leading and trailing spaces, and the result dv is the identity string
            ' sent in the registration query below.
            Dim dv = regstr.Trim


            ' The value "NF" returned here is treated below as a reason to skip the machine query.
            OrderNo = lm.ReadLicenseForKey("OrderNo")

            ' Either condition skips the remote query entirely. In that case isLicensed keeps
            ' whatever value it had until the NOPFR test further down.
            If Mid(regno, 1, 5) = "NOPFR" Or OrderNo = "NF" Then


            Else

                'Test to determine if this machine is in fact registered


                Dim machineisregistered As Boolean

                ' The order number and this computer's identity string are sent, and the Boolean
                ' answer alone sets isLicensed for values without the NOPFR prefix. Nothing in
                ' this method catches an exception from the call, so any such exception reaches
                ' the caller.
                machineisregistered = we.DetermineIfMachineIsRegistered(OrderNo, dv)
                If machineisregistered = True Then
                    isLicensed = True
                Else

                    ' Two outputs for the same failure: the ByRef text the caller shows later, and
                    ' an immediate message box. Both name the order number.
                    retLicMessage = " This machine is not licensed for the order number " & OrderNo & ". ** Trial version restrictions **"
                    MessageBox.Show("This machine is not licensed for the order number " & OrderNo & ".  Please either use a different order number or purchase additional seats as needed.")
                    isLicensed = False
                End If


            End If

            'Determine if the frist 5 characters are "NOPFR".  If they are, then let em in because they are getting the free version of quanerex.

            If Mid(regno, 1, 5) = "NOPFR" Then

                ' This test runs after the machine check, so within this branch a NOPFR prefix
                ' always ends with isLicensed True, whatever the query returned.
                isLicensed = True
            End If


        End If

    End Function

    ''' <summary>
    ''' Deletes every product after two confirmations. Each prompt offers Yes, No and Cancel; only
    ''' Yes on the first and then Yes on the second reaches the delete. No or Cancel at either step
    ''' falls into an empty branch and returns with nothing changed. Prompt texts and titles are
    ''' looked up by message id in the language table for the current LanguageCode, so wording
    ''' changes belong there. Every delete routine below follows this same pattern.
    ''' </summary>
    Sub RemoveProducts()
        Dim res As System.Windows.Forms.DialogResult
        ' The first prompt uses text mdi3. The title mdi4 is shared by both confirmation prompts
        ' of every delete routine here.
        res = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi3", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If res = System.Windows.Forms.DialogResult.Yes Then
            Dim res1 As System.Windows.Forms.DialogResult
            res1 = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi5", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If res1 = System.Windows.Forms.DialogResult.Yes Then

                ' Creates a local service object instead of using the svcProduct field.
                Dim dapro As New quaneRex.DAL.svcProduct
                Dim dara As New quaneRex.DAL.svcProduct

                Try

                Catch ex As Exception
                    MessageBox.Show(ex.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi6", ""), MessageBoxButtons.OK)
                End Try
                Try

                    ' If this call throws, the success box is skipped and the catch shows the
                    ' exception text under the mdi8 title; the form keeps running.
                    dapro.DeleteAllProducts()


                    ' Success boxes across all the delete routines share the title mdi12; only the
                    ' body text id differs.
                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi7", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi8", ""), MessageBoxButtons.OK)
                End Try

            ElseIf res1 = System.Windows.Forms.DialogResult.No Then


            ElseIf res1 = System.Windows.Forms.DialogResult.Cancel Then


            End If

        ElseIf res = System.Windows.Forms.DialogResult.No Then


        ElseIf res = System.Windows.Forms.DialogResult.Cancel Then


        End If
    End Sub


    ''' <summary>
    ''' Deletes all stored pictures through the shared svcProduct field, guarded by the two prompts
    ''' mdi9 and mdi10.
    ''' </summary>
    Private Sub RemoveDBImages()
        Dim res As System.Windows.Forms.DialogResult
        res = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi9", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If res = System.Windows.Forms.DialogResult.Yes Then
            Dim res1 As System.Windows.Forms.DialogResult
            res1 = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi10", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If res1 = System.Windows.Forms.DialogResult.Yes Then

                Try

                    ' A failure here is reported under the mdi13 title and leaves the success box
                    ' unshown.
                    svcProduct.DeleteAllPictures()

                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi11", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi13", ""), MessageBoxButtons.OK)
                End Try

            ElseIf res1 = System.Windows.Forms.DialogResult.No Then


            ElseIf res1 = System.Windows.Forms.DialogResult.Cancel Then


            End If

        ElseIf res = System.Windows.Forms.DialogResult.No Then


        ElseIf res = System.Windows.Forms.DialogResult.Cancel Then


        End If
    End Sub

    ''' <summary>
    ''' Calls DeleteAllProductPictures, a different call from the DeleteAllPictures used by
    ''' RemoveDBImages, behind the prompts mdi14 and mdi15. Running one does not run the other.
    ''' </summary>
    Private Sub RemoveImageMappings()
        Dim res As System.Windows.Forms.DialogResult
        res = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi14", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If res = System.Windows.Forms.DialogResult.Yes Then
            Dim res1 As System.Windows.Forms.DialogResult
            res1 = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi15", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If res1 = System.Windows.Forms.DialogResult.Yes Then
                Try

                    ' Exceptions are caught below and shown with the mdi17 title; success uses
                    ' text mdi16.
                    svcProduct.DeleteAllProductPictures()


                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi16", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi17", ""), MessageBoxButtons.OK)


                End Try

            ElseIf res1 = System.Windows.Forms.DialogResult.No Then


            ElseIf res1 = System.Windows.Forms.DialogResult.Cancel Then


            End If

        ElseIf res = System.Windows.Forms.DialogResult.No Then


        ElseIf res = System.Windows.Forms.DialogResult.Cancel Then


        End If
    End Sub
    ''' <summary>
    ''' Calls DeleteAllProductManufacturerMapping on the shared field behind the prompts mdi18 and
    ''' mdi19. Success shows mdi20 and failure is titled mdi21.
    ''' </summary>
    Private Sub RemoveManufacturerMappings()
        Dim res As System.Windows.Forms.DialogResult
        res = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi18", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If res = System.Windows.Forms.DialogResult.Yes Then
            Dim res1 As System.Windows.Forms.DialogResult
            res1 = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi19", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If res1 = System.Windows.Forms.DialogResult.Yes Then
                Try

                    svcProduct.DeleteAllProductManufacturerMapping()

                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi20", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi21", ""), MessageBoxButtons.OK)
                End Try

            ElseIf res1 = System.Windows.Forms.DialogResult.No Then


            ElseIf res1 = System.Windows.Forms.DialogResult.Cancel Then


            End If

        ElseIf res = System.Windows.Forms.DialogResult.No Then


        ElseIf res = System.Windows.Forms.DialogResult.Cancel Then


        End If
    End Sub
    ''' <summary>
    ''' Deletes all manufacturers through the shared field. The second prompt uses id mdi90 rather
    ''' than the next number in sequence, so that entry must exist in the language table for the
    ''' prompt to show the intended text.
    ''' </summary>
    Private Sub RemoveManufacturers()
        Dim res As System.Windows.Forms.DialogResult
        res = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi22", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If res = System.Windows.Forms.DialogResult.Yes Then
            Dim res1 As System.Windows.Forms.DialogResult
            res1 = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi90", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If res1 = System.Windows.Forms.DialogResult.Yes Then

                Try

                    ' Success shows mdi23; a thrown exception is shown under mdi24 instead.
                    svcProduct.DeleteAllManufacturer()

                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi23", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi24", ""), MessageBoxButtons.OK)
                End Try

            ElseIf res1 = System.Windows.Forms.DialogResult.No Then


            ElseIf res1 = System.Windows.Forms.DialogResult.Cancel Then


            End If

        ElseIf res = System.Windows.Forms.DialogResult.No Then


        ElseIf res = System.Windows.Forms.DialogResult.Cancel Then


        End If
    End Sub
    ''' <summary>
    ''' Removes product attributes with a local svcAttributes object, behind the prompts mdi31 and
    ''' mdi32.
    ''' </summary>
    Private Sub RemoveProductAttributes()
        Dim res As System.Windows.Forms.DialogResult
        res = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi31", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If res = System.Windows.Forms.DialogResult.Yes Then
            Dim res1 As System.Windows.Forms.DialogResult
            res1 = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi32", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If res1 = System.Windows.Forms.DialogResult.Yes Then
                Dim dasp As New quaneRex.DAL.svcAttributes
                Try

                    ' Three deletes run in this order inside one Try. If the second throws, the
                    ' attributes are already gone, the mapping delete is never attempted, and only
                    ' the mdi34 error box appears; nothing here undoes the first delete.
                    dasp.DeleteAllProductAttributes()
                    dasp.DeleteAllProductAttributeValues()
                    dasp.DeleteAllProduct_ProductAttribute_Mapping()

                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi33", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi34", ""), MessageBoxButtons.OK)
                End Try
            ElseIf res1 = System.Windows.Forms.DialogResult.No Then

            ElseIf res1 = System.Windows.Forms.DialogResult.Cancel Then
            End If

        ElseIf res = System.Windows.Forms.DialogResult.No Then
        ElseIf res = System.Windows.Forms.DialogResult.Cancel Then
        End If
    End Sub

    ''' <summary>
    ''' Removes specification data with a local svcSpecifications object, behind the prompts mdi35
    ''' and mdi36.
    ''' </summary>
    Private Sub RemoveSpecifications()
        Dim res As System.Windows.Forms.DialogResult
        res = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi35", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If res = System.Windows.Forms.DialogResult.Yes Then
            Dim res1 As System.Windows.Forms.DialogResult
            res1 = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi36", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If res1 = System.Windows.Forms.DialogResult.Yes Then

                Dim dasp As New quaneRex.DAL.svcSpecifications
                Try
                    ' Same sequence rule as the attribute routine: a failure partway leaves the
                    ' earlier deletes done and the later ones unattempted, and the error is shown
                    ' under mdi38 instead of the mdi37 success text.
                    dasp.DeleteAllSpecificationAttributes()
                    dasp.DeleteAllSpecificationAttributeOptions()
                    dasp.DeleteAllProduct_SpecificationAttribute_Mapping()

                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi37", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi38", ""), MessageBoxButtons.OK)
                End Try

            ElseIf res1 = System.Windows.Forms.DialogResult.No Then


            ElseIf res1 = System.Windows.Forms.DialogResult.Cancel Then


            End If

        ElseIf res = System.Windows.Forms.DialogResult.No Then


        ElseIf res = System.Windows.Forms.DialogResult.Cancel Then


        End If
    End Sub

    ''' <summary>
    ''' Handles the tier-price delete inline rather than through a separate routine, using the same
    ''' two-prompt pattern with mdi39 and mdi40. It works on a locally created svcProduct.
    ''' </summary>
    Private Sub lblUtilityRemoveTierPrices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblUtilityRemoveTierPrices.Click

        Dim res As System.Windows.Forms.DialogResult
        res = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi39", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
        If res = System.Windows.Forms.DialogResult.Yes Then
            Dim res1 As System.Windows.Forms.DialogResult
            res1 = MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi40", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi4", ""), MessageBoxButtons.YesNoCancel)
            If res1 = System.Windows.Forms.DialogResult.Yes Then

                Dim dasp As New quaneRex.DAL.svcProduct
                Try
                    ' Success shows mdi41; an exception is shown under the mdi42 title and the
                    ' form keeps running.
                    dasp.DeleteAllTierPrices()

                    MessageBox.Show(ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi41", ""), ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi12", ""), MessageBoxButtons.OK)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, ClsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "mdi42", ""), MessageBoxButtons.OK)
                End Try

            ElseIf res1 = System.Windows.Forms.DialogResult.No Then


            ElseIf res1 = System.Windows.Forms.DialogResult.Cancel Then


            End If

        ElseIf res = System.Windows.Forms.DialogResult.No Then


        ElseIf res = System.Windows.Forms.DialogResult.Cancel Then


        End If

    End Sub

    Private Sub lblExitRestart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExitRestart.Click

        ' The new copy is launched before this one exits, so for a short time both processes run
        ' side by side. Reversing the two lines would end this process before the relaunch could
        ' happen.
        System.Diagnostics.Process.Start(Application.ExecutablePath)
        Application.Exit()
    End Sub

    Private Sub GetTheme()

        ' Items.Add does not check for duplicates, so calling GetTheme more than once lists each
        ' of these three names again.
        ddTheme.Items.Add("Office2010Silver")
        ddTheme.Items.Add("Office2010Blue")
        ddTheme.Items.Add("Office2010Black")

    End Sub

End Class
