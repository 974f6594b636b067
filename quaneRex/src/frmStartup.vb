Imports System.Configuration
Imports QuaneRex.DAL

Public Class frmStartup
    ''' <summary>
    ''' Used only for the one settings lookup that proves the database can be reached.
    ''' </summary>
    Private svcLookup As New QuaneRex.DAL.svcLookup

    ''' <summary>
    ''' Pairs with the Add in ProcessLicenseFile, which happens only when a product number was
    ''' found.
    ''' </summary>
    Private Sub frmStartup_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        FormsCollection.Forms.Remove(Me)
    End Sub

    ''' <summary>
    ''' The whole startup sequence runs synchronously inside Load, before the form is ever shown.
    ''' </summary>
    Private Sub frmStartup_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        System.Windows.Forms.Application.EnableVisualStyles()
        ProcessLicenseFile()
    End Sub

    Sub ProcessLicenseFile()
        Dim productNo As String = CheckProductNoinLicenseFile()
        Dim remoteconnstr As String

        ' The licence reader returns "NF" when there is no product number; then only the product
        ' picker opens and nothing else runs.
        If productNo = "NF" Then
            FrmProductSelector_vb.Show()
        Else

            ' This local instance is the one that shows the progress text; the UI thread stays
            ' blocked, so each text change is followed by Refresh before the delay.
            Dim frmSplash As New frmSplash
            frmSplash.StartPosition = FormStartPosition.CenterScreen
            frmSplash.FormBorderStyle = FormBorderStyle.FixedToolWindow
            frmSplash.Show()
            frmSplash.lblSplash.Text = "Loading ... "
            frmSplash.lblSplash.Refresh()
            DoDelay(1000)

            FormsCollection.Forms.Add(Me)

            ' this is the connection string used to configure themost recent database
            Dim myConnection As New System.Data.Common.DbConnectionStringBuilder
            frmSplash.lblSplash.Text = "Checking Database Connection"
            frmSplash.lblSplash.Refresh()
            DoDelay(1000)

            ' Opens the application's own exe config file, not a per-user one.
            Dim config As Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)

            Dim ConnectionString As String = config.ConnectionStrings.ConnectionStrings("nopEntities").ConnectionString
            ' An entry holding the placeholder data source CONFIGURE means the database was never
            ' set up, so the user goes to the config screen without a connection attempt.
            If InStr(ConnectionString, "data source=CONFIGURE") > 0 Then
                frmSplash.lblSplash.Location = New Point(91, 44)
                frmSplash.lblSplash.Text = "Database connection needs configured, taking you to configure the database parameters"
                frmSplash.lblSplash.Refresh()
                DoDelay(1000)
                Fadeout(frmSplash)
                frmSplash.Close()
                ' need to configure the connection string to point to the databaqse
                noP_frmConfig.Show()
                Me.Hide()
                Exit Sub
            End If

            ' "provider connection string='" is 28 characters, so adding 28 to its 1-based
            ' position lands on the first character after the quote; Mid then takes up to 999
            ' characters.
            remoteconnstr = Mid(ConnectionString, InStr(ConnectionString, "provider connection string='") + 28, 999)

            ' need to get datasource and initial catalog
            Dim sourcedb As String = Mid(ConnectionString, InStr(ConnectionString, LCase("data source="), CompareMethod.Text), ConnectionString.Length - InStr(ConnectionString, LCase("data source="), CompareMethod.Text))
            ' Splitting on ";" yields key=value pieces, and the closing quote stays on the last
            ' piece.
            Dim parts() As String = remoteconnstr.Split(CChar(";"))
            Dim part As String

            Dim sourceserver, sourceuid, sourcepwd As String

            ' intAuth is the integrated authentication or not
            Dim intAuth As String
            ' Key lengths are 12, 16, 8 and 9, so each Mid starts just after the "=". A later
            ' matching piece overwrites an earlier one, and any user id switches to SQL
            ' authentication.
            For Each part In parts
                If InStr(part, "data source=") > 0 Then
                    sourceserver = Mid(part, InStr(part, "data source=") + 12)
                End If
                ' Without an initial catalog piece, sourcedb keeps the tail taken from "data
                ' source=" onward.
                If InStr(part, "initial catalog=") > 0 Then
                    sourcedb = Mid(part, InStr(part, "initial catalog=") + 16)
                End If
                If InStr(part, "user id=") > 0 Then
                    sourceuid = Mid(part, InStr(part, "user id=") + 8)
                    intAuth = "SQL"
                End If
                If InStr(part, "password=") > 0 Then
                    sourcepwd = Mid(part, InStr(part, "password=") + 9)
                End If
            Next


            Dim sourceconnstring As String = ""

            ' The Entity Framework string is rebuilt from the parsed parts, with user id and
            ' password for SQL authentication, otherwise with integrated security.
            If intAuth = "SQL" Then
                ConnectionString = "metadata=res://*/nopModel.csdl|res://*/nopModel.ssdl|res://*/nopModel.msl;provider=MySql.Data.MySqlClient;provider connection string='data source=" & sourceserver & ";initial catalog=" & sourcedb & ";user id=" & sourceuid & ";password=" & sourcepwd & "'"
            Else
                ConnectionString = "metadata=res://*/nopModel.csdl|res://*/nopModel.ssdl|res://*/nopModel.msl;provider=MySql.Data.MySqlClient;provider connection string=&quot;Data Source=" & sourceserver & ";Initial Catalog=" & sourcedb & ";Integrated Security=True&quot;"
            End If

            Try
                myConnection.ConnectionString = ConnectionString

                ' The looked-up setting name need not exist and the result is not used; the call
                ' only forces a round trip, so any failure falls into the outer Catch.
                Dim ls As List(Of Setting)

                'get some value to ensure we can open the connection succesfully
                ls = svcLookup.GetSettingsByName("dummytoseeifIcanConnect", 0)

                frmSplash.lblSplash.Text = "Database Connection Successful"
                frmSplash.lblSplash.Refresh()
                DoDelay(500)
                Fadeout(frmSplash)
                frmSplash.Close()

                ' Failing to show the login screen only shows the message; the startup form stays
                ' up.
                Try
                    frmLogin.Show()
                    Me.Hide()
                    Exit Sub
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try

            Catch ex As Exception
                ' The label moves left to fit the longer message; this path then ends on the
                ' centred config screen.
                frmSplash.lblSplash.Location = New Point(91, 44)
                frmSplash.lblSplash.Text = "Database Connection not successful, taking you to configure the database parameters"
                frmSplash.lblSplash.Refresh()
                DoDelay(1000)
                Fadeout(frmSplash)
                frmSplash.Close()
                noP_frmConfig.StartPosition = FormStartPosition.CenterScreen
                noP_frmConfig.Show()

                Me.Hide()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns a fixed local integrated-security string.
    ''' </summary>
    Private Function GetDummyConnectionString() As String
        Return "Server=(local);Integrated Security=SSPI;Initial Catalog=AdventureWorks"
    End Function

    ''' <summary>
    ''' The result comes only from the licence manager's "ProductNo" key, returned through the
    ''' function name.
    ''' </summary>
    Public Function CheckProductNoinLicenseFile() As String
        Dim objLicmgr As New clsLicMgr
        Dim objHashC As New RijnDaelEncrypter.HashCaller
        Dim strLicfile = Application.StartupPath & "\QuaneRex.lic"
        Dim strProductno As String

        strProductno = objLicmgr.ReadLicenseForKey("ProductNo")
        CheckProductNoinLicenseFile = strProductno
    End Function

    ''' <summary>
    ''' Sleeps the UI thread for t milliseconds; nothing repaints meanwhile.
    ''' </summary>
    Sub DoDelay(ByVal t As Integer)
        System.Threading.Thread.Sleep(t)
    End Sub

    ''' <summary>
    ''' Fades the splash shown by ProcessLicenseFile; opacity falls from 1.00 to 0.01 in 100
    ''' repainted steps.
    ''' </summary>
    Sub Fadeout(ByVal frmSplash As frmSplash)
        ' but first lets fade the login screen out

        Dim i% = 100
        Do
            frmSplash.Opacity = i / 100
            frmSplash.Refresh()
            i = i - 1
        Loop While i >= 1

    End Sub


    ''' <summary>
    ''' Runs after Load has already opened the next screen, so the startup form never keeps focus.
    ''' </summary>
    Private Sub frmStartup_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
        ' hide this form so that the focus is in frmLogin, and not startup.
        Me.Hide()
    End Sub

End Class
