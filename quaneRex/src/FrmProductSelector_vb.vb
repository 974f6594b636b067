''' <summary>
''' Lets the user pick a language and then a product edition, and records the choice by appending
''' encrypted lines to QuaneRex.lic in the startup folder. The form opens with Panel1 hidden.
''' Choosing a language in ddSelectLanguage sets frmMDI.LanguageCode, relabels the form and shows
''' Panel1. Each edition handler except the attribute manager one stamps that language into its
''' product code template, appends a ProductNo line and an nopCVersion line, then restarts the
''' application. The order-holder option instead opens frmMDI flagged for its license tab and writes
''' nothing.
''' </summary>
Public Class FrmProductSelector_vb
    Dim regno As String
    Dim lm As New clsLicMgr
    Dim clsrij As New RijnDaelEncrypter.HashCaller

    ''' <summary>
    ''' Lines are only ever appended to this path, and the file must already exist because
    ''' WriteToLicenseFile never creates it.
    ''' </summary>
    Dim tmppath As String = Application.StartupPath & "\QuaneRex.lic"

    ''' <summary>
    ''' Product code templates: SetLangCodeInProductCode replaces characters 7 and 8 with a language
    ''' code before writing, except for regAttrManager, which is written unchanged.
    ''' </summary>
    Dim regFree As String = "NOPFR-XXXXX-XXXXX-XXXXX-XXXXX"
    Dim regFULL As String = "NOPFU-XXXXX-XXXXX-XXXXX-XXXXX"
    Dim regPREM As String = "NOPPR-XXXXX-XXXXX-XXXXX-XXXXX"
    Dim regIMPFULL As String = "NOPIF-XXXXX-XXXXX-XXXXX-XXXXX"
    Dim regIMPPREM As String = "NOPIP-XXXXX-XXXXX-XXXXX-XXXXX"
    Dim regAttrManager As String = "NOPAM-XXXXX-XXXXX-XXXXX-XXXXX"

    Private Sub FrmProductSelector_vb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Panel1.Visible = False
    End Sub


    ''' <summary>
    ''' Keeps characters 1 to 6, swaps characters 7 and 8 for the language's two letters and keeps
    ''' the rest from character 9 on, so the length is unchanged. With LanguageCode "2",
    ''' "NOPFR-XXXXX-XXXXX-XXXXX-XXXXX" becomes "NOPFR-FRXXX-XXXXX-XXXXX-XXXXX". Any other code
    ''' returns an empty string, which the callers would then encrypt and write.
    ''' </summary>
    Function SetLangCodeInProductCode(ByVal productCode As String) As String
        Dim productCodei As String = ""
        If frmMDI.LanguageCode = "1" Then
            productCodei = Mid(productCode, 1, 6) & "EN" & Mid(productCode, 9)
        ElseIf frmMDI.LanguageCode = "2" Then
            productCodei = Mid(productCode, 1, 6) & "FR" & Mid(productCode, 9)
        ElseIf frmMDI.LanguageCode = "3" Then
            productCodei = Mid(productCode, 1, 6) & "PO" & Mid(productCode, 9)
        ElseIf frmMDI.LanguageCode = "4" Then
            productCodei = Mid(productCode, 1, 6) & "DA" & Mid(productCode, 9)
        End If
        Return productCodei
    End Function

    Private Sub btnFree_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFree.Click
        If btnFree.Checked Then
            Dim RegFreei As String = SetLangCodeInProductCode(regFree)
            ' Key and value are encrypted separately and joined by a pipe, and the ProductNo line
            ' is written before the nopCVersion line.
            WriteToLicenseFile(clsrij.strEncrypt("ProductNo") & "|" & clsrij.strEncrypt(RegFreei))
            WriteToLicenseFile(clsrij.strEncrypt("nopCVersion") & "|" & clsrij.strEncrypt("2.70"))

            ' Nothing checks whether the writes succeeded, so the restart happens even when the
            ' license file was missing.
            Application.Restart()
            Me.Close()
        End If
    End Sub

    Sub WriteToLicenseFile(ByVal str As String)
        ' Append mode keeps the earlier lines and adds one per call. A missing file is not
        ' created; the localized LicenseFail text is shown instead, once per call, so each edition
        ' handler shows it twice.
        If IO.File.Exists(tmppath) = True Then
            Using writer As New IO.StreamWriter(tmppath, True)
                writer.WriteLine(str.ToString())
            End Using
        Else
            MessageBox.Show(ClsLanguages.GetControlText(frmMDI.LanguageCode, "System", "System", "LicenseFail", ""))
        End If
    End Sub

    Private Sub btnFullTrial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFullTrial.Click
        If btnFullTrial.Checked Then
            Dim RegFULLi As String = SetLangCodeInProductCode(regFULL)
            WriteToLicenseFile(clsrij.strEncrypt("ProductNo") & "|" & clsrij.strEncrypt(RegFULLi))
            WriteToLicenseFile(clsrij.strEncrypt("nopCVersion") & "|" & clsrij.strEncrypt("2.70"))

            Application.Restart()
            Me.Close()
        End If
    End Sub

    Private Sub btnPremTrial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPremTrial.Click
        If btnPremTrial.Checked Then
            Dim regpremi As String = SetLangCodeInProductCode(regPREM)
            WriteToLicenseFile(clsrij.strEncrypt("ProductNo") & "|" & clsrij.strEncrypt(regpremi))
            WriteToLicenseFile(clsrij.strEncrypt("nopCVersion") & "|" & clsrij.strEncrypt("2.70"))

            Application.Restart()
            Me.Close()
        End If
    End Sub

    Private Sub btnImportTrial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportTrial.Click
        If btnImportTrial.Checked Then
            Dim regImpFulli As String = SetLangCodeInProductCode(regIMPFULL)
            WriteToLicenseFile(clsrij.strEncrypt("ProductNo") & "|" & clsrij.strEncrypt(regImpFulli))
            WriteToLicenseFile(clsrij.strEncrypt("nopCVersion") & "|" & clsrij.strEncrypt("2.70"))

            Application.Restart()
            Me.Close()
        End If
    End Sub

    Private Sub btnImportPremier_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportPremier.Click
        If btnImportPremier.Checked Then
            Dim regImpPremi As String = SetLangCodeInProductCode(regIMPPREM)
            WriteToLicenseFile(clsrij.strEncrypt("ProductNo") & "|" & clsrij.strEncrypt(regImpPremi))
            WriteToLicenseFile(clsrij.strEncrypt("nopCVersion") & "|" & clsrij.strEncrypt("2.70"))

            Application.Restart()
            Me.Close()
        End If
    End Sub

    'Open Validate Product form on License tab
    Private Sub btnHaveAnOrder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHaveAnOrder.Click
        If btnHaveAnOrder.Checked Then
            ' The flag is set before Show, so it is already in place when frmMDI appears. No
            ' license line is written on this path.
            frmMDI.TakeToLicense = True
            frmMDI.Show()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other edition handlers, this one runs on CheckedChanged rather than Click and
    ''' writes its template without a language code.
    ''' </summary>
    Private Sub btnAttributeMgrTrial_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttributeMgrTrial.CheckedChanged
        If btnAttributeMgrTrial.Checked Then
            WriteToLicenseFile(clsrij.strEncrypt("ProductNo") & "|" & clsrij.strEncrypt(regAttrManager))
            WriteToLicenseFile(clsrij.strEncrypt("nopCVersion") & "|" & clsrij.strEncrypt("2.70"))
            Application.Restart()
            Me.Close()
        End If
    End Sub
    Private Sub RadDropDownList1_SelectedIndexChanged(ByVal sender As Object, ByVal e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles ddSelectLanguage.SelectedIndexChanged
        ' Matching is on the displayed text. Any other text leaves LanguageCode unchanged.
        If ddSelectLanguage.SelectedText = "English" Then
            frmMDI.LanguageCode = 1
        ElseIf ddSelectLanguage.SelectedText = "French" Then
            frmMDI.LanguageCode = 2
        ElseIf ddSelectLanguage.SelectedText = "Portuguese" Then
            frmMDI.LanguageCode = 3
        ElseIf ddSelectLanguage.SelectedText = "Danish" Then
            frmMDI.LanguageCode = 4
        End If
        
        ' The free handler listens to Click, so clearing Checked here does not trigger its license
        ' write.
        btnFree.Checked = False

        ' This runs after LanguageCode is set, so the labels take the newly chosen language.
        ClsLanguages.SetLabels(Me)
        ddSelectLanguage.Visible = False
        lblSelectLanguage.Visible = False
        ' Panel1 stays hidden from Load until a language is picked. It is then shown and moved to
        ' the form's top-left corner.
        Panel1.Visible = True
        Panel1.Location = New Point(0, 0)

    End Sub


End Class
