Imports System.IO
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

''' <summary>
''' Checks an order number and e-mail with the registration service, records this computer as an
''' activation, and rewrites the license file before restarting the application. On load, entries in
''' the existing license file decide whether the verification panel is shown and usable. DecideState
''' fills the information labels from the file when a 1T entry is present. btnVerify_Click fills the
''' same labels from the service, and btnUpdate_Click reads them back, so those labels carry the
''' order data between the two clicks and verification must run first. All file writes use tmppath
''' and do nothing to the file unless it already exists.
''' </summary>
Public Class frmLicense
    Private productNumber As String
    Private NoOfLicenses As String = "0"
    Private NopCVersion As String = ""
    Private OrderNo As String = ""
    Private regNo As String = ""
    ''' <summary>
    ''' Reads license entries by key; the load and state checks treat the returned strings "Empty"
    ''' and "NF" as an absent entry.
    ''' </summary>
    Private lm As New clsLicMgr

    Dim clsrij As New RijnDaelEncrypter.HashCaller
    Dim sb As New Text.StringBuilder
    ''' <summary>
    ''' Single license file path shared by every writer below; each of them checks File.Exists first
    ''' and none of them creates the file.
    ''' </summary>
    Dim tmppath As String = Application.StartupPath & "\QuaneRex.lic"
    Dim c As New clsCommon
    Dim we As New register.quanerex.com.svcSoapClient()

    Private wstestURLList As List(Of String)
    Private wsprodURLList As List(Of String)

    Private Sub frmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ClsLanguages.SetLabels(Me)
        ' btnUpdate_Click writes the ThisIsTheEnd entry after all real fields, between the two
        ' batches of filler entries.
        Dim LK As String = lm.ReadLicenseForKey("ThisIsTheEnd")
        If LK = "Empty" Or LK = "NF" Then
            'no license file
            pnlLicense.Visible = False
            pnlVerify.Visible = False
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "license1", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "license2", ""))
        Else
            'they do have a license file, check the #T
            lblVerify.Visible = True
            lblVerify.Text = ""
            sb.Clear()
            pnlLicense.Visible = False
            DecideState()
        End If
    End Sub

    Public Sub DecideState()
        ' With a 1T entry present, the panel is locked and the labels show the stored store count,
        ' version, product number and order number instead of service data.
        Dim onet As String = lm.ReadLicenseForKey("1T")
        If onet = "NF" Then
            'no license problem - show the activation panel
            pnlVerify.Enabled = True
        Else
            pnlVerify.Enabled = False
            pnlLicense.Visible = True
            NoOfLicenses = lm.ReadLicenseForKey("Stores")
            NopCVersion = lm.ReadLicenseForKey("nopCVersion")
            regNo = lm.ReadLicenseForKey("ProductNo")
            OrderNo = lm.ReadLicenseForKey("OrderNo")

            lblnopCversion.Text = NopCVersion
            lblNumberOfStores.Text = NoOfLicenses
            lblProductNumber.Text = regNo
            lblOrderNo.Text = OrderNo
        End If
    End Sub

    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        'first make sure cred verify
        NoOfLicenses = we.GetNumberOfLicensesUsingOrderNoandEmail(txtOrderNo.Text, txtEmail.Text)
        ' The service returns the purchased activation count as text. Zero or less shows the
        ' verify-failure text and hides the activation controls, and CInt raises an exception if
        ' the text is not numeric.
        If CInt(NoOfLicenses) > 0 Then
            NopCVersion = we.GetVersionNumberUsingOrderNoandEmail(txtOrderNo.Text, txtEmail.Text)
            regNo = we.GetRegCodeUsingOrderNoandEmail(txtOrderNo.Text, txtEmail.Text)
            frmMDI.LanguageCode = frmMDI.SetLanguageCode(regNo)

            lblnopCversion.Text = NopCVersion
            lblNumberOfStores.Text = NoOfLicenses
            lblProductNumber.Text = regNo
            lblOrderNo.Text = txtOrderNo.Text

            Dim ActualMachinesRegistered As Integer = we.GetMachinesRegisteredByOrderNo(txtOrderNo.Text.Trim)
            ' Only a trimmed version of exactly "3.70" shows and enables btnUpdate; any other
            ' version leaves the button hidden, so activation cannot continue.
            If Trim(lblnopCversion.Text) = "3.70" Then
                lblVerify.Text = "License information was found.  Please click the button below to activate the license on this computer."
                lblActualActivationsCount.Text = ActualMachinesRegistered
                pnlLicense.Visible = True
                btnUpdate.Enabled = True
                btnUpdate.Visible = True
            Else
                lblVerify.Text = "You are trying to use an order number from version number " & NopCVersion & " on a 3.70 store.  Please upgrade this license - contact us at sales@vendor.example to get your discount code."
            End If
        Else
            lblVerify.Text = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System", "System", "VerifyOrderFail", "")
            pnlLicense.Visible = False
            btnUpdate.Visible = False
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'activate quaneRex
        Dim MachinesRegisteredByOrderNo As Integer = 0
        Dim machAlreadyExists As Boolean = False
        Dim cannotReadFile As Boolean = False
        Dim msgb, pnum, cversion, machName, machUsername As String
        Dim noOfStores, ordernum, OuterFolder, LanguageName, actualnumberofmachs As String
        pnum = "" : msgb = ""
        sb.Clear()

        ' Order data comes from the labels filled by btnVerify_Click, not from a new service call,
        ' so it reflects the last successful verification.
        pnum = lblProductNumber.Text
        cversion = lblnopCversion.Text
        noOfStores = lblNumberOfStores.Text
        ordernum = lblOrderNo.Text
        actualnumberofmachs = lblActualActivationsCount.Text

        'get machine name
        machName = System.Environment.MachineName
        machUsername = System.Environment.UserDomainName
        ' Joined as domain\machine and cut to the first 50 characters, so CORP and PC01 give
        ' CORP\PC01. The same string is checked, registered and written to the file.
        Dim actualMachine As String = Mid(machUsername & "\" & machName, 1, 50).Trim
        'get languagename
        LanguageName = lm.ReadLicenseForKey("Language")
        Dim doesMachineExist As Boolean = we.DetermineIfMachineIsRegistered(ordernum, actualMachine)

        lblActivate.Visible = True
        'number of stores is same as number of machines allowed
        If Val(actualnumberofmachs) < Val(noOfStores) Or doesMachineExist = True Then
            Try
                If doesMachineExist = False Then
                    we.InsertMachine(ordernum, actualMachine, cversion)
                    ' Only a new registration raises the displayed count; re-activating a known
                    ' machine leaves it unchanged.
                    lblActualActivationsCount.Text = CInt(lblActualActivationsCount.Text) + 1
                End If
                lblActivate.Text = "Successfully activated QuaneRex on this computer"
            Catch ex As Exception
                'problem
                lblActivate.Text = "Problem activating QuaneRex, please report the problem to support@vendor.example"
                Exit Sub
            End Try
        Else
            'problem activating
            lblActivate.Text = "The number of machine activations for this order number has been reached.  Please contact sales@vendor.example to purchase more seats for this order number"
            Exit Sub
        End If

        ' Opening without append truncates the file to one blank line before the fields are
        ' appended. If the file is missing, this and every later write only set lblActivate, and
        ' the steps below still run.
        InitLicenseFile("")
        ' Each line holds the encrypted key and the encrypted value joined by a pipe; the keys
        ' match those read in frmLicense_Load and DecideState.
        WriteToLicenseFile(clsrij.strEncrypt("ProductNo") & "|" & clsrij.strEncrypt(pnum))
        WriteToLicenseFile(clsrij.strEncrypt("nopCVersion") & "|" & clsrij.strEncrypt(cversion))
        WriteToLicenseFile(clsrij.strEncrypt("Stores") & "|" & clsrij.strEncrypt(noOfStores))
        WriteToLicenseFile(clsrij.strEncrypt("OrderNo") & "|" & clsrij.strEncrypt(ordernum))
        WriteToLicenseFile(clsrij.strEncrypt("MachineName") & "|" & clsrij.strEncrypt(actualMachine))
        WriteToLicenseFile(clsrij.strEncrypt("Language") & "|" & clsrij.strEncrypt(LanguageName))

        Try
            ' Between 0 and 9 filler lines go before and after the ThisIsTheEnd entry, so the line
            ' count of the file varies from one activation to the next.
            WriteRandomEntriesToLicenseFile("nohack1")
            WriteToLicenseFile(clsrij.strEncrypt("ThisIsTheEnd") & "|" & clsrij.strEncrypt(pnum))
            WriteRandomEntriesToLicenseFile("nohackersallowed")

            lblActivate.Text = "QuaneRex was activated successfully"
            Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "license3", ""), _
                                                   ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "license4", ""), _
                                                   MessageBoxButtons.OK)
            ' Any exception in this block, including from the file writes, is swallowed without a
            ' message and skips the restart.
            Process.Start(Application.ExecutablePath)
            Application.Exit()
        Catch ex As Exception
            'problem writing to licensefile
        End Try
    End Sub

    Function WriteURLtoRegistrationSite(orderid As String, testURL As String, prodURL As String) As Boolean
        Dim wasSuccessful As Boolean = False


        ' Both URLs are checked for this order, and if either check returns 0 both are inserted
        ' together. The result is True only when the insert completes without an exception.
        Dim testResult As Integer = we.VerifyURLandOrder(orderid, testURL)
        Dim prodResult As Integer = we.VerifyURLandOrder(orderid, prodURL)
        If testResult = 0 Or prodResult = 0 Then
            Try
                we.InsertURLs(orderid, testURL, prodURL)
                wasSuccessful = True
            Catch ex As Exception
                'problem inserting url - problem with web service
            End Try
        End If
        Return wasSuccessful
    End Function

    Public Sub WriteToLicenseFile(ByVal str As String)
        If File.Exists(tmppath) Then
            Using sw As StreamWriter = New StreamWriter(tmppath, True)
                sw.WriteLine(str.ToString())
            End Using
        Else
            lblActivate.Text = "License File not found, could not update"
        End If
    End Sub

    Public Sub InitLicenseFile(ByVal str As String)
        If File.Exists(tmppath) Then
            ' Opened without append, so the previous content is replaced by str and a line break.
            Using sw As StreamWriter = New StreamWriter(tmppath)
                sw.WriteLine(str.ToString())
            End Using
        Else
            lblActivate.Text = "License File not found, could not update"
        End If
    End Sub

    Public Sub WriteRandomEntriesToLicenseFile(ByVal pre As String)
        Dim rndwhole As Random = New Random
        ' Random.Next(10) yields 0 to 9, and at 0 the loop writes nothing. Each line pairs pre
        ' plus the index with pre, "key" and the index, so pre "nohack1" at x = 2 gives nohack12
        ' and nohack1key2 before encryption.
        Dim wholenum As Integer = rndwhole.Next(10)
        If File.Exists(tmppath) Then
            For x = 1 To wholenum
                Using sw As StreamWriter = New StreamWriter(tmppath, True)
                    sw.WriteLine(clsrij.strEncrypt(pre & x) & "|" & clsrij.strEncrypt(pre & "key" & x))
                End Using
            Next
        Else
            lblActivate.Text = "License File not found, could not update"
        End If
    End Sub

    Private Sub lblToolTipProd_MouseHover(sender As System.Object, e As System.EventArgs)
        'do nothing
    End Sub

End Class
