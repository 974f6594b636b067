' Checks license data against the store's saved settings and looks up entries in a license file,
' and also reads the mouse cursor position. verifyFile reads a whole file and cuts it with
' ParseDelimitedString into six comma-joined fields. It runs some of those fields through
' clsrij.strDecrypt and passes them to verifyInfo. ReadLicenseForKey and ReadLicenseForValue scan
' QuaneRex.lic in the startup folder line by line. They look up the second field by the first, or
' the first by the second. clsMousePosition calls the Win32 GetCursorPos function for screen
' coordinates.
#Region "Imports"

Imports System
Imports System.Net.Sockets
Imports System.IO
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Threading.Thread
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Collections

#End Region
Public Class clsLicMgr
    ''' <summary>
    ''' A single instance is shared by every method here that runs fields through strDecrypt.
    ''' </summary>
    Dim clsrij As New RijnDaelEncrypter.HashCaller
    Dim chrDelim As String = "|"
    Const gblFree As String = " Basic Edition "
    Const gblUnl As String = "*** UNLICENSED COPY ***    Please license at http://www.storetools-licensing.example "
    Const gblEval As String = "*** EVALUATION COPY ***    Please license at http://www.storetools-licensing.example "

#Region "License Verify"

    ''' <summary>
    ''' Results come back through the ByRef arguments: LicString gets the raw file text and res gets
    ''' verifyInfo's message. A file with fewer than six comma-separated fields makes strSplit(5)
    ''' throw, and nothing here catches it.
    ''' </summary>
    Friend Sub verifyFile(ByVal tmpPath As String, ByRef res As String, ByRef LicString As String)
        Dim tmpdata As String
        Dim LicExpDate As String
        Dim sr As New StreamReader(tmpPath)
        Dim fullFileContents As String = sr.ReadToEnd()
        sr.Close()
        ' A count of 6 allows at most seven "|" sections. Any commas already inside a section
        ' become extra fields after the Split below, which shifts every later index.
        Dim strEncrypted As String = ParseDelimitedString(fullFileContents, 6, chrDelim)
        LicString = fullFileContents
        Dim strSplit() As String
        strSplit = Split(strEncrypted, ",")
        'Parse Info and then verify against app. 
        Dim tmpzip, tmpCompayname, tmpVersion, tmpMisc1, tmpMisc2, tmpURL As String
        tmpzip = clsrij.strDecrypt(strSplit(0).ToString)
        tmpCompayname = strSplit(1).ToString
        tmpVersion = strSplit(2).ToString
        tmpMisc1 = strSplit(3).ToString
        tmpMisc2 = strSplit(4).ToString
        tmpURL = clsrij.strDecrypt(strSplit(5).ToString)

        ' tmpVersion itself is passed on to verifyInfo in the form it had in the file; only
        ' LicExpDate holds the strDecrypt result.
        LicExpDate = clsrij.strDecrypt(tmpVersion)
        tmpCompayname = clsrij.strDecrypt(tmpCompayname)

        tmpdata = verifyInfo(tmpVersion, tmpCompayname, tmpzip, tmpMisc1, tmpMisc2, tmpURL)
        res = tmpdata
    End Sub

    ''' <summary>
    ''' Appending the delimiter makes the text after the last "|" count as a section. For example,
    ''' "a|b" with NumberOfSections 2 fills slots 0 and 1, leaves slot 2 unset and returns "a,b,".
    ''' The array has NumberOfSections + 1 slots, so any extra section throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Function ParseDelimitedString(ByVal strToParse As String, ByVal NumberOfSections As Integer, ByVal chrDelim As String) As String

        Dim strMain As String
        Dim intLen As Integer
        Dim lngCounter As Integer
        Dim lngCommaPos As Integer
        Dim lngSectionCount As Integer
        Dim strSections() As String
        Dim strHoldString As String


        strMain = strToParse & chrDelim


        lngCounter = 1
        'Set the string length

        intLen = Len(Trim(strMain))
        lngCommaPos = 0

        strHoldString = ""
        lngSectionCount = 0

        ReDim strSections(NumberOfSections)


        'While there are chars In the string
        Do While lngCounter <= intLen

            'Assign the char And build the strHoldString variable
            strHoldString = strHoldString & Mid(strMain, lngCounter, 1)

            'When a comma is encountered
            If Mid(strMain, lngCounter, 1) = chrDelim Then

                ' Holds the position where the comma was encountered
                lngCommaPos = lngCounter

                ' Fill the array section (strSections(0) first)
                strSections(lngSectionCount) = Mid(strHoldString, 1, Len(strHoldString) - 1)

                ' Reset the temp var For the next time.
                strHoldString = ""

                ' Increment the array counter
                lngSectionCount = lngSectionCount + 1

            End If

            ' Look at the Next char
            lngCounter = lngCounter + 1

        Loop

        'Join them back together
        ParseDelimitedString = Strings.Join(strSections, ",")

    End Function

    Function verifyInfo(ByVal tmpzip As String, ByVal tmpCompayname As String, ByVal tmpVersion As String, ByVal tmpMisc1 As String, ByVal tmpMisc2 As String, ByVal tmpURL As String) As String
        ' The result stays gblFree whether or not the two comparisons match. Only an exception
        ' inside the Try, such as Trim on a Nothing setting, replaces it with the upgrade message.
        verifyInfo = gblFree

        Dim tmpStoreName, tmpDBstoreName, tmpDBURL As String
        Dim objcom As New clsCommon
        tmpzip = Replace(tmpzip, "-", "")

        tmpStoreName = objcom.GetSettings("Common.StoreName")
        tmpDBstoreName = objcom.GetSettings("storeinformationsettings.storeurl")
        ' The license version must equal "QuaneRex " plus the stored current version, compared the
        ' same way as the addresses.
        tmpDBURL = "QuaneRex " & objcom.GetSettings("storeinformationsettings.currentversion")

        tmpURL = Replace(tmpURL, "http://", "")
        tmpURL = Replace(tmpURL, "/", "")
        tmpDBstoreName = Replace(tmpDBstoreName, "http://", "")
        tmpDBstoreName = Replace(tmpDBstoreName, "/", "")

        Try
            If LCase(tmpVersion).Trim = LCase(tmpDBURL).Trim AndAlso _
                LCase(tmpDBstoreName).Trim = LCase(tmpURL).Trim Then
                Exit Function
            End If
        Catch ex As Exception
            verifyInfo = "The license currently being used is for " & tmpDBURL & ".  Please upgrade this license at http://www.storetools-licensing.example"
        End Try

    End Function

    ''' <summary>
    ''' This uses the same normalisation and comparisons as verifyInfo. It returns the passed
    ''' tmpVersion when both the version and the address match, and gblFree otherwise. Exceptions
    ''' are swallowed, so they also give gblFree.
    ''' </summary>
    Function GetQuaneRexVersion(ByVal tmpzip As String, ByVal tmpCompayname As String, ByVal tmpVersion As String, ByVal tmpMisc1 As String, ByVal tmpMisc2 As String, ByVal tmpURL As String) As String
        GetQuaneRexVersion = gblFree

        Dim tmpStoreName, tmpDBstoreName, tmpDBURL As String
        Dim objcom As New clsCommon
        tmpzip = Replace(tmpzip, "-", "")

        tmpStoreName = objcom.GetSettings("Common.StoreName")
        tmpDBstoreName = objcom.GetSettings("storeinformationsettings.storeurl")
        tmpDBURL = "QuaneRex " & objcom.GetSettings("storeinformationsettings.currentversion")

        tmpURL = Replace(tmpURL, "http://", "")
        tmpURL = Replace(tmpURL, "/", "")
        tmpDBstoreName = Replace(tmpDBstoreName, "http://", "")
        tmpDBstoreName = Replace(tmpDBstoreName, "/", "")

        Try
            If LCase(tmpVersion).Trim = LCase(tmpDBURL).Trim AndAlso _
                LCase(tmpDBstoreName).Trim = LCase(tmpURL).Trim Then
                GetQuaneRexVersion = tmpVersion
                Exit Function
            End If
        Catch ex As Exception
        End Try

    End Function

    ''' <summary>
    ''' Returns the second field of the first line whose first field equals key, ignoring case. It
    ''' returns "NF" when no line matches and "Empty" when the file is absent.
    ''' </summary>
    Function ReadLicenseForKey(ByVal key As String) As String
        Dim tmpFound As String = "NF"

        Dim chrDelim As String = "|"
        Dim CheckPath As String = Application.StartupPath & "\QuaneRex.lic"
        Dim tmpzip, tmpURL As String

        tmpzip = ""
        tmpURL = ""

        If File.Exists(CheckPath) Then
            Dim sr As IEnumerable = File.ReadAllLines(CheckPath)
            For Each line As String In sr
                ' A count of 2 allows three "|" sections per line; a fourth section throws outside
                ' the Try blocks and ends the whole lookup.
                Dim strEncrypted As String = ParseDelimitedString(line, 2, chrDelim)
                Dim strSplit() As String
                strSplit = Split(strEncrypted, ",")
                'Parse Info and then verify against app. 
                Dim tmpCompayname As String
                ' If strDecrypt fails, tmpzip keeps the value from the previous line because it is
                ' declared outside the loop, so a bad line can match on stale data.
                Try
                    tmpzip = clsrij.strDecrypt(strSplit(0).ToString)
                Catch ex As Exception

                End Try

                Try
                    tmpCompayname = clsrij.strDecrypt(strSplit(1).ToString)
                Catch ex As Exception

                End Try


                ' The first match wins, so duplicate keys later in the file are never reached.
                If LCase(tmpzip) = LCase(key) Then
                    tmpFound = tmpCompayname
                    Exit For
                End If

            Next
        Else
            tmpFound = "Empty"
        End If

        ReadLicenseForKey = tmpFound

    End Function

    ''' <summary>
    ''' This is the reverse of ReadLicenseForKey. It returns the first field of the line whose
    ''' second field matches value, with "NF" and "Empty" meaning the same things there.
    ''' </summary>
    Function ReadLicenseForValue(ByVal value As String) As String
        Dim tmpFound As String = "NF"

        Dim chrDelim As String = "|"
        Dim CheckPath As String = Application.StartupPath & "\QuaneRex.lic"
        Dim tmpzip, tmpURL As String

        tmpzip = ""
        tmpURL = ""

        If File.Exists(CheckPath) Then
            Dim sr As IEnumerable = File.ReadAllLines(CheckPath)
            For Each line As String In sr
                Dim strEncrypted As String = ParseDelimitedString(line, 2, chrDelim)
                Dim strSplit() As String
                strSplit = Split(strEncrypted, ",")
                'Parse Info and then verify against app. 
                Dim tmpCompayname As String
                Try
                    tmpzip = clsrij.strDecrypt(strSplit(0).ToString)
                Catch ex As Exception

                End Try

                Try
                    tmpCompayname = clsrij.strDecrypt(strSplit(1).ToString)
                Catch ex As Exception

                End Try


                If LCase(Replace(tmpCompayname, "http://", "")) = LCase(Replace(value, "http://", "")) Then
                    tmpFound = tmpzip
                    Exit For
                End If

            Next
        Else
            tmpFound = "Empty"
        End If

        ReadLicenseForValue = tmpFound
    End Function
#End Region

End Class

''' <summary>
''' Each getter calls GetCursorPos separately, so X and Y read in two calls may come from different
''' moments.
''' </summary>
Public Class clsMousePosition
    Private Declare Function GetCursorPos _
               Lib "user32" ( _
               ByRef lpPoint As POINTAPI) As Integer
    Private Structure POINTAPI
        Public X As Integer
        Public Y As Integer
    End Structure

    Public Function GetXCursorPos() As Long
        Dim tmpPoint As POINTAPI
        ' The Integer result that reports success is ignored; on failure the zero-initialised
        ' structure gives 0.
        GetCursorPos(tmpPoint)
        GetXCursorPos = tmpPoint.X
    End Function

    Public Function GetYCursorPos() As Long
        Dim tmpPoint As POINTAPI
        GetCursorPos(tmpPoint)
        GetYCursorPos = tmpPoint.Y
    End Function

End Class
