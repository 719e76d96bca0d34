Public Class StartTests
    <Fact>
    Public Sub VersionIsTheAssemblyVersion()
        Assert.Equal("1.0.0.0", MLDB.modMain.VersionString)
    End Sub
End Class
