' Drives the program's start-up path against the store: reading the encrypted licence file, the
' main window's licence and edition decision, the activation screen, the login screen's password
' and account checks, and the start-up form's database check. Each test writes its own licence
' file and customers, marked with a random tag. Dispose then deletes the file and those customers,
' resets the shared main window's licence state, and disposes any forms left open. The next test
' therefore starts from no licence and no leftover windows.
Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Text
Imports System.Windows.Forms
Imports quaneRex
Imports QuaneRex.DAL

''' <summary>
''' The start: licence file reading, the main window's licence decision, the login's checks and the
''' database check of the startup form, on customers each test adds (e-mails start with "stt").
''' </summary>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own tag, which prefixes its
    ''' customers' e-mails and lets Dispose find and delete only them.
    ''' </summary>
    Private ReadOnly tag As String = "stt" & Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' The licence file sits next to the program, where the licence code reads it.
    ''' </summary>
    Private ReadOnly licFile As String = IO.Path.Combine(Application.StartupPath, "QuaneRex.lic")
    Private ReadOnly en As New nopEntities

    Public Sub New()
        UseTestStore()
        ' Deleting any leftover file makes each test start with no licence unless it writes one.
        IO.File.Delete(licFile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(licFile)
        ' The main window's licence flag and edition are shared by every instance: back to the
        ' unlicensed trial the other tests run as.
        Dim mdi = quaneRex.My.MyProject.Forms.frmMDI
        mdi.isLicensed = False
        mdi.Version = Nothing
        For Each c In en.Customers.Where(Function(z) z.Email.StartsWith(tag)).ToList()
            ' Role links are cleared before each customer is deleted, so the delete does not leave
            ' role links pointing at a removed customer.
            c.CustomerRoles.Clear()
            en.Customers.DeleteObject(c)
        Next
        en.SaveChanges()
        ' Disposing raises no FormClosed, whose handlers in the login and main window end the program.
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            ' The list is copied first because disposing a form removes it from OpenForms during
            ' the loop.
            f.Dispose()
        Next
    End Sub

    ''' <summary>Writes licence lines as the program writes them: encrypted key|encrypted value.</summary>
    Private Sub WriteLicence(ParamArray keyValues As String())
        Dim h As New RijnDaelEncrypter.HashCaller
        Dim lines As New List(Of String)
        ' Arguments are read as key, value pairs: ("Language", "2") gives one line; an odd count
        ' throws on i + 1.
        For i = 0 To keyValues.Length - 1 Step 2
            lines.Add(h.strEncrypt(keyValues(i)) & "|" & h.strEncrypt(keyValues(i + 1)))
        Next
        IO.File.WriteAllLines(licFile, lines)
    End Sub

    <Fact>
    Public Sub LicenceFileGivesEmptyNotFoundOrTheValue()
        Dim lm As New clsLicMgr
        ' With no file the reader returns "Empty"; with a file that lacks the key it returns "NF";
        ' a key lookup ignores case, so "productno" finds "ProductNo".
        Assert.Equal("Empty", lm.ReadLicenseForKey("ProductNo"))
        WriteLicence("Language", "2")
        Assert.Equal("NF", lm.ReadLicenseForKey("ProductNo"))
        WriteLicence("Language", "2", "ProductNo", "NOPFU-ENXXX-XXXXX-XXXXX-XXXXX")
        Assert.Equal("NOPFU-ENXXX-XXXXX-XXXXX-XXXXX", lm.ReadLicenseForKey("productno"))
    End Sub

    <Fact>
    Public Sub NoLicenceFileRunsAsUnlicensedTrial()
        Dim m As New frmMDI
        ' isLicensed starts True so the test shows that LicenseVer turns it off when there is no
        ' licence.
        m.isLicensed = True
        m.DecideVersion()
        Dim msg As String = Nothing
        m.LicenseVer(msg)
        Assert.False(m.isLicensed)
        Assert.Equal("Trial Edition", msg)
    End Sub

    <Fact>
    Public Sub OrderNumberTheLicenceServerRefusesStaysUnlicensed()
        WriteLicence("ProductNo", "NOPPR-ENXXX-XXXXX-XXXXX-XXXXX", "OrderNo", tag)
        Dim m As New frmMDI
        m.isLicensed = True
        m.DecideVersion()
        Dim msg As String = Nothing
        ' The random tag as order number must be refused, and the shown message must name it.
        Dim said = Answer(Sub() m.LicenseVer(msg))
        Assert.False(m.isLicensed)
        Assert.Contains("not licensed for the order number " & tag, msg)
        Assert.Contains(tag, said)
        ' The edition is still taken from the product number even though the check fails.
        Assert.Equal("Premier", m.Version)
    End Sub

    <Fact>
    Public Sub FreeEditionCountsAsLicensed()
        WriteLicence("ProductNo", "NOPFR-ENXXX-XXXXX-XXXXX-XXXXX")
        Dim m As New frmMDI
        m.isLicensed = False
        m.DecideVersion()
        m.LicenseVer(Nothing)
        Assert.True(m.isLicensed)
        ' The free edition counts as licensed, but the variants link stays disabled.
        Assert.False(m.lblProductsEditVariants.Enabled)
    End Sub

    <Fact>
    Public Sub ActivationScreenShowsTheLicenceServersRefusal()
        WriteLicence("ProductNo", "NOPPR-ENXXX-XXXXX-XXXXX-XXXXX", "ThisIsTheEnd", "NOPPR-ENXXX-XXXXX-XXXXX-XXXXX")
        Dim f As New frmLicense
        f.Show()
        Application.DoEvents()
        Assert.True(f.pnlVerify.Enabled)
        f.txtOrderNo.Text = tag
        f.txtEmail.Text = tag & "@example.com"
        Click(f.btnVerify)
        ' A made-up order number and e-mail must give this exact message and keep the update
        ' button hidden.
        Assert.Equal("The order number and email address could not be verified.", f.lblVerify.Text)
        Assert.False(f.btnUpdate.Visible)
    End Sub

    Private Function AddCustomer(name As String, formatId As Integer, password As String, Optional salt As String = Nothing,
                                 Optional admin As Boolean = True, Optional active As Boolean = True, Optional deleted As Boolean = False) As String
        Dim c As New Customer With {.Email = tag & name & "@example.com", .Username = tag & name, .PasswordFormatId = formatId,
                                    .Password = password, .PasswordSalt = salt, .Active = active, .Deleted = deleted}
        ' Role 1 is the role the login must accept as administrators; the "guest" case leaves it
        ' off.
        If admin Then c.CustomerRoles.Add(en.CustomerRoles.Where(Function(r) r.Id = 1).First())
        en.Customers.AddObject(c)
        en.SaveChanges()
        Return c.Email
    End Function

    ''' <summary>Logs in through the login screen; returns its feedback text ("" when it let the user in).</summary>
    Private Function LogIn(email As String, password As String) As String
        Dim f As New frmLogin
        f.Show()
        Application.DoEvents()
        f.txtUN.Text = email
        f.txtPass.Text = password
        ' A message box the main window raises on the way (e.g. a missing logo) is answered.
        Answer(Sub() Click(f.btnLogin))
        Dim feedback = f.lblFeedback.Text
        If feedback = "" Then
            ' A successful login hides the login form and shows the shared main window.
            Assert.False(f.Visible)
            Assert.True(quaneRex.My.MyProject.Forms.frmMDI.Visible)
        End If
        f.Dispose()
        Return feedback
    End Function

    <Fact>
    Public Sub LoginAcceptsEachPasswordFormat()
        Dim salt = "c2FsdA=="
        ' The hashed format stores uppercase hex of SHA1 over the password with the salt appended,
        ' both taken as UTF-8, with the dashes removed.
        Dim hash = BitConverter.ToString(SHA1.Create().ComputeHash(Encoding.UTF8.GetBytes("pw1" & salt))).Replace("-", "")
        Dim key = en.Settings.Where(Function(s) s.Name = "securitysettings.encryptionkey" And s.StoreId = 0).First().Value
        ' The encrypted format uses TripleDES with the first 16 characters of the store's
        ' encryption key as key and characters 8 to 15 as IV; the password is taken as UTF-16 and
        ' the result is Base64.
        Dim des As New TripleDESCryptoServiceProvider With {.Key = Encoding.ASCII.GetBytes(key.Substring(0, 16)), .IV = Encoding.ASCII.GetBytes(key.Substring(8, 8))}
        Dim plain = Encoding.Unicode.GetBytes("pw2")
        Dim enc = Convert.ToBase64String(des.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length))

        ' Formats 0, 1 and 2 stand for the clear, hashed and encrypted passwords built above.
        Assert.Equal("", LogIn(AddCustomer("clear", 0, "pw0"), "pw0"))
        Assert.Equal("", LogIn(AddCustomer("hashed", 1, hash, salt), "pw1"))
        Assert.Equal("", LogIn(AddCustomer("encrypted", 2, enc), "pw2"))
    End Sub

    <Fact>
    Public Sub LoginRefusesWhatTheStoreWouldRefuse()
        Assert.Equal("Account is marked as deleted", LogIn(AddCustomer("deleted", 0, "pw", deleted:=True), "pw"))
        Assert.Equal("Account is marked as not active", LogIn(AddCustomer("inactive", 0, "pw", active:=False), "pw"))
        Assert.StartsWith("Account is not a member of the Administrators group", LogIn(AddCustomer("guest", 0, "pw", admin:=False), "pw"))
        Assert.StartsWith("Incorrect Password", LogIn(AddCustomer("wrong", 0, "pw"), "other"))
        ' No customer is added, so the e-mail is unknown.
        Assert.StartsWith("Could not find username", LogIn(tag & "nobody@example.com", "pw"))
    End Sub

    <Fact>
    Public Sub UnreachableDatabaseOpensTheConfigScreen()
        Dim cs = Configuration.ConfigurationManager.ConnectionStrings("nopEntities").ConnectionString
        Dim st As New frmStartup
        ' Reflection swaps the private context inside the form's private svcLookup for one whose
        ' connection string points at port 1 on localhost, so the database check fails.
        Dim lookup = GetType(frmStartup).GetField("svcLookup", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(st)
        GetType(svcLookup).GetField("en", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(lookup, New nopEntities(cs.Replace("data source=localhost", "data source=localhost;port=1")))
        st.ProcessLicenseFile()
        Assert.True(quaneRex.My.MyProject.Forms.noP_frmConfig.Visible)
    End Sub
End Class
