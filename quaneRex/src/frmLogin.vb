' Administrator login form. On load it applies the theme, reads the language from the license,
' sets the labels, and loads three store settings into fields: username mode, hash format and
' encryption key. btnLogin_Click depends on those fields. It finds the customer, rejects deleted,
' inactive or non-administrator accounts, then converts the typed password into the stored format
' and compares the two. On a match the form fades, hides and shows frmMDI. On failure it shows a
' message and clears the inputs.
Imports QuaneRex.DAL
Imports QuaneRex.BAL

Imports System.Security.Cryptography
Imports System.Text
Imports Telerik.WinControls
Imports Telerik.WinControls.Themes

Public Class frmLogin

    Dim svcLookup As New svcLookup
    Dim svcCust As New svcCust


    ''' <summary>
    ''' These defaults stay in place until LoadCustomerSettings overwrites them from the store
    ''' settings.
    ''' </summary>
    Dim gblIsUserNameEnabled As Boolean = False
    Dim gblPasswordHashFormat As String = ""
    Dim gblEncryptionKey As String = ""


    Dim lm As New clsLicMgr

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        InitTheme()
        GetLanguageCode()


        ClsLanguages.SetLabels(Me)

        ' Must run before any login attempt, or the lookup mode, hash format and encryption key
        ' keep their empty defaults.
        LoadCustomerSettings()

        lblFeedback.Text = ""
        ' An empty feedback text means success; btnLogin_Click checks it at the end to decide
        ' whether to clear the inputs.
        lblFeedback.ForeColor = Color.DarkRed

    End Sub

    Public Sub InitTheme()
        Dim theme As New Office2010BlueTheme
        theme.DeserializeTheme()
        ThemeResolutionService.ApplicationThemeName = "Office2010Blue"
    End Sub
    Public Sub GetLanguageCode()


        'get language id
        Dim numLanguageID As String

        numLanguageID = lm.ReadLicenseForKey("Language")

        ' A license value of "NF" falls back to language 1.
        If numLanguageID = "NF" Then

            numLanguageID = 1
        End If

        frmMDI.LanguageCode = numLanguageID


    End Sub

    Private Sub frmLogin_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Closing this form ends the whole application, so a successful login hides the form
        ' instead of closing it.
        Application.Exit()
    End Sub

    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click

        Dim cust As New Customer
        Dim blVerify As Boolean

        blVerify = False

        ' The same text box is matched either as a username or as an email, depending on the store
        ' setting.
        If gblIsUserNameEnabled = True Then
            cust = svcCust.GetCustomerByUserName(txtUN.Text.Trim)

        Else
            cust = svcCust.GetCustomerByEmail(txtUN.Text.Trim)

        End If


        If Not IsNothing(cust) Then

            If cust.Deleted = True Then
                lblFeedback.Text = "Account is marked as deleted"
                Exit Sub
            End If

            If cust.Active = False Then
                lblFeedback.Text = "Account is marked as not active"
                Exit Sub
            End If

            'must be in administrator role
            Dim numCustRoleID As Integer
            ' A positive result is taken as membership in role 1.
            numCustRoleID = svcCust.GetCustomerRoleByCustomerRoleIdandCustomerId(cust.Id, 1)

            Dim strDbPass As String = ""
            ' Format ids 1, 2 and 0 are handled; any other id leaves strDbPass empty, so the login
            ' succeeds only if the stored password is also empty.
            If numCustRoleID > 0 Then
                'check password format
                If cust.PasswordFormatId = 1 Then
                    'hashed password
                    strDbPass = CreatePasswordHash(txtPass.Text, cust.PasswordSalt, gblPasswordHashFormat)
                ElseIf cust.PasswordFormatId = 2 Then
                    'triple des encrypt

                    strDbPass = EncryptText(txtPass.Text)

                ElseIf cust.PasswordFormatId = 0 Then
                    'clear password
                    strDbPass = txtPass.Text

                End If

                ' The stored value is never decoded; the typed password is put into the same form
                ' and the two strings are compared.
                If strDbPass = cust.Password Then
                    lblFeedback.Text = ""

                    ' Fadeout blocks until it finishes, so the form is hidden only after the fade.
                    Fadeout()
                    Hide()
                    frmMDI.Show()

                Else
                    lblFeedback.Text = "Incorrect Password.  Please try again."
                End If
            Else
                lblFeedback.Text = "Account is not a member of the Administrators group.  Only store administrators can login."
            End If
        Else
                lblFeedback.Text = "Could not find username (if username login is enabled in your store) or email"
        End If

        ' Any failure message clears both fields and returns focus to the user name box.
        If lblFeedback.Text <> "" Then

            txtPass.Text = ""
            txtUN.Text = ""
            txtUN.Focus()


        End If
    End Sub

    Sub Fadeout()
        ' Opacity goes from 1.00 down to 0.01 in 100 steps. Refresh forces a repaint each step
        ' because the loop holds the UI thread.
        Dim tran As Integer = 100
        While tran >= 1
            Me.Opacity = tran / 100
            Me.Refresh()
            tran -= 1
        End While
    End Sub
    Sub LoadCustomerSettings()

        Dim colLookupSettings As List(Of Setting)
        Dim colHashPasswordFormat As List(Of Setting)
        Dim colEncryptionKey As List(Of Setting)

        colLookupSettings = svcLookup.GetSettingsByName("customersettings.usernamesenabled", 0)
        ' If several rows match, the last one wins; if none match, the default stays. Value is
        ' implicitly converted to Boolean here.
        For Each st In colLookupSettings
            gblIsUserNameEnabled = st.Value
        Next

        colHashPasswordFormat = svcLookup.GetSettingsByName("customersettings.hashedpasswordformat", 0)
        For Each st In colHashPasswordFormat
            gblPasswordHashFormat = st.Value
        Next

        colEncryptionKey = svcLookup.GetSettingsByName("securitysettings.encryptionkey", 0)
        For Each st In colEncryptionKey
            gblEncryptionKey = st.Value
        Next

    End Sub


    ''' <summary>
    ''' Fills size random bytes and returns them as Base64; for example, size 5 gives 8 characters.
    ''' </summary>
    Public Overridable Function CreateSaltKey(size As Integer) As String
        ' Generate a cryptographic random number
        Dim rng As RNGCryptoServiceProvider = New RNGCryptoServiceProvider()
        Dim buff As Byte() = New Byte(size - 1) {}
        rng.GetBytes(buff)

        ' Return a Base64 string representation of the random number
        Return Convert.ToBase64String(buff)

    End Function

    ''' <summary>
    ''' The salt is appended after the password, and the algorithm is chosen by name; an unknown
    ''' name throws. SHA1 gives 20 bytes, which is 40 uppercase hex characters once BitConverter's
    ''' dashes are removed.
    ''' </summary>
    Public Overridable Function CreatePasswordHash(password As String, saltkey As String, Optional passwordFormat As String = "SHA1") As String

        If String.IsNullOrEmpty(passwordFormat) Then
            passwordFormat = "SHA1"
        End If

        Dim saltAndPassword As String = String.Concat(password, saltkey)

        Dim algorithm As HashAlgorithm = HashAlgorithm.Create(passwordFormat)
        If algorithm Is Nothing Then
            Throw New ArgumentException("Unrecognized hash name", "hashName")
        End If

        Dim hashByteArray As Byte() = algorithm.ComputeHash(Encoding.UTF8.GetBytes(saltAndPassword))
        Return BitConverter.ToString(hashByteArray).Replace("-", "")

    End Function

    ''' <summary>
    ''' An empty input is returned unchanged. With no key given, the stored store key is used.
    ''' </summary>
    Public Overridable Function EncryptText(plainText As String, Optional encryptionPrivateKey As String = "") As String
        If String.IsNullOrEmpty(plainText) Then
            Return plainText
        End If


        If String.IsNullOrEmpty(encryptionPrivateKey) Then
            encryptionPrivateKey = gblEncryptionKey
        End If

        Dim tDESalg As New TripleDESCryptoServiceProvider()
        ' Characters 0–15 of the key become the 16-byte key and characters 8–15 the IV, so the IV
        ' repeats the key's second half. A key shorter than 16 characters makes Substring throw.
        tDESalg.Key = New ASCIIEncoding().GetBytes(encryptionPrivateKey.Substring(0, 16))
        tDESalg.IV = New ASCIIEncoding().GetBytes(encryptionPrivateKey.Substring(8, 8))

        Dim encryptedBinary As Byte() = EncryptTextToMemory(plainText, tDESalg.Key, tDESalg.IV)
        Return Convert.ToBase64String(encryptedBinary)

    End Function

    ''' <summary>
    ''' Mirrors EncryptText: same key and IV derivation, but it decodes Base64 before decrypting.
    ''' </summary>
    Public Overridable Function DecryptText(cipherText As String, Optional encryptionPrivateKey As String = "") As String
        If String.IsNullOrEmpty(cipherText) Then
            Return cipherText
        End If

        If String.IsNullOrEmpty(encryptionPrivateKey) Then
            encryptionPrivateKey = gblEncryptionKey
        End If

        Dim tDESalg As New TripleDESCryptoServiceProvider()
        tDESalg.Key = New ASCIIEncoding().GetBytes(encryptionPrivateKey.Substring(0, 16))
        tDESalg.IV = New ASCIIEncoding().GetBytes(encryptionPrivateKey.Substring(8, 8))

        Dim buffer As Byte() = Convert.FromBase64String(cipherText)
        Return DecryptTextFromMemory(buffer, tDESalg.Key, tDESalg.IV)

    End Function

    Private Function EncryptTextToMemory(data As String, key As Byte(), iv As Byte()) As Byte()
        Using ms As New IO.MemoryStream()
            Using cs As New CryptoStream(ms, New TripleDESCryptoServiceProvider().CreateEncryptor(key, iv), CryptoStreamMode.Write)
                ' The text is encoded as UTF-16, which DecryptTextFromMemory must match when
                ' reading back.
                Dim toEncrypt As Byte() = New UnicodeEncoding().GetBytes(data)

                cs.Write(toEncrypt, 0, toEncrypt.Length)
                ' Writes the padded final block; without it the output would be cut short.
                cs.FlushFinalBlock()
            End Using

            ' Read after the CryptoStream has closed the stream, which MemoryStream.ToArray still
            ' allows.
            Return ms.ToArray()
        End Using
    End Function

    Private Function DecryptTextFromMemory(data As Byte(), key As Byte(), iv As Byte()) As String
        Using ms As New IO.MemoryStream(data)
            Using cs As New CryptoStream(ms, New TripleDESCryptoServiceProvider().CreateDecryptor(key, iv), CryptoStreamMode.Read)
                Dim sr As New IO.StreamReader(cs, New UnicodeEncoding())
                ' ReadLine returns text only up to the first line break, so anything after it is
                ' dropped.
                Return sr.ReadLine()
            End Using
        End Using
    End Function

End Class
