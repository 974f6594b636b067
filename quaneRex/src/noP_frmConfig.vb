' Collects the server, database and credentials for the store database, tests them and stores
' them. btnTest_Click first copies the typed values into user settings, then opens a MySQL
' connection and reads the store's version row; the result turns btnSet on or off. btnSet_Click
' writes an entity connection string into the exe config, then rewrites the named entry in the XML
' settings file through writexml, and restarts the application. The XML file feeds
' RadListControl1; picking a name fills the text boxes through ReadSettingsForStoreName, which
' reverses the encryption writexml applied. The Images tab is enabled or disabled from the store's
' own image-storage setting.
Imports QuaneRex.DAL
Imports System.Data.SqlClient
Imports System.Data
Imports System.Configuration
Imports System.Net.Mail
Imports System.Data.SqlServerCe
Imports RijnDaelEncrypter
Imports System.Windows
Imports System.Security.Principal
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports Telerik.WinControls.UI
Imports QuaneRex.BAL
Imports QuaneRex.DAL.svcLookup
''' <summary>
''' Settings form for the store database connection. A connection is kept in three places: the user
''' settings (SetAppConfig), the "nopEntities" entry in the exe config (btnSet_Click), and a named
''' entry in quanerexSettings.xml.
''' </summary>
Public Class noP_frmConfig
   Inherits frmCommon

   Private clsconn As New clsConnStrings
   ''' <summary>
   ''' Encrypts the password, auth type and Windows user written to the XML file and decrypts the
   ''' password read back, so writexml and ReadSettingsForStoreName must keep using the same
   ''' instance type.
   ''' </summary>
   Private clsrij As New HashCaller
   Private svcLookup As New svcLookup
   ''' <summary>
   ''' Read from the license at load and used only to derive LanguageCode.
   ''' </summary>
   Private regno As String
   ''' <summary>
   ''' Language used for the localized messages shown by btnSet_Click.
   ''' </summary>
   Private LanguageCode As String
   Private lm As New clsLicMgr
   ''' <summary>
   ''' Settings file in the application folder, read by ReadSettingsAll and ReadSettingsForStoreName
   ''' and rewritten by deleteStore and writexml.
   ''' </summary>
   Private gblXMLFile As String = AppDomain.CurrentDomain.BaseDirectory + "quanerexSettings.xml"
   Private common As New clsCommon

#Region "Connections"

   ''' <summary>
   ''' Stores the typed values in user settings before testing, so they persist even when the test
   ''' fails. The version box is only checked for being empty; its text is never compared with
   ''' anything.
   ''' </summary>
   Private Sub btnTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTest.Click
      Dim sqlconn As New MySql.Data.MySqlClient.MySqlConnection
      Dim sqlcmd As MySql.Data.MySqlClient.MySqlCommand
      Dim sqlDap As MySql.Data.MySqlClient.MySqlDataAdapter
      Dim ds As New DataSet
      Dim connectionString As String
      Dim dtPackingLists As New DataSet
      Dim tmpversion = ""
      If txtnopCVersion.Text = "" Then
         lblerr.Text = "Please enter the nopCommerce version you will connect to"
         lblerr.ForeColor = Color.DarkRed
         Exit Sub
      End If
      ' These writes run before the auth type check below, so with neither radio button checked
      ' AuthType is still saved as "Windows".
      SetAppConfig("Servername", txtServerName.Text)
      SetAppConfig("DatabaseName", txtDBName.Text)
      SetAppConfig("Username", txtUserName.Text)
      SetAppConfig("Password", txtPassword.Text)
      If rbSQL.Checked = True Then
         SetAppConfig("AuthType", "SQL")
      Else
         SetAppConfig("AuthType", "Windows")
      End If
      SetAppConfig("WinAuth", txtWinAuthUserName.Text)

      My.Settings.Save()
      My.Settings.Reload()
      Try
         ' SQL auth puts the user and password into the string; Windows auth uses Integrated
         ' Security instead; with neither selected nothing is opened.
         If rbSQL.Checked = True Then
            connectionString = "Data Source=" + txtServerName.Text + _
              ";Initial Catalog=" + txtDBName.Text + _
              ";User Id=" + txtUserName.Text + _
              ";Password=" + txtPassword.Text + ";"

         ElseIf rbWindows.Checked = True Then
            connectionString = "Data Source=" + txtServerName.Text + _
              ";Initial Catalog=" + txtDBName.Text + _
              ";Integrated Security=SSPI;"
         Else
            lblerr.Text = "Please select an authentication type"
            lblerr.ForeColor = Color.DarkRed
            Exit Sub

         End If


         sqlconn.ConnectionString = connectionString
         sqlcmd = New MySql.Data.MySqlClient.MySqlCommand("select * from Setting where name = 'storeinformationsettings.currentversion'", sqlconn)
         sqlDap = New MySql.Data.MySqlClient.MySqlDataAdapter(sqlcmd)
         ds = New DataSet
         ' Fill opens and closes the connection itself, so connection errors surface here and go
         ' to the Catch.
         sqlDap.Fill(ds, "Setting")
         Dim dr As DataRow
         ' If several rows match, the last one's Value is kept; if none match, tmpversion stays
         ' empty and the version check fails.
         For Each dr In ds.Tables(0).Rows
            tmpversion = dr.Item("Value")
         Next

         ' The check uses the trimmed version read from the Setting row, not the version typed by
         ' the user. The query above must still succeed, so a database without a Setting table
         ' ends in the Catch.
         tmpversion = Trim(tmpversion)
         ' The comparison is on strings: a stored " 2.70 " trims to "2.70" and passes, while "2.7"
         ' or "2.70.1" fails.
         If Not tmpversion = "2.70" Then
            lblerr.Text = "Error!  You can only connect to a nopCommerce database version 2.70 using this QuaneRex version.   If you need to maintain a nopCommerce database that is not version 2.70 please get the appropriate version of QuaneRex at http://www.vendor.example."
            ' Turning btnSet off means a database with the wrong version cannot be saved until a
            ' later test passes.
            btnSet.Enabled = False
            lblerr.ForeColor = Color.DarkRed
            Exit Sub
         End If

         lblerr.Text = "TEST COMPLETE!  You are able to open this database"
         btnSet.Enabled = True
         lblerr.ForeColor = Color.Green
      Catch ex As Exception
         ' The exception text is appended so the user sees the driver's reason, such as a login or
         ' host failure.
         lblerr.Text = "TEST Failed!  You are not able to open this database" + ", error is " + ex.Message
         lblerr.ForeColor = Color.DarkRed
      End Try
   End Sub
   Private Sub noP_frmConfig_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      ' Pairs with the Add in the Load handler so the shared form list does not keep a closed
      ' form.
      FormsCollection.Forms.Remove(Me)
   End Sub

   ''' <summary>
   ''' Order matters: labels are localized first, the license gives the language code, and the image
   ''' label and store list are filled before the text boxes are set from user settings.
   ''' </summary>
   Private Sub frmSystemConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

      clsLanguages.SetLabels(Me)
      Me.TabControl1.TabPages.Remove(TabSelectDBType)

      Me.TabControl1.TabPages.Remove(TabSQLCE)
      ' Mono leaves the page that becomes selected by the removal hidden.
      Me.TabControl1.SelectedTab.Show()
      regno = lm.ReadLicenseForKey("ProductNo")
      LanguageCode = frmMDI.SetLanguageCode(regno)
      FormsCollection.Forms.Add(Me)

      ' Runs against whatever connection is already configured; if the lookup fails, the image
      ' labels keep their designer text.
      SetStoreImagesInLabel()
      ReadSettingsAll()
      lblerr.Text = ""

      If InStr(My.Settings.Servername.Trim, "=", CompareMethod.Text) = 0 Then
         txtServerName.Text = My.Settings.Servername.Trim
      Else
         txtServerName.Text = My.Settings.Servername.Trim
      End If
      If InStr(My.Settings.DatabaseName.Trim, "=", CompareMethod.Text) = 0 Then
         txtDBName.Text = My.Settings.DatabaseName.Trim
      Else
         txtDBName.Text = My.Settings.DatabaseName.Trim
      End If
      If InStr(My.Settings.Username.Trim, "=", CompareMethod.Text) = 0 Then
         txtUserName.Text = My.Settings.Username.Trim
      Else
         txtUserName.Text = My.Settings.Username.Trim
      End If
      If InStr(My.Settings.Password.Trim, "=", CompareMethod.Text) = 0 Then
         txtPassword.Text = My.Settings.Password.Trim
      Else
         txtPassword.Text = My.Settings.Password.Trim
      End If


      txtDBName.Text = My.Settings.DatabaseName.Trim
      txtUserName.Text = My.Settings.Username.Trim
      txtPassword.Text = My.Settings.Password.Trim


   End Sub


   ''' <summary>
   ''' Clears the list, then adds the name attribute of each storename element in file order. Any
   ''' failure, such as a missing file or an element without a name attribute, is written to the
   ''' console and leaves the items added so far.
   ''' </summary>
   Public Function ReadSettingsAll()
      Dim tmpname As String
      RadListControl1.Items.Clear()
      Try
         Dim doc As New XmlDocument()
         doc.XmlResolver = Nothing
         doc.Load(gblXMLFile)
         Dim n As XmlNode
         Dim nodes As XmlNodeList
         nodes = doc.SelectNodes("/configuration/storename")
         For Each n In nodes
            Dim item As String
            item = n.Attributes.GetNamedItem("name").Value
            RadListControl1.Items.Add(item)
            tmpname = n.ChildNodes.Item(0).InnerText
            Dim servername = n.ChildNodes.Item(1).InnerText
            Dim dbname = n.ChildNodes.Item(2).InnerText
            Dim username = n.ChildNodes.Item(3).InnerText
         Next
      Catch ex As Exception
         Console.Write(ex.ToString)
      End Try
   End Function
   ''' <summary>
   ''' Children are read by position: 0 server, 1 database, 2 user, 3 password, matching the order
   ''' writexml appends them. The auth type and Windows user elements are not read, so the radio
   ''' buttons keep their state. With no match the boxes are unchanged; with duplicate names the
   ''' last entry wins.
   ''' </summary>
   Public Function ReadSettingsForStoreName(ByVal tmpname As String)

      Dim servername = ""
      Dim dbname = ""
      Dim username = ""
      Dim password = ""
      Try
         Dim doc As New XmlDocument()
         doc.XmlResolver = Nothing
         doc.Load(gblXMLFile)
         Dim n As XmlNode
         Dim nodes As XmlNodeList
         nodes = doc.SelectNodes("/configuration/storename")
         For Each n In nodes
            Dim item As String
            item = n.Attributes.GetNamedItem("name").Value
            If item = tmpname Then
               servername = n.ChildNodes.Item(0).InnerText
               dbname = n.ChildNodes.Item(1).InnerText
               username = n.ChildNodes.Item(2).InnerText
               password = n.ChildNodes.Item(3).InnerText
               txtServerName.Text = servername
               txtDBName.Text = dbname
               txtUserName.Text = username
               ' Reverses the strEncrypt applied in writexml; the other three values are stored as
               ' plain text.
               txtPassword.Text = clsrij.strDecrypt(password)
               txtStoreNameSetting.Text = item
            End If
         Next
      Catch ex As Exception
         Console.Write(ex.ToString)
      End Try
   End Function
   ''' <summary>
   ''' Saving replaces an entry: any entry with the same name is removed first, then a new one is
   ''' appended, so saving an existing name updates it instead of adding a second one.
   ''' </summary>
   Public Function writexml()
      Try
         ' Errors from the delete are ignored, but a missing or unreadable file will also make the
         ' Load below throw, and that goes back to the Catch in btnSet_Click after the exe config
         ' has already been saved.
         deleteStore(txtStoreNameSetting.Text)
      Catch ex As Exception

      End Try

      Dim xmlDoc As New XmlDocument()
      Dim xmlElement As XmlElement
      Dim xmlElement5 As XmlElement
      Dim xmlElement6 As XmlElement
      Dim xmlElement7 As XmlElement
      Dim xmlElement8 As XmlElement
      Dim tmppw As String
      Dim tmptype As String

      xmlDoc.XmlResolver = Nothing
      xmlDoc.Load(AppDomain.CurrentDomain.BaseDirectory + "quanerexSettings.xml")
      ' The new entry becomes the last child of the root element; a file without a configuration
      ' root makes AppendChild fail on Nothing.
      Dim Parent_Node As XmlNode = xmlDoc.SelectSingleNode("/configuration")

      ' Anything other than SQL, including no selection, is recorded as Windows.
      If rbSQL.Checked = True Then
         tmptype = "SQL"
      Else
         tmptype = "Windows"
      End If


      ' The child order set below is what ReadSettingsForStoreName relies on when it reads by
      ' index.
      Dim xe As XmlNode = xmlDoc.CreateElement("storename")
      Dim xa As XmlAttribute = xmlDoc.CreateAttribute("name")
      xa.Value = txtStoreNameSetting.Text
      xe.Attributes.Append(xa)
      Dim xm As XmlNode = Parent_Node.AppendChild(xe)

      xmlElement = xmlDoc.CreateElement("servername")
      xmlElement.InnerText = Me.txtServerName.Text
      '      Add the element to xmlElement before adding to the xmlDoc
      xm.AppendChild(xmlElement)
      xmlElement6 = xmlDoc.CreateElement("dbname")
      xmlElement6.InnerText = Me.txtDBName.Text
      '      Add the element to xmlElement before adding to the xmlDoc
      xm.AppendChild(xmlElement6)
      xmlElement8 = xmlDoc.CreateElement("username")
      xmlElement8.InnerText = Me.txtUserName.Text
      '      Add the element to xmlElement before adding to the xmlDoc
      xm.AppendChild(xmlElement8)
      xmlElement5 = xmlDoc.CreateElement("password")
      xmlElement5.InnerText = clsrij.strEncrypt(Me.txtPassword.Text)
      '      Add the element to xmlElement before adding to the xmlDoc
      xm.AppendChild(xmlElement5)
      xmlElement7 = xmlDoc.CreateElement("authtype")
      xmlElement7.InnerText = clsrij.strEncrypt(tmptype)
      '      Add the element to xmlElement before adding to the xmlDoc
      xm.AppendChild(xmlElement7)
      Dim xmlElement9 As XmlElement
      xmlElement9 = xmlDoc.CreateElement("winauth")
      xmlElement9.InnerText = clsrij.strEncrypt(Me.txtWinAuthUserName.Text)
      '      Add the element to xmlElement before adding to the xmlDoc
      xm.AppendChild(xmlElement9)
      xmlDoc.Save(gblXMLFile)

   End Function
   ''' <summary>
   ''' Removes every storename element whose name equals store, and saves the file even when none
   ''' matched. An element without a name attribute throws here.
   ''' </summary>
   Public Function deleteStore(ByVal store As String)

      Dim xml As New XmlDocument

      xml.XmlResolver = Nothing
      xml.Load(gblXMLFile)
      Dim xnList As XmlNodeList = xml.SelectNodes("/configuration/storename")
      For Each xn As XmlNode In xnList
         If xn.Attributes.GetNamedItem("name").Value = store Then
            xn.ParentNode.RemoveChild(xn)
         End If
      Next
      xml.Save(gblXMLFile)

   End Function
   ''' <summary>
   ''' The key must match an existing user setting; an unknown key throws and the message is shown
   ''' in lblerr. Each call saves at once, so btnTest_Click saves settings once per field.
   ''' </summary>
   Public Function SetAppConfig(ByVal key As String, ByVal value As String) As String
      Try
         My.Settings.Default(key) = value
         My.Settings.Default.Save()

      Catch ex As Exception
         lblerr.Text = ex.Message
      End Try

   End Function


   Private Sub btnDetect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetect.Click
      ' Fills in the local computer's name, for a database server on the same machine.
      Me.txtServerName.Text = System.Environment.MachineName
   End Sub

#End Region

#Region "Images"

   Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

      ' The dialog result is not checked; on cancel SelectedPath keeps its previous value, which
      ' is still saved.
      FolderBrowserDialog1.ShowDialog()
      txtLocalImages.Text = FolderBrowserDialog1.SelectedPath
      Me.SetAppConfig("LocalImagesFolder", Me.txtLocalImages.Text)

   End Sub

   ''' <summary>
   ''' Looks up the store's image-storage setting by name. With no rows the older-version message is
   ''' shown. With a false value the local WebSiteImages folder is shown and the Images tab controls
   ''' are enabled; with true they are disabled. With several rows the last one decides, and any
   ''' exception leaves the labels as they were.
   ''' </summary>
   Public Sub SetStoreImagesInLabel()
      Try
         Dim s As List(Of Setting) = svcLookup.GetSettingsByName("Media.Images.StoreInDB")
         If s.Count = 0 Then
            lblMediaInDbState.Text = "This option is not available in nopCommerce versions prior to version 1.50"
            Exit Sub
         End If
         For Each itm As Setting In s
            If itm.Value = False Then
               lblMediaInDbState.Text = "You have selected to NOT store your images in the NoPCommerce database. " & _
               " You can change this setting in nopCommerce administration " & _
               "under Global settings\All Settings.  Page through and find the Name 'Media.Images.StoreInDB' and " & _
               "change it to either true or false.  However do not switch this after you have added products or the " & _
               "store will not be able to find the images added before the switch"
               lblStoreImagesIn.Text = AppDomain.CurrentDomain.BaseDirectory + "WebSiteImages\"
               For Each c As Control In TabImages.Controls
                  c.Enabled = True
               Next
            Else
               lblMediaInDbState.Text = "You have selected to store your images in the nopCommerce database.  You can change this setting " & _
               " in nopCommerce administration under Global settings\All Settings.  Page through and find the Name 'Media.Images.StoreInDB' and " & _
               "change it to either true or false.  However do not switch this after you have added products or the store will not be able " & _
               "to find the images added before the switch"
               lblStoreImagesIn.Text = "Images stored in database"
               For Each c As Control In TabImages.Controls
                  c.Enabled = False
               Next
            End If

         Next
      Catch ex As Exception

      End Try

   End Sub
#End Region

   ''' <summary>
   ''' Builds an entity connection string: the three model metadata resources, the MySQL provider,
   ''' and the inner connection string quoted in single quotes. It requires an auth type and a
   ''' connection name, writes the nopEntities entry, saves and refreshes the section, then writes
   ''' the XML entry and restarts.
   ''' </summary>
   Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
      Dim region As String
      Dim config As System.Configuration.Configuration
      lblconfirm.Visible = True
      If rbSQL.Checked = True Then
         region = "metadata=res://*/nopModel.csdl|res://*/nopModel.ssdl|res://*/nopModel.msl;provider=MySql.Data.MySqlClient;provider connection string='data source=" + _
         Me.txtServerName.Text + ";initial catalog=" + txtDBName.Text + ";user id=" + txtUserName.Text + ";password=" + txtPassword.Text + ";persist security info=True'"
      ElseIf rbWindows.Checked = True Then
         region = "metadata=res://*/nopModel.csdl|res://*/nopModel.ssdl|res://*/nopModel.msl;provider=MySql.Data.MySqlClient;provider connection string='data source=" + _
         Me.txtServerName.Text + ";initial catalog=" + txtDBName.Text + ";persist security info=True;Integrated Security=True'"
      Else
         lblerr.Text = clsLanguages.GetControlText(LanguageCode, "System", "System", "AuthSelect", "")
         lblconfirm.Text = ""
         lblerr.ForeColor = Color.DarkRed
         Exit Sub
      End If
      ' The name is required because it keys the entry writexml stores in the XML file.
      If Len(Me.txtStoreNameSetting.Text) = 0 Then
         lblconfirm.Text = clsLanguages.GetControlText(LanguageCode, "System", "System", "ConnectionName", "")
         lblerr.Text = ""
         lblerr.ForeColor = Color.DarkRed
         Exit Sub
      End If
      config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
      ' The nopEntities entry must already exist in the exe config; this assignment is outside the
      ' Try.
      config.ConnectionStrings.ConnectionStrings("nopEntities").ConnectionString = region
      ' Save ConnectionStrings section
      Try
         config.Save(ConfigurationSaveMode.Modified)
         ' Refreshing makes later ConfigurationManager reads return the value just saved instead
         ' of the cached one.
         ConfigurationManager.RefreshSection(config.ConnectionStrings.SectionInformation.SectionName)
         lblconfirm.Text = clsLanguages.GetControlText(LanguageCode, "System", "System", "SettingsSaved", "")
         writexml()

      Catch ex As Exception
         lblconfirm.Text = clsLanguages.GetControlText(LanguageCode, "System", "System", "SettingsSavedProblem", "")
         Exit Sub
      End Try
      Windows.Forms.MessageBox.Show(clsLanguages.GetControlText(LanguageCode, "System.Message", "msg", "Config1", ""), _
             clsLanguages.GetControlText(frmMDI.LanguageCode, "System.Message", "msg", "Config2", ""), _
      MessageBoxButtons.OK)
      ' Restarting lets the whole application pick up the new connection; any failure above exits
      ' before this point, so no restart happens.
      Application.Restart()
   End Sub

#Region "SQLCE"
   Private Sub TabPage2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabImages.Enter
   End Sub
#End Region
   Private Sub rbSQL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSQL.CheckedChanged
      ' Each handler unchecks the other radio button, which raises that button's handler; exiting
      ' when unchecked stops the two from calling each other back.
      If Not rbSQL.Checked Then Exit Sub
      txtWinAuthUserName.Enabled = False
      rbWindows.Checked = False
      txtUserName.Enabled = True
      txtPassword.Enabled = True
   End Sub
   Private Sub rbWindows_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbWindows.CheckedChanged
      If Not rbWindows.Checked Then Exit Sub
      txtUserName.Enabled = False
      txtPassword.Enabled = False
      rbSQL.Checked = False
      txtWinAuthUserName.Enabled = True
      txtWinAuthUserName.Text = WindowsIdentity.GetCurrent().Name
   End Sub

   Private Sub btnBrowseSQLCE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseSQLCE.Click
      ' On cancel FileName keeps its previous value, and that value is still written into the
      ' connection string.
      OpenFileDialog1.ShowDialog()
      txtSQLCELocation.Text = OpenFileDialog1.FileName
      Dim tmplocation As String = "Data Source=" & txtSQLCELocation.Text & ";Persist Security Info=False;"

      Dim config = ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.None)
      ' The named entry must already exist in the exe config, and this assignment runs before the
      ' Try.
      config.ConnectionStrings.ConnectionStrings("quaneRex.My.MySettings.cs").ConnectionString = tmplocation

      ' Save ConnectionStrings section
      Try
         config.Save(ConfigurationSaveMode.Modified)
         ConfigurationManager.RefreshSection(config.ConnectionStrings.SectionInformation.SectionName)

      Catch ex As Exception
         lblConfirm2.Text = "There was a problem saving your settings.  Please close the program and try again"
      End Try

   End Sub

   Private Sub RadListControl1_SelectedIndexChanged(sender As Object, e As Telerik.WinControls.UI.Data.PositionChangedEventArgs) Handles RadListControl1.SelectedIndexChanged
      ' Takes the first selected item's text as the store name to load into the boxes.
      Dim tmp = RadListControl1.SelectedItems(0).Text
      ReadSettingsForStoreName(tmp)
   End Sub


End Class
