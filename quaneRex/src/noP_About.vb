''' <summary>
''' About dialog that, on load, fills its text boxes with license values read through clsLicMgr and
''' branding strings from ClsLanguages, then shows a logo read from the application folder. The logo
''' bitmap is kept in a field so it can be released when the form is disposed, and the button only
''' closes the form.
''' </summary>
Public NotInheritable Class noP_About

    Private lm As New clsLicMgr
    Private LoadedLogo As Bitmap

    Private Sub noP_About_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ProdNameLong As String
        Dim ImageFilePath As String
        Dim LogoName As String
        Dim NoStores As String = "0"
        Dim version As String = ""
        Dim orderid As String = ""

        Dim prodKey As String = ""

        ProdNameLong = ClsLanguages.GetControlText("998", "Brand", "Brand", "ProdNameLong", "")

        Text = String.Format("About {0}", ProdNameLong)

        ' Each license value is looked up by its key name through the license manager.
        NoStores = lm.ReadLicenseForKey("Stores")
        version = lm.ReadLicenseForKey("nopCVersion")

        prodKey = lm.ReadLicenseForKey("ProductNo")
        orderid = lm.ReadLicenseForKey("OrderNo")

        txtprodKey.Text = prodKey
        txtorder.Text = orderid

        txtEmailSales.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "SalesEmail", "")
        txtEmailSupport.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "SupportEmail", "")
        txtPhone1.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "Phone1", "")

        txtEmailSales.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "SalesEmail", "")
        txtProdnameLong.Text = ProdNameLong
        txtURL.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "URL", "")

        txtnopcversion.Text = ClsLanguages.GetControlText("998", "Brand", "Brand", "nopCVersion", "")

        txtappversion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)

        '---- logo
        LogoName = ClsLanguages.GetControlText(998, "Brand", "Brand", "LogoName", "")
        ImageFilePath = AppDomain.CurrentDomain.BaseDirectory
        Try
            ' Copying the file bitmap into a new Bitmap and disposing the original lets GDI+
            ' release its lock on the image file while the copy stays usable.
            Using CurrentImage As New Bitmap(ImageFilePath & LogoName)
                LoadedLogo = New Bitmap(CurrentImage)
            End Using
            PictureBox1.Image = LoadedLogo
        Catch ex As Exception
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "NoImage", ""))
        End Try


    End Sub

    Private Sub noP_About_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' LoadedLogo stays Nothing when the logo failed to load, so the check covers that path.
        If LoadedLogo IsNot Nothing Then LoadedLogo.Dispose()
    End Sub

    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        Close()

    End Sub

End Class
