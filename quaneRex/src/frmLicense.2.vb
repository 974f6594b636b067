' Lets the user verify an order against a registration web service, register test and production
' URLs for it, and then rewrite the local license file as encrypted key|value lines before
' restarting the application. On load, the license file's "ThisIsTheEnd" and "1T" keys decide
' whether verification is offered or the stored license details are shown. Either path ends in
' showdatagrid, which fetches the order's registered URL lists and builds one grid row per store.
' btnUpdate_Click checks each row against those lists and the store count, posts accepted URLs to
' the service, then truncates the file with InitLicenseFile and appends every entry through
' WriteToLicenseFile. The URL lists and the count text boxes filled by showdatagrid are shared
' state that the update and tooltip handlers read, so showdatagrid must run first.
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Windows.Forms.ToolTip


Public Class frmLicense
    Inherits frmCommon
    Dim productNumber As String
    ''' <summary>
    ''' Store count kept as text, "0" until read from the license file or the web service;
    ''' showdatagrid converts it with CDbl to decide how many grid rows to build.
    ''' </summary>
    Dim NoOfLicenses As String = "0"
    Dim NopCVersion As String = ""
    Dim OrderNo As String = ""
    Dim regNo As String = ""
    ''' <summary>
    ''' License reader used by key; this form treats the returns "NF" and "Empty" as the not-present
    ''' cases.
    ''' </summary>
    Dim lm As New clsLicMgr
    ''' <summary>
    ''' Encrypts both the key and the value of every line written to the license file.
    ''' </summary>
    Dim clsrij As New RijnDaelEncrypter.HashCaller
    Dim sb As New Text.StringBuilder
    ''' <summary>
    ''' License file beside the executable; the three writers below never create it, they only set
    ''' lblURL when it is missing.
    ''' </summary>
    Dim tmppath As String = Application.StartupPath & "\QuaneRex.lic"
    Dim c As New clsCommon
    ''' <summary>
    ''' Registration web service client used for order verification, the registered URL lists and
    ''' URL inserts.
    ''' </summary>
    Dim we As New quaneRex.register.quanerex.com.svcSoapClient
    ''' <summary>
    ''' Both lists stay Nothing until showdatagrid assigns them, so the tooltip and update handlers
    ''' rely on it having run.
    ''' </summary>
    Dim wstestURLList As List(Of String)
    Dim wsprodURLList As List(Of String)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmLicense_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ClsLanguages.SetLabels(Me)

        RadLabel2.AutoSize = False
        RadLabel2.Width = 800
        RadLabel2.TextWrap = True
        ' "ThisIsTheEnd" is written by btnUpdate_Click only after all URL rows, so "NF" or "Empty"
        ' here means no completed license file and every panel is hidden.
        Dim rtn = lm.ReadLicenseForKey("ThisIsTheEnd")
        If rtn = "Empty" Or rtn = "NF" Then
            pnlLicense.Visible = False
            pnlVerify.Visible = False
            RadPanel2.Visible = False
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "license1", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "license2", ""))
        Else
            lblVerify.Visible = True
            lblVerify.Text = ""
            lblURL.Text = ""
            sb.Clear()
            pnlLicense.Visible = False
            DecideState()
            RadPanel2.Height = 585
            RadPanel2.AutoScroll = True
        End If
    End Sub


    Sub DecideState()
        ' "1T" is the key of the first row's test URL; "NF" means no URL is stored yet, so
        ' verification is enabled and the URL panel stays hidden.
        Dim rtn = lm.ReadLicenseForKey("1T")
        If rtn = "NF" Then
            pnlVerify.Enabled = True
            RadPanel2.Visible = False
        Else
            'Show License information in pnl2
            pnlVerify.Enabled = False
            pnlLicense.Visible = True
            ' When a URL is stored, the license details come from the file written by an earlier
            ' update instead of from the web service.
            NoOfLicenses = lm.ReadLicenseForKey("Stores")
            NopCVersion = lm.ReadLicenseForKey("nopCVersion")
            regNo = lm.ReadLicenseForKey("ProductNo")
            OrderNo = lm.ReadLicenseForKey("OrderNo")
            lblnopCversion.Text = NopCVersion
            lblNumberOfStores.Text = NoOfLicenses
            lblProductNumber.Text = regNo
            lblOrderNo.Text = OrderNo
            showdatagrid()
            RadPanel2.Visible = True
            gvURL.Visible = True
        End If
    End Sub

    Private Sub btnVerify_Click(sender As System.Object, e As System.EventArgs) Handles btnVerify.Click
        ' The service returns the count as a string; CInt below requires it to be numeric text.
        NoOfLicenses = we.GetNumberOfLicensesUsingOrderNoandEmail(txtOrderNo.Text, txtEmail.Text)
        If CInt(NoOfLicenses) > 0 Then
            NopCVersion = we.GetVersionNumberUsingOrderNoandEmail(txtOrderNo.Text, txtEmail.Text)
            regNo = we.GetRegCodeUsingOrderNoandEmail(txtOrderNo.Text, txtEmail.Text)
            ' The language code comes from the registration code and is set before the status text
            ' below is looked up, so that text uses it.
            frmMDI.LanguageCode = frmMDI.SetLanguageCode(regNo)
            lblnopCversion.Text = NopCVersion
            lblNumberOfStores.Text = NoOfLicenses
            lblProductNumber.Text = regNo
            ' showdatagrid reads the order number from lblOrderNo, so this label must be set
            ' before it is called.
            lblOrderNo.Text = txtOrderNo.Text
            pnlLicense.Visible = True
            showdatagrid()
            lblVerify.Text = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System", "System", "SettingsSaved", "")
            gvURL.Visible = True
            RadPanel2.Visible = True
        Else
            lblVerify.Text = ClsLanguages.GetControlText(frmMDI.LanguageCode, "System", "System", "VerifyOrderFail", "")
            pnlLicense.Visible = False
            RadPanel2.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Builds the URL grid: gets the order's registered URLs from the service, shows their counts,
    ''' and adds one row per store filled from the license file.
    ''' </summary>
    Sub showdatagrid()
        gvURL.VirtualMode = True
        Dim link As Boolean
        Dim li, dli As Integer
        Dim rowindex As Integer = 0
        link = False
        Dim orderid As String = lblOrderNo.Text
        wstestURLList = we.GetTestURLsByOrder(orderid)
        wsprodURLList = we.GetProductionURLsByOrder(orderid)

        'Setting UI fields
        Dim index As Integer
        Dim cnt As Integer = 0


        ' Only non-empty entries count; a list of "a", "", "b" gives 2.
        For Each testurl As String In wstestURLList
            If testurl <> "" Then
                cnt += 1
            End If
        Next

        index = 0
        For Each produrl As String In wsprodURLList
            If produrl <> "" Then
                index += 1
            End If
        Next

        li = CDbl(lblNumberOfStores.Text) * 2
        dli = cnt + index
        lblRegisteredTestURLs.Text = ClsLanguages.GetControlText(frmMDI.LanguageCode, "frmLicense", "System.Windows.Forms.Label", "lblRegisteredTestURLs", "").ToString
        ' These text boxes hold the running registered counts; btnUpdate_Click compares them with
        ' the store count and increments them after each accepted insert.
        txtTestUrls.Text = cnt
        lblRegisteredProdURLs.Text = ClsLanguages.GetControlText(frmMDI.LanguageCode, "frmLicense", "System.Windows.Forms.Label", "lblRegisteredProdURLs", "").ToString
        txtProdURLs.Text = index

        ' One row per store: with 3 stores rowindex runs 0, 1, 2 and reads keys 1T/1P, 2T/2P,
        ' 3T/3P.
        Do While rowindex <= CDbl(NoOfLicenses) - 1
            Dim row As Telerik.WinControls.UI.GridViewRowInfo = gvURL.Rows.AddNew
            row.Cells(0).Value = lm.ReadLicenseForKey(CStr(rowindex + 1) & "T")
            row.Cells(1).Value = lm.ReadLicenseForKey(CStr(rowindex + 1) & "P")

            ' A stored URL is locked read-only; an "NF" cell is blanked and opened for editing,
            ' and link records that at least one cell is editable.
            If row.Cells(0).Value <> "NF" Then
                row.Cells(0).ReadOnly = True
            Else
                row.Cells(0).Value = ""
                row.Cells(0).BeginEdit()
                link = True
            End If
            If row.Cells(1).Value <> "NF" Then
                row.Cells(1).ReadOnly = True
            Else
                row.Cells(1).Value = ""
                row.Cells(1).BeginEdit()
                link = True
            End If
            rowindex += 1
        Loop
        ' Rows(0) requires at least one row, so the store count must be 1 or more here.
        gvURL.Rows(0).IsSelected = True

        ' The update button is hidden only when every cell came from the license file.
        If link = False Then
            btnUpdate.Visible = False
        End If
    End Sub


    Private Sub btnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdate.Click

        Dim rowIndex As Integer = 0
        Dim link As Boolean = False
        Dim linkTest As Boolean = False
        Dim testLink As String = ""
        Dim ProdLink As String = ""
        Dim supportVersion As String
        Dim NewVersion As String

        sb.Clear()


        If gvURL.Rows.Count > 0 Then
            'let's do some verification
            Dim totalLicenses As Integer = 0
            Dim testURLCount As Integer = 0
            Dim prodURLCount As Integer = 0
            Dim index As Integer

            For index = 0 To gvURL.Rows.Count - 1
                Dim row As Telerik.WinControls.UI.GridViewRowInfo = gvURL.Rows(index)
                Dim concatURL As Object = row.Cells(0).Value
                Dim concatURLProd As Object = row.Cells(1).Value

                If concatURLProd <> "" Then
                    totalLicenses += 1
                    prodURLCount += 1
                End If
                If concatURL <> "" Then
                    totalLicenses += 1
                    testURLCount += 1
                End If

            Next index
            Dim ii As Integer
            For ii = 0 To gvURL.Rows.Count - 1

                Dim row As Telerik.WinControls.UI.GridViewRowInfo = gvURL.Rows(ii)
                testLink = row.Cells(0).Value
                ProdLink = row.Cells(1).Value
                Try
                    If Mid(testLink, Len(testLink), 1) = "/" Then
                        testLink = Mid(testLink, 1, Len(testLink) - 1)
                    End If
                Catch ex As Exception

                End Try
                Try
                    If Mid(ProdLink, Len(ProdLink), 1) = "/" Then
                        ProdLink = Mid(ProdLink, 1, Len(ProdLink) - 1)
                    End If
                Catch ex As Exception

                End Try

                'Find the wsTestList and wsProd List: yeah could have put this list at a 
                'different place in the code but way too many lines of code at this point
                'to just put it somewhere else without retesting everything. 
                If CDbl(txtTestUrls.Text) > 0 Then ' if there are testURLs in the database we need to see if this one matches
                    If wstestURLList.Count > 0 Then ' we have records and there is content to search
                        Dim fnd = wstestURLList.Find(Function(u) u = testLink)
                        If fnd IsNot Nothing Then
                            linkTest = True
                        Else
                            'we didn't find one
                            If CInt(txtTestUrls.Text) < CDbl(lblNumberOfStores.Text) Then ' we have less than the allotted number of URLs
                                'then this one is a go
                                linkTest = True
                            Else 'we have reached the limit of allowed test urls 
                                linkTest = False
                            End If
                        End If
                    Else 'we have records and no content to search
                        linkTest = True
                    End If
                Else ' there are no Records
                    If CInt(txtTestUrls.Text) < CDbl(lblNumberOfStores.Text) Then ' we have less than the allotted number of URLs
                        'then this one is a go
                        linkTest = True
                    Else 'we have reached the limit of allowed test urls 
                        linkTest = False
                    End If
                End If

                If CDbl(txtProdURLs.Text) > 0 Then ' if there are prodURLs in the database we need to see if this one matches
                    If wsprodURLList.Count > 0 Then 'we have records and there is content in the count
                        Dim fnd = wsprodURLList.Find(Function(u) u = ProdLink)
                        If fnd IsNot Nothing Then

                            link = True
                        Else
                            'we didn't find one
                            If CInt(txtProdURLs.Text) < CDbl(lblNumberOfStores.Text) Then ' we have less than the allotted number of URLs
                                'then this one is a go
                                link = True
                            Else 'we have reached the limit of allowed prod urls 
                                link = False
                            End If
                        End If
                    Else 'we have records and no content in the count
                        link = True
                    End If
                Else ' there are no Records
                    If CInt(txtProdURLs.Text) < CDbl(lblNumberOfStores.Text) Then ' we have less than the allotted number of URLs
                        'then this one is a go
                        link = True
                    Else 'we have reached the limit of allowed prod urls
                        link = False
                    End If
                End If

                ' Only non-empty URLs are sent, and the count rises only when the insert reports
                ' success, so later rows in the same click see the higher count.
                If link Then
                    If ProdLink <> "" Then
                        ' The test URL argument is passed empty so that this call registers only
                        ' the production URL.
                        If WriteURLtoRegistrationSite(lblOrderNo.Text, "", ProdLink) Then
                            txtProdURLs.Text = CInt(txtProdURLs.Text) + 1
                        End If
                    End If
                End If

                If linkTest = True Then
                    If testLink <> "" Then
                        If WriteURLtoRegistrationSite(lblOrderNo.Text, testLink, "") Then
                            txtTestUrls.Text = CInt(txtTestUrls.Text) + 1

                        End If
                    End If
                End If

                ' These checks run after this row's inserts, so on exit the service already holds
                ' URLs sent for earlier rows and this row, while the license file is left
                ' untouched.
                If link = False Then
                    MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv127", ""), MsgBoxStyle.Exclamation, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts6", ""))
                    Exit Sub
                End If

                If linkTest = False Then
                    MsgBox(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "lv", "lv128", ""), MsgBoxStyle.Exclamation, ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "MaintProducts6", ""))
                    Exit Sub
                End If
            Next ii


            'write common info
            InitLicenseFile("")
            Dim lcns As String = lblProductNumber.Text
            Dim nVrsn As String = lblnopCversion.Text
            Dim strStores As String = lblNumberOfStores.Text
            Dim ordrNo As String = lblOrderNo.Text

            ' Each line is the encrypted key, "|", and the encrypted value, written in the order
            ' header keys, URL rows, filler, end marker, filler.
            WriteToLicenseFile(clsrij.strEncrypt("ProductNo") & "|" & clsrij.strEncrypt(lcns))
            WriteToLicenseFile(clsrij.strEncrypt("nopCVersion") & "|" & clsrij.strEncrypt(nVrsn))
            WriteToLicenseFile(clsrij.strEncrypt("Stores") & "|" & clsrij.strEncrypt(strStores))
            WriteToLicenseFile(clsrij.strEncrypt("OrderNo") & "|" & clsrij.strEncrypt(ordrNo))


            Try

                ' Keys use row number plus T or P, the same keys showdatagrid reads; empty cells
                ' write no line, so next time they read as "NF" and reopen for editing.
                Do While rowIndex <= gvURL.Rows.Count - 1
                    Dim row As Telerik.WinControls.UI.GridViewRowInfo = gvURL.Rows(rowIndex)
                    Dim concatURL As Object = row.Cells(0).Value
                    Dim concatURLProd As Object = row.Cells(1).Value
                    Try
                        If Mid(concatURL, Len(concatURL), 1) = "/" Then
                            concatURL = Mid(concatURL, 1, Len(concatURL) - 1)
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        If Mid(concatURLProd, Len(concatURLProd), 1) = "/" Then
                            concatURLProd = Mid(concatURLProd, 1, Len(concatURLProd) - 1)
                        End If
                    Catch ex As Exception

                    End Try


                    Try
                        ' A Nothing cell makes ToString throw; the empty Catch then skips that
                        ' URL.
                        If concatURL.ToString.Trim = "" Then
                            'do nothing 
                        Else
                            Dim outk As String = concatURL
                            outk = clsrij.strEncrypt(outk)
                            supportVersion = CStr(outk)
                            WriteToLicenseFile(clsrij.strEncrypt(CStr(rowIndex + 1) & "T") & "|" & supportVersion)
                        End If
                    Catch ex As Exception

                    End Try

                    Try
                        If concatURLProd.ToString.Trim = "" Then

                        Else
                            Dim out As String = concatURLProd
                            out = clsrij.strEncrypt(out)
                            NewVersion = CStr(out)
                            WriteToLicenseFile(clsrij.strEncrypt(CStr(rowIndex + 1) & "P") & "|" & NewVersion)
                        End If
                    Catch ex As Exception

                    End Try

                    rowIndex += 1

                    ' lblURL is set only by the license-file writers when QuaneRex.lic is missing.
                    ' In that case the loop stops after the first row.
                    If CStr(lblURL.Text) <> "" Then Exit Do
                Loop

                'make sureWe write some random entries

                WriteRandomEntriesToLicenseFile("nohack1")

                ' The end marker, with the product number as its value, is what frmLicense_Load
                ' checks for a completed license.
                WriteToLicenseFile(clsrij.strEncrypt("ThisIsTheEnd") & "|" & clsrij.strEncrypt(lcns))

                'end of random entries to file
                WriteRandomEntriesToLicenseFile("nohackersallowed")

                lblURL.Text = "License was updated successfully"
                Telerik.WinControls.RadMessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "license3", ""), ClsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "license4", ""), MessageBoxButtons.OK)
                ' Restarts only after the message box closes; any exception in this block is
                ' swallowed, and then neither the message nor the restart happens.
                Application.Restart()
            Catch ex As Exception
                'An error occured Writing to License file. 
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Sends both URLs to the service's check and calls InsertURLs when either check returns 0.
    ''' Callers leave one URL empty, so the empty string is checked too. Returns True only when
    ''' InsertURLs does not throw.
    ''' </summary>
    Public Function WriteURLtoRegistrationSite(ByVal orderid As String, ByVal testURL As String, ByVal prodURL As String) As Boolean
        Dim finalcode As Integer
        Dim tcode As Integer
        Dim output As Boolean = False

        tcode = we.VerifyURLandOrder(orderid, testURL)
        finalcode = we.VerifyURLandOrder(orderid, prodURL)
        If tcode = 0 Or finalcode = 0 Then
            Try
                we.InsertURLs(orderid, testURL, prodURL)
                output = True
            Catch ex As Exception
            End Try
        End If

        Return output
    End Function


    ''' <summary>
    ''' Appends one line; a missing file only sets lblURL, which the update loop checks to stop
    ''' after the current row.
    ''' </summary>
    Public Sub WriteToLicenseFile(ByVal str As String)
        If IO.File.Exists(tmppath) Then
            Using outfile As New IO.StreamWriter(tmppath, True)
                outfile.WriteLine(str.ToString)
            End Using
        Else
            lblURL.Text = "License File not found, could not update"
        End If
    End Sub

    ''' <summary>
    ''' Opens without append, so an existing file is overwritten with just str.
    ''' </summary>
    Public Sub InitLicenseFile(ByVal str As String)
        If IO.File.Exists(tmppath) Then
            Using outfile As New IO.StreamWriter(tmppath)
                outfile.WriteLine(str.ToString)
            End Using
        Else
            lblURL.Text = "License File not found, could not update"
        End If
    End Sub


    ''' <summary>
    ''' Appends r.Next(10) lines, zero to nine. With pre "nohack1" and two lines, the pairs are
    ''' "nohack11"/"nohack1key1" and "nohack12"/"nohack1key2", each encrypted and written through a
    ''' newly opened writer.
    ''' </summary>
    Public Sub WriteRandomEntriesToLicenseFile(ByVal pre As String)
        Dim r As New Random
        Dim nRndm As Integer = r.Next(10)

        If IO.File.Exists(tmppath) Then
            For index As Integer = 1 To nRndm
                Using outfile As New IO.StreamWriter(tmppath, True)
                    outfile.WriteLine(clsrij.strEncrypt(pre & CStr(index)) & "|" & clsrij.strEncrypt(pre & "key" & CStr(index)))
                End Using
            Next
        Else
            lblURL.Text = "License File not found, could not update"
        End If
    End Sub


    ''' <summary>
    ''' Lists the production URLs fetched by showdatagrid in a new ToolTip shown for 5000 ms on each
    ''' hover.
    ''' </summary>
    Private Sub lblToolTipProd_MouseHover(sender As Object, e As EventArgs) Handles lblToolTipProd.MouseHover
        Dim sbPUrls As New Text.StringBuilder
        Dim ToolTip1 As New ToolTip
        sbPUrls.Append("Prod URLs Registered for " & lblOrderNo.Text & ":" & vbCrLf)
        For Each item In wsprodURLList
            sbPUrls.Append(item & vbCrLf)
        Next
        ToolTip1.Show(sbPUrls.ToString, lblToolTipProd, 5000)
    End Sub

    ''' <summary>
    ''' Same as the production tooltip, but lists the test URLs.
    ''' </summary>
    Private Sub lblToolTipTest_MouseHover(sender As Object, e As EventArgs) Handles lblTooltipTest.MouseHover
        Dim sbTurls As New Text.StringBuilder
        Dim ToolTip1 As New ToolTip
        sbTurls.Append("Test URLs Registered for " & lblOrderNo.Text & ":" & vbCrLf)
        For Each item In wstestURLList
            sbTurls.Append(item & vbCrLf)
        Next
        ToolTip1.Show(sbTurls.ToString, lblTooltipTest, 5000)
    End Sub
End Class
