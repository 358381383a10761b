Imports AlteVel.SuppUpdater.Core

<Collection("InstallFolder")>
Public Class UpdatePathsTests

    <Fact>
    Public Sub SupportExeIsFoundBesideTheUpdaterFirstThenInDesktopSupport()
        Dim root = UpdatePaths.UpdaterDirectory()
        Dim beside = Path.Combine(root, UpdatePaths.SupportExeName)
        Dim subDir = Path.Combine(root, "DesktopSupport")
        Dim inSub = Path.Combine(subDir, UpdatePaths.SupportExeName)
        Try
            Directory.CreateDirectory(subDir)
            File.WriteAllText(inSub, "")
            ' With only the DesktopSupport copy present, both the exe path and the version file
            ' path resolve inside that subfolder.
            Assert.Equal(inSub, UpdatePaths.ResolveSupportExePath())
            Assert.Equal(Path.Combine(subDir, UpdatePaths.VersionFileName), UpdatePaths.VersionFilePath())

            ' Once a copy also sits beside the updater, it wins over the subfolder copy, so the
            ' updater directory is checked first.
            File.WriteAllText(beside, "")
            Assert.Equal(beside, UpdatePaths.ResolveSupportExePath())
        Finally
            ' File.Delete raises no error for a missing file, so cleanup still works if the test
            ' stopped before writing it.
            File.Delete(beside)
            Directory.Delete(subDir, True)
        End Try
    End Sub

End Class
