' Chooses where the application starts. When the license lookup returns "NF" it shows the product
' selector; otherwise a splash form reports progress while the database connection is checked. A
' "CONFIGURE" placeholder in the exe configuration, or a failed test open built from My.Settings,
' sends the user to noP_frmConfig, and success shows frmMDI. slpFade shares the splash with
' Fadeout, and the startup form hides itself once shown.
Imports System.Data.SqlClient
Imports System.Configuration
Imports System.Data.OleDb
Imports quaneRex.BAL
Imports RijnDaelEncrypter

Public Class frmStartup

    ''' <summary>
    ''' Set before any Fadeout call in Load; Fadeout falls back to the default frmSplash instance
    ''' when this is Nothing.
    ''' </summary>
    Private slpFade As frmSplash

    Private Sub frmStartup_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim slpInterface As frmSplash
        Dim mystring As String
        Application.EnableVisualStyles()

        CheckProductNoinLicenseFile()
        ' The license is read a second time here, and only this result chooses the branch.
        Select Case CheckProductNoinLicenseFile()
            Case "NF"
                FrmProductSelector_vb.Show()
            Case Else
                slpInterface = New frmSplash
                slpFade = slpInterface
                slpInterface.StartPosition = FormStartPosition.CenterScreen
                slpInterface.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
                slpInterface.Show()
                slpInterface.lblSplash.Text = "Loading ... "
                ' Refresh paints the new text now, because the following Sleep blocks the UI
                ' thread and no paint messages are processed.
                slpInterface.lblSplash.Refresh()
                DoDelay(1000)
                ' Registered here and removed again in frmStartup_FormClosed.
                FormsCollection.Forms.Add(Me)
                Dim cn As New OleDbConnection()
                slpInterface.lblSplash.Text = "Checking Database Connection"
                slpInterface.lblSplash.Refresh()
                DoDelay(1000)

                Dim conf As System.Configuration.Configuration = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
                ' Read from the exe configuration under "nopEntities", not from My.Settings.
                mystring = conf.ConnectionStrings.ConnectionStrings.Item("nopEntities").ConnectionString

                ' InStr returns a 1-based position, or 0 when the text is absent, so any match
                ' means the placeholder is still configured.
                If InStr(mystring, "data source=CONFIGURE") > 0 Then 'means we have to repopulate the configuration
                    slpInterface.lblSplash.Location = New System.Drawing.Point(91, 44)
                    slpInterface.lblSplash.Text = "Database connection needs configured, taking you to configure the database parameters"
                    slpInterface.lblSplash.Refresh()
                    DoDelay(1000)
                    Fadeout()
                    slpInterface.Close()
                    noP_frmConfig.Show()
                    Me.Hide()
                    Exit Sub
                End If


                Dim sqlinstance As String
                Dim mydb As String
                Dim myuser As String
                Dim mypass As String
                Dim myAuth As String

                Dim stConnType As String

                ' Both branches assign the same trimmed setting, so each variable simply holds its
                ' trimmed My.Settings value.
                If InStr(My.Settings.Servername.Trim, "=", CompareMethod.Text) = 0 Then sqlinstance = My.Settings.Servername.Trim Else sqlinstance = My.Settings.Servername.Trim
                If InStr(My.Settings.DatabaseName.Trim, "=", CompareMethod.Text) = 0 Then mydb = My.Settings.DatabaseName.Trim Else mydb = My.Settings.DatabaseName.Trim
                If InStr(My.Settings.Username.Trim, "=", CompareMethod.Text) = 0 Then myuser = My.Settings.Username.Trim Else myuser = My.Settings.Username.Trim
                If InStr(My.Settings.Password.Trim, "=", CompareMethod.Text) = 0 Then mypass = My.Settings.Password.Trim Else mypass = My.Settings.Password.Trim
                If InStr(My.Settings.WinAuth.Trim, "=", CompareMethod.Text) = 0 Then myAuth = My.Settings.WinAuth.Trim Else myAuth = My.Settings.WinAuth.Trim
                ' stConnType is set only for "SQL"; any other AuthType leaves it Nothing, which
                ' selects integrated security below.
                If My.Settings.AuthType.Trim = "SQL" Then stConnType = "SQL"

                If stConnType = "SQL" Then
                    ' SQL authentication puts the user id and password into the string; the Else
                    ' branch uses Integrated Security instead.
                    mystring = "metadata=res://*/nopModel.csdl|res://*/nopModel.ssdl|res://*/nopModel.msl;provider=System.Data.SqlClient;provider connection string='1data source=" & sqlinstance & ";initial catalog=" & mydb & ";user id=" & myuser & ";password=" & mypass & ";multipleactiveresultsets=True'"
                Else
                    mystring = "metadata=res://*/nopModel.csdl|res://*/nopModel.ssdl|res://*/nopModel.msl;provider=System.Data.SqlClient;provider connection string=&quot;Data Source=" & sqlinstance & ";Initial Catalog=" & mydb & ";Integrated Security=True;MultipleActiveResultSets=True&quot;"
                End If

                cn.ConnectionString = mystring
                Try
                    ' The test builds its own string from the same settings rather than using
                    ' mystring, so it checks that the server and database can be reached with
                    ' those credentials.
                    Dim csb As New SqlConnectionStringBuilder()
                    csb.DataSource = sqlinstance
                    csb.InitialCatalog = mydb
                    If stConnType = "SQL" Then
                        csb.UserID = myuser
                        csb.Password = mypass
                    Else
                        csb.IntegratedSecurity = True
                    End If
                    ' Open throws when the server, database or login fails, which jumps to the
                    ' Catch below; Using closes the test connection straight away.
                    Using testCn As New SqlConnection(csb.ConnectionString)
                        testCn.Open()
                    End Using
                    slpInterface.lblSplash.Text = "Database Connection Successful"
                    slpInterface.lblSplash.Refresh()
                    DoDelay(500)
                    Fadeout()
                    slpInterface.Close()
                    ' A failure while showing frmMDI only shows a message box and does not fall
                    ' through to configuration.
                    Try
                        frmMDI.Show()
                        Me.Hide()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try


                Catch ex As Exception
                    ' Reached when the connection test, the status update or the fade-out throws. The
                    ' user is sent to configuration.
                    slpInterface.lblSplash.Location = New System.Drawing.Point(91, 44)
                    slpInterface.lblSplash.Text = "Database Connection not successful, taking you to configure the database parameters"
                    slpInterface.lblSplash.Refresh()
                    DoDelay(1000)
                    Fadeout()
                    slpInterface.Close()
                    ' Centered explicitly here, unlike the placeholder path above.
                    noP_frmConfig.StartPosition = FormStartPosition.CenterScreen
                    noP_frmConfig.Show()
                    Me.Hide()
                End Try
        End Select

    End Sub

    Function CheckProductNoinLicenseFile() As String
        Dim LicMgr As New clsLicMgr
        Dim cHash As New HashCaller()
        Dim sLicPath As String
        Dim sValue As String
        sLicPath = Application.StartupPath + "\QuaneRex.lic"
        ' Only the "ProductNo" value is returned, and the caller compares it with "NF".
        sValue = LicMgr.ReadLicenseForKey("ProductNo")
        CheckProductNoinLicenseFile = sValue
    End Function

    ''' <summary>
    ''' Thread.Sleep takes milliseconds, so DoDelay(1000) pauses the calling (UI) thread for about
    ''' one second.
    ''' </summary>
    Sub DoDelay(ByVal intNumberOfSeconds As Integer)
        Threading.Thread.Sleep(intNumberOfSeconds)
    End Sub

    ''' <summary>
    ''' Runs synchronously: for example, i = 50 sets opacity to 0.5. The loop ends at 0.01, and the
    ''' caller then closes the splash.
    ''' </summary>
    Sub Fadeout()
        Dim i As Integer

        ' Opacity goes 1.00, 0.99 … 0.01 over 100 steps, with a repaint on each step because no
        ' messages are pumped.
        Dim target As frmSplash = If(slpFade, My.Forms.frmSplash)
        For i = 100 To 1 Step -1
            target.Opacity = i / 100
            target.Refresh()
        Next i

    End Sub

    Private Sub frmStartup_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        FormsCollection.Forms.Remove(Me)
    End Sub

    Private Sub frmStartup_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Load has already run and opened the next form before Shown fires, so hiding here keeps
        ' the startup form off screen while it stays registered.
        Me.Hide()
    End Sub
End Class
