Imports QuaneRex.DAL

''' <summary>
''' Lets staff browse, edit, add and delete stores. The tree lists stores loaded from the store
''' service, clicking a node loads that store into the text boxes, and the buttons write the boxes
''' back through the same service. The hidden label lblPID carries the current store id between
''' these handlers, and empty text means a new store, so Save inserts rather than updates.
''' SetTreeview rebuilds the tree and reselects the node whose Name matches lblPID. ClearFields
''' resets the boxes and lblPID, which is how Clear All / Add starts a new record.
''' </summary>
Public Class frmMaintStores
    Inherits frmCommon

    Private Sub noP_MaintValueTables_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Takes this form out of the shared FormsCollection list that the load handler adds it to.
        FormsCollection.Forms.Remove(Me)
    End Sub

    Dim bsSetting As New BindingSource
    Dim svcLookup As New svcLookup
    ''' <summary>
    ''' Holds the list returned by the last SetTreeview call and is replaced on every rebuild.
    ''' </summary>
    Private tblstores As List(Of Store)
    Dim clsconn As clsConnStrings = New clsConnStrings()
    Dim gblMediaStoreInDb As Boolean
    Dim myImageDir As String = AppDomain.CurrentDomain.BaseDirectory & "WebSiteImages\"
    Dim objCommon As New clsCommon()
    Dim svcStore As New QuaneRex.DAL.svcStores.svcStores
    Dim svcProduct As New QuaneRex.DAL.svcProduct
    Dim svcUrlRec As New QuaneRex.BAL.UrlRecord

    Public Sub New()
        InitializeComponent()
        lblConfirm.Text = ""

        Try
            ' A missing or non-Boolean setting throws here, and the catch turns that into True.
            gblMediaStoreInDb = CBool(objCommon.GetSettings("Media.Images.StoreInDB"))
        Catch ex As Exception
            gblMediaStoreInDb = True 'default to db storage
        End Try

        ' Building the tree first and then clearing leaves no store selected and lblPID empty, so
        ' the form opens ready to add a store.
        Call SetTreeview()
        ClearFields()

    End Sub

    Private Sub noP_MaintValueTables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        FormsCollection.Forms.Add(Me)
    End Sub

   
    Sub SetTreeview()
        Dim tn As TreeNode
        Dim sn As TreeNode

        tvstore.Nodes.Clear()
        For Each tn In tvstore.Nodes
            tn.Remove()
        Next

        tblstores = svcStore.GetStores()

        Dim sto As Store

        For Each sto In tblstores
            Dim myproductnode As New TreeNode

            myproductnode.Text = String.Empty

            ' The text shows name and id, so a store Main with Id 3 reads "Main (ID=3) ". Name
            ' keeps only the id, so the click handler can parse it back.
            myproductnode.Text = sto.Name & " (ID=" & sto.Id & ") "
            myproductnode.Name = sto.Id

            tvstore.Nodes.Add(myproductnode)
            sn = tvstore.Nodes(tvstore.Nodes.Count - 1)
            ' Reselects the store last loaded, saved or inserted, because lblPID still holds its
            ' id after the rebuild.
            If myproductnode.Name = lblPID.Text Then
                tvstore.SelectedNode = myproductnode
            End If
        Next

        tvstore.Refresh()

        Try
            ' SelectedNode is Nothing when no id matched, and the resulting exception is ignored.
            tvstore.SelectedNode.EndEdit(True)
        Catch ex As Exception
        End Try
        ' Sorts by node text, so stores appear in name order rather than service order.
        tvstore.Sort()

    End Sub


    Private Sub tvstore_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvstore.NodeMouseClick
        Dim mgr As Integer
        Dim i As Integer

        ' Node Name holds the store id written by SetTreeview.
        mgr = CInt(e.Node.Name)
        i = CInt(e.Node.Name)

        ' Remembering the id here is what makes a later Save update this store and Delete remove
        ' it.
        lblPID.Text = mgr

        Dim s As Store
        s = svcStore.GetStoreById(lblPID.Text)
        lblConfirm.Text = ""
        IdTextBox.Text = s.Id
        NameTextBox.Text = s.Name
        UrlTextBox.Text = s.Url
        SecureUrlTextBox.Text = s.SecureUrl
        HostsTextBox.Text = s.Hosts
        chkSSL.Checked = s.SslEnabled
        DisplayOrderTextBox.Text = s.DisplayOrder
        txtCompanyVAT.Text = s.CompanyVat
        txtCompanyName.Text = s.CompanyName
        txtCompanyPhone.Text = s.CompanyPhoneNumber
        txtCompanyAddress.Text = s.CompanyAddress

    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        SetTreeview()

    End Sub

    Function SetImageNameForVariant(ByVal f As String) As Object
        Return SetImageName(f)
    End Function
    ''' <summary>
    ''' Left-pads the text to seven characters with zeros and appends "_0.jpeg", so "42" becomes
    ''' "0000042_0.jpeg". Text of seven or more characters is kept as it is.
    ''' </summary>
    Function SetImageName(ByVal f As String) As Object
        If Len(f) = 1 Then
            Return "000000" & f & "_0" & ".jpeg"
        ElseIf Len(f) = 2 Then
            Return "00000" & f & "_0" & ".jpeg"
        ElseIf Len(f) = 3 Then
            Return "0000" & f & "_0" & ".jpeg"
        ElseIf Len(f) = 4 Then
            Return "000" & f & "_0" & ".jpeg"
        ElseIf Len(f) = 5 Then
            Return "00" & f & "_0" & ".jpeg"
        ElseIf Len(f) = 6 Then
            Return "0" & f & "_0" & ".jpeg"
        Else
            Return f & "_0" & ".jpeg"
        End If
    End Function


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim editflag As Boolean = False
        Dim errflag As Boolean = False

        ' Both checks always run, so an empty name with a bad display order shows two message
        ' boxes and nothing is saved.
        If Not IsNumeric(DisplayOrderTextBox.Text) Then
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "Manufacturers", "lblm1", ""), MsgBoxStyle.OkOnly)
            errflag = True
        End If

        If Len(NameTextBox.Text) = 0 Then
            MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "Manufacturers", "lblm2", ""), MsgBoxStyle.OkOnly)
            errflag = True
        End If

        If Not errflag Then

            ' A numeric lblPID means a store was loaded from the tree, so its current record is
            ' fetched and overwritten with the form values. Otherwise a new Store is built.
            If IsNumeric(lblPID.Text) Then
                Dim s As Store
                s = svcStore.GetStoreById(lblPID.Text)
                editflag = False

                s.Name = NameTextBox.Text
                s.Url = UrlTextBox.Text
                s.SecureUrl = SecureUrlTextBox.Text
                s.Hosts = HostsTextBox.Text
                s.SslEnabled = chkSSL.Checked
                s.CompanyAddress = txtCompanyAddress.Text
                s.CompanyName = txtCompanyName.Text
                s.CompanyPhoneNumber = txtCompanyPhone.Text
                s.CompanyVat = txtCompanyVAT.Text
                s.DisplayOrder = DisplayOrderTextBox.Text
                Try
                    svcStore.UpdateStore(s)

                    lblConfirm.Text = "Changes Were Saved Sucessfully"
                    ' Rebuilding shows a changed name in the tree and reselects this store through
                    ' lblPID.
                    SetTreeview()
                Catch ex As Exception
                    lblConfirm.Text = "Error - Message is " & ex.Message
                End Try

            Else
                Dim s As New Store()

                s.Name = NameTextBox.Text
                s.Url = UrlTextBox.Text
                s.SecureUrl = SecureUrlTextBox.Text
                s.Hosts = HostsTextBox.Text
                s.SslEnabled = chkSSL.Checked
                s.CompanyAddress = txtCompanyAddress.Text
                s.CompanyName = txtCompanyName.Text
                s.CompanyPhoneNumber = txtCompanyPhone.Text
                s.CompanyVat = txtCompanyVAT.Text
                s.DisplayOrder = DisplayOrderTextBox.Text
                editflag = True

                Try
                    ' The new id goes into lblPID, so SetTreeview selects the new node and a
                    ' second Save updates this store instead of adding another.
                    lblPID.Text = svcStore.InsertStore(s)


                    lblConfirm.Text = "Record Was Added Sucessfully"
                    SetTreeview()
                Catch ex As Exception
                    lblConfirm.Text = "Error - Message is " & ex.Message
                End Try


            End If

        End If


    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' Without a numeric id there is no loaded store to delete.
        If IsNumeric(lblPID.Text) Then
            Try
                svcStore.DeleteStore(lblPID.Text)

                ' Only the tree node is removed; the tree is not reloaded from the service.
                tvstore.Nodes.RemoveByKey(lblPID.Text)

                ClearFields()
            Catch ex As Exception
                lblConfirm.Text = "Error - Message is " & ex.Message
            End Try
        Else
            lblConfirm.Text = "Nothing to Delete.  Select a store."
        End If
    End Sub

    
    Sub ClearFields()

        lblPID.Text = ""
        IdTextBox.Text = ""
        NameTextBox.Text = ""
        UrlTextBox.Text = ""
        SecureUrlTextBox.Text = ""
        HostsTextBox.Text = ""
        chkSSL.Checked = False
        ' New stores start with display order 1, so the numeric check in Save passes by default.
        DisplayOrderTextBox.Text = 1
        lblConfirm.Text = ""
        tvstore.SelectedNode = Nothing
        txtCompanyVAT.Text = ""
        txtCompanyName.Text = ""
        txtCompanyPhone.Text = ""
        txtCompanyAddress.Text = ""
    End Sub

    Private Sub RadButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadButton1.Click
        ClearFields()
    End Sub
End Class
