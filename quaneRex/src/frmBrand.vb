' Lets a user view and edit a set of branding values (contact emails, phones, product names, URL,
' logo and theme name) and pick an application theme. On load, the theme list is filled and each
' value is read by name through ClsLanguages.GetControlText under the same "998", "Brand", "Brand"
' keys. The save button writes each text back through getall.LoadARow using matching keys.
' Choosing a theme in the drop-down applies it to the application at once through Telerik's
' ThemeResolutionService.
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Themes

Public Class frmBrand


    Private Sub frmBrand_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The confirmation label stays hidden until a save is attempted.
        Me.lblConfirmation.Visible = False
        ' The theme list is filled before GetData writes the stored theme name into the
        ' drop-down's text.
        GetTheme()
        GetData()
    End Sub

    Private Sub GetTheme()
        Me.ddTheme.Items.Add("Breeze")
        Me.ddTheme.Items.Add("Desert")
        Me.ddTheme.Items.Add("Office2010Silver")
        Me.ddTheme.Items.Add("Office2010Blue")
        Me.ddTheme.Items.Add("Office2010Black")
        Me.ddTheme.Items.Add("Metro")
    End Sub

    Private Sub GetData()
        ' The value names here must match the ones btn_Click writes, or saved values will not
        ' reload.
        Me.txtEmailSales.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "SalesEmail", "")
        Me.txtEmailSupport.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "SupportEmail", "")
        Me.txtPhone1.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "Phone1", "")
        Me.txtPhone2.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "Phone2", "")

        Me.txtEmailSales.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "SalesEmail", "")
        Me.txtProdName.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "ProdName", "")
        Me.txtProdnameLong.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "ProdNameLong", "")
        Me.txtURL.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "URL", "")
        Me.txtLogo.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "LogoName", "")
        Me.ddTheme.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "ThemeName", "")
    End Sub

    Private Sub btn_Click(sender As Object, e As EventArgs) Handles btn.Click
        ' The label is shown before any write. On success it keeps its designer text; on failure
        ' the catch replaces it with error detail.
        Me.lblConfirmation.Visible = True
        Try
            ' Writes run in order, and an exception in one skips every call after it.
            getall.LoadARow("998", "Brand", "Brand", "SalesEmail", Me.txtEmailSales.Text)
            getall.LoadARow("998", "Brand", "Brand", "SupportEmail", Me.txtEmailSupport.Text)
            getall.LoadARow("998", "Brand", "Brand", "Phone1", Me.txtPhone1.Text)
            getall.LoadARow("998", "Brand", "Brand", "Phone2", Me.txtPhone2.Text)
            getall.LoadARow("998", "Brand", "Brand", "SalesEmail", Me.txtEmailSales.Text)
            getall.LoadARow("998", "Brand", "Brand", "ProdName", Me.txtProdName.Text)
            getall.LoadARow("998", "Brand", "Brand", "ProdNameLong", Me.txtProdnameLong.Text)
            getall.LoadARow("998", "Brand", "Brand", "URL", Me.txtURL.Text)
            getall.LoadARow("998", "Brand", "Brand", "LogoName", Me.txtLogo.Text)
            getall.LoadARow("998", "Brand", "Brand", "ThemeName", Me.ddTheme.Text)
        Catch ex As Exception
            ' When there is an inner exception, its full ToString text, including its stack trace,
            ' is shown instead of the outer message.
            If ex.InnerException IsNot Nothing Then
                Me.lblConfirmation.Text = ex.InnerException.ToString
            Else
                Me.lblConfirmation.Text = ex.Message
            End If
        End Try
    End Sub

    Private Sub ddTheme_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles ddTheme.SelectedIndexChanged
        Dim myTheme As New Office2007SilverTheme
        myTheme.DeserializeTheme()
        ' The selected display name is mapped to a Telerik theme name, which is then set as the
        ' application-wide theme.
        Telerik.WinControls.ThemeResolutionService.ApplicationThemeName = determineThemeName(Me.ddTheme.Text)
    End Sub
    ''' <summary>
    ''' Most display names pass through unchanged; only "Metro" becomes "TelerikMetro". Any text not
    ''' listed returns an empty string.
    ''' </summary>
    Public Function determineThemeName(myTheme As String) As String
        Dim strTheme As String = ""

        Select Case myTheme
            Case "Aqua"
                strTheme = "Aqua"
            Case "Breeze"
                strTheme = "Breeze"
            Case "Desert"
                strTheme = "Desert"
            Case "Office2007Silver"
                strTheme = "Office2007Silver"
            Case "Office2010Silver"
                strTheme = "Office2010Silver"
            Case "Office2010Blue"
                strTheme = "Office2010Blue"
            Case "Office2010Black"
                strTheme = "Office2010Black"
            Case "Metro"
                strTheme = "TelerikMetro"
            Case "Windows7"
                strTheme = "Windows7"
        End Select

        Return strTheme
    End Function
End Class
