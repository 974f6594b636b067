Partial Class frmMDI
    Inherits frmCommon

    Private Sub ddTheme_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles ddTheme.SelectedIndexChanged
        ' Only the Office2010Silver theme definition is deserialized here before the application
        ' theme name is set.
        Dim theme As New Telerik.WinControls.Themes.Office2010SilverTheme()
        theme.DeserializeTheme()
        ' The display text is mapped to a theme name, so an unmapped entry sets the application
        ' theme name to an empty string.
        Telerik.WinControls.ThemeResolutionService.ApplicationThemeName = determineThemeName(Me.ddTheme.Text)

        ' Saves the raw display text, not the mapped name, so choosing Metro stores "Metro" rather
        ' than "TelerikMetro".
        getall.LoadARow("998", "Brand", "Brand", "ThemeName", ddTheme.Text)
    End Sub
    ''' <summary>
    ''' Maps a display name to a theme name by exact string match; any unmatched input, including an
    ''' empty one, falls through to an empty result.
    ''' </summary>
    Public Function determineThemeName(myTheme As String) As String
        Dim whichTheme As String = ""

        If myTheme = "Aqua" Then
            whichTheme = "Aqua"
        ElseIf myTheme = "Breeze" Then
            whichTheme = "Breeze"
        ElseIf myTheme = "Desert" Then
            whichTheme = "Desert"
        ElseIf myTheme = "Office2007Silver" Then
            whichTheme = "Office2007Silver"
        ElseIf myTheme = "Office2010Silver" Then
            whichTheme = "Office2010Silver"
        ElseIf myTheme = "Office2010Blue" Then
            whichTheme = "Office2010Blue"
        ElseIf myTheme = "Office2010Black" Then
            whichTheme = "Office2010Black"
        ElseIf myTheme = "Metro" Then
            ' The only mapping that changes the name: "Metro" becomes "TelerikMetro".
            whichTheme = "TelerikMetro"
        ElseIf myTheme = "Windows7" Then
            whichTheme = "Windows7"
        End If

        Return whichTheme
    End Function
    ''' <summary>
    ''' Each click builds a new child form and passes it to SetChildPropertiesandShow.
    ''' </summary>
    Private Sub lblExcelOpManufacturers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblExcelOpManufacturers.Click
        SetChildPropertiesandShow(New noP_frmImportManufacturers)
    End Sub
    Private Sub lblProductQuickEntry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductQuickEntry.Click
        SetChildPropertiesandShow(New noP_MaintProductsQuickEntry)
    End Sub
    Private Sub lblProductBulkEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductBulkEdit.Click
        SetChildPropertiesandShow(New frmBulkEdit)
    End Sub

    Private Sub lblProductCrossSells_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProductCrossSells.Click
        SetChildPropertiesandShow(New noP_MaintProductsCrossSell)
    End Sub

    Private Sub lblImportRelatedProducts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblImportRelatedProducts.Click
        ' Follows the same pattern, with a new instance on every click.
        SetChildPropertiesandShow(New noP_frmImportRelatedProducts)
    End Sub

End Class
