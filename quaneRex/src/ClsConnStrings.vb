' Switches the connection string named quaneRex.My.MySettings.cs in the executable's config file
' between plain and encrypted form. SetConnStrings and EncConnString each open the config and tell
' plain from encrypted by whether the text contains "Data Source". They convert the value through
' the shared HashCaller instance, then write it back, save and refresh the section.
Imports RijnDaelEncrypter
Imports System.Configuration
Public Class clsConnStrings
    Dim r As New HashCaller
    Sub StateCheck()
        Try
            Dim cstate As String = My.Settings.EncState
        Catch ex As Exception
        End Try
        If My.Settings.EncState = "NeedtoEncrypt" Then
        End If
    End Sub

    Sub SetConnStrings()
        Dim apcConfig As System.Configuration.Configuration = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
        Dim connstring As String = apcConfig.ConnectionStrings.ConnectionStrings.Item("quaneRex.My.MySettings.cs").ConnectionString()
        Dim newconnstring As String = ""
        ' A plain SQL connection string contains "Data Source" in any letter case; its absence is
        ' taken to mean the stored value is encrypted and must be decrypted.
        If InStr(connstring, "Data Source", CompareMethod.Text) = 0 Then
            newconnstring = r.strDecrypt(connstring)
        Else
            newconnstring = connstring
        End If
        apcConfig.ConnectionStrings.ConnectionStrings.Item("quaneRex.My.MySettings.cs").ConnectionString = newconnstring
        apcConfig.Save(ConfigurationSaveMode.Modified)
        ' Refreshing makes later ConfigurationManager reads reload the section from disk instead
        ' of returning the cached value.
        ConfigurationManager.RefreshSection(apcConfig.ConnectionStrings.SectionInformation.SectionName)
    End Sub
    Sub EncConnString()
        Dim apcConfig As System.Configuration.Configuration = System.Configuration.ConfigurationManager.OpenExeConfiguration(System.Configuration.ConfigurationUserLevel.None)
        Dim connstring As String = apcConfig.ConnectionStrings.ConnectionStrings.Item("quaneRex.My.MySettings.cs").ConnectionString()
        Dim newconnstring As String = ""
        ' Only a plain value is encrypted, so calling this twice does not encrypt the string a
        ' second time.
        If InStr(connstring, "Data Source", CompareMethod.Text) <> 0 Then
            newconnstring = r.strEncrypt(connstring)
        Else
            newconnstring = connstring
        End If
        apcConfig.ConnectionStrings.ConnectionStrings.Item("quaneRex.My.MySettings.cs").ConnectionString = newconnstring
        apcConfig.Save(ConfigurationSaveMode.Modified)
        ConfigurationManager.RefreshSection(apcConfig.ConnectionStrings.SectionInformation.SectionName)
    End Sub
End Class
