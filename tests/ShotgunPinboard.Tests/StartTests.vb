Public Class StartTests
    <Fact>
    Public Sub MainWindowLoadsWithSavedPackagesAndMenus()
        Dim Main = NewMainWindow()
        Run(Sub()
                Assert.True(Directory.Exists(Path.Combine(Application.StartupPath, "Saved Packages")))
                Assert.Equal("ShotgunPinboard", Main.Text)
                Assert.True(Main.AircaftToolStripMenuItem.DropDownItems.Count > 2)
                Assert.True(Main.FForcesToolStripMenuItem.DropDownItems.Count > 0)
                Assert.Equal(7, Main.SmokeToolStripMenuItem.DropDownItems.Count)
            End Sub)
    End Sub
End Class
