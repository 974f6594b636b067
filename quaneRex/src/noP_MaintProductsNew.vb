' Builds the product maintenance form: the constructor reads whether media images are stored in
' the database, then fills the language dropdown from the language service, sets up the grid and
' the product and variant editors, loads the search criteria and applies translated labels. The
' editor setup places the shared rich-text editor field inside the products panel.
Imports QuaneRex.DAL
Imports System.Drawing
Imports QuaneRex.BAL

Partial Public Class noP_MaintProductsNew
    Inherits frmCommon

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        Try
            ' A missing or unparsable setting falls back to storing images in the database.
            gblMediaStoreInDb = CBool(a.GetSettings("Media.Images.StoreInDB"))
        Catch ex As Exception
            gblMediaStoreInDb = True
        End Try


        ' Add any initialization after the InitializeComponent() call.
        resizeForm()
        initLanguage()
        initDataGrid()
        initProductEditor()
        initProductVariantEditor()
        PopulateSearchCriteria()
        ClsLanguages.SetLabels(Me)

    End Sub

    Public Sub initLanguage()
        ddLanguage.Items.Clear()
        Dim LanguageList As List(Of QuaneRex.DAL.Language) = svcLanguage.GetLanguagesAll
        Dim itm As Telerik.WinControls.UI.RadListDataItem
        For Each p As QuaneRex.DAL.Language In LanguageList
            itm = New Telerik.WinControls.UI.RadListDataItem
            itm.Text = p.Name
            itm.Value = p.Id
            ddLanguage.Items.Add(itm)
        Next
        ' Defaults to the first language returned by the service.
        ddLanguage.SelectedIndex = 0
    End Sub



    Public Sub initProductEditor()
        fck1.Location = New System.Drawing.Point(7, 100)
        fck1.Name = "fck1"
        fck1.TabIndex = 110
        fck1.Size = New System.Drawing.Size(560, 250)
        ' Adding only when no control named fck1 exists keeps repeated calls from inserting it
        ' twice.
        If pnlProducts.Controls.Item("fck1") Is Nothing Then pnlProducts.Controls.Add(fck1)
        fck1.BringToFront()
    End Sub

    Dim clsconn As New QuaneRex.clsConnStrings
    ''' <summary>
    ''' Captured once when the form instance is created, not at each use.
    ''' </summary>
    Dim gblNow As System.DateTime = System.DateTime.Now

    Public fck1 As New quaneRex.WinFckEditor.FckEditor
    Public fck2 As New quaneRex.WinFckEditor.FckEditor
    Dim a As New clsCommon
    Dim myImageDir As String = System.AppDomain.CurrentDomain.BaseDirectory + "WebSiteImages\"
    Dim tblProduct As New List(Of Product)
    Dim svcProduct As New svcProduct
    Dim svcLookup As New svcLookup
    Dim svcCategory As New Categories
    Dim svcLanguage As New QuaneRex.DAL.svcLanguage
    Dim svcUrlRec As New QuaneRex.BAL.UrlRecord

End Class
