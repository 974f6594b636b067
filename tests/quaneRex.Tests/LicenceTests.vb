Imports quaneRex

Public Class LicenceTests

    <Fact>
    Public Sub ParseDelimitedStringRejoinsSectionsWithCommas()
        Dim lic As New clsLicMgr()
        Assert.Equal("key,value,", lic.ParseDelimitedString("key|value", 2, "|"))
        ' A section that already holds a comma shifts the later sections along.
        Assert.Equal("c", Split(lic.ParseDelimitedString("a,b|c", 2, "|"), ",")(2))
    End Sub

End Class
