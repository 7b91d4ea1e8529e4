' Checks that clsPreferenceManager persists to disk. One instance writes into a fresh temporary
' folder and closes, and a second instance on the same folder must read the last values back. The
' shared manager is restored in Finally whatever the outcome.
Imports System.IO

Public Class PreferenceManagerTests
    <Fact>
    Public Sub ValuesSurviveAReopenOfTheSameFolder()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim saved As clsPreferenceManager = manager
        Try
            Dim pm As New clsPreferenceManager(dir, " ")
            pm.SetString("txtName", "Anna")
            pm.SetString("txtName", "Berta")
            pm.SetBoolean("chk", True)
            pm.Datenbank_Close()

            Dim again As New clsPreferenceManager(dir)
            Assert.True(File.Exists(Path.Combine(dir, "Config", "pm.dat")))
            Assert.Equal("Berta", again.GetString("txtName"))
            Assert.True(again.GetBoolean("chk"))
            Assert.Equal("", again.GetString("missing"))
            Assert.False(again.GetBoolean("missing"))
            ' An absent key is expected to give 0 from Update_Key, and an existing key -1 from
            ' Add_Key.
            Assert.Equal(0, again.Update_Key("missing", "x"))
            Assert.Equal(-1, again.Add_Key("txtName", "x"))
            Assert.Equal({"chk", "txtName"}, again.GetAll().OrderBy(Function(k) k).ToArray())
        Finally
            manager = saved
        End Try
    End Sub
End Class
