' Checks that starting the program on a temporary data folder creates the backup, log and config
' data, stores the time server and loads texts, and that calling InitStarter again keeps the same
' preference manager and does not add colours twice.
Imports System.IO

Public Class StarterTests
    <Fact>
    Public Sub InitStarterSetsUpFoldersSettingsAndTextsOnce()
        TestApp.Init()
        Dim first As clsPreferenceManager = manager
        Assert.True(Directory.Exists(Path.Combine(Starter.myUserAppDataPath, Starter.BackupPath)))
        Assert.True(Directory.Exists(Path.Combine(Starter.myUserAppDataPath, Starter.PathLogFiles)))
        Assert.True(File.Exists(Path.Combine(Starter.myUserAppDataPath, Starter.PathConfic, "pm.dat")))
        ' The first server line is stored so that clsAtomtime.Start finds a host after the dash.
        Assert.Equal("pool.ntp.org", Split(manager.GetString("lstTimeServer"), "—")(1).Trim())
        Assert.Equal(2, Starter.lstColor.Count)
        Assert.EndsWith(":", Starter.language.Value("UserName"))
        ' A second start must reuse what the first one built, so the manager instance and the two
        ' colours stay unchanged.
        Starter.InitStarter()
        Assert.Same(first, manager)
        Assert.Equal(2, Starter.lstColor.Count)
    End Sub
End Class
