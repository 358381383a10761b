Imports AlteVel.SuppUpdater.Core

Public Class UpdateManifestTests

    <Fact>
    Public Sub ParsesFieldsInAnyOrder()
        ' "Version" with a capital letter is still read, and Product defaults to an empty string
        ' when absent.
        Dim m = UpdateManifest.ParseJson("{""sha256"": ""ab12"", ""url"": ""http://127.0.0.1/p.zip"", ""Version"": ""1.2.0""}")
        Assert.Equal("1.2.0", m.Version)
        Assert.Equal("http://127.0.0.1/p.zip", m.Url)
        Assert.Equal("ab12", m.Sha256)
        Assert.Equal("", m.Product)
    End Sub

    <Fact>
    Public Sub MissingUrlOrVersionIsAnError()
        Assert.Throws(Of InvalidOperationException)(Function() UpdateManifest.ParseJson("{""version"": ""1.0""}"))
        Assert.Throws(Of InvalidOperationException)(Function() UpdateManifest.ParseJson("{""url"": ""http://127.0.0.1/p.zip""}"))
        ' Blank input throws the same exception type as a missing field.
        Assert.Throws(Of InvalidOperationException)(Function() UpdateManifest.ParseJson(" "))
    End Sub

    <Theory>
    <InlineData("1.2", "1.2.0.0", 0)>
    <InlineData("1.9", "1.10", -1)>
    <InlineData("2.0.1", "2.0", 1)>
    <InlineData("", "0.0.1", -1)>
    <InlineData("1.0", "", 1)>
    Public Sub CompareVersionsIsNumericPerPart(local As String, remote As String, expected As Integer)
        Assert.Equal(expected, Math.Sign(UpdateManifest.CompareVersions(local, remote)))
    End Sub

End Class
