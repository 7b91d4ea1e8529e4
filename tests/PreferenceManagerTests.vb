Imports System.IO

Public Class PreferenceManagerTests
    <Fact>
    Public Sub StoresAndReadsValues()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim pm As New clsPreferenceManager(dir, "Cfg")
        pm.SetString("txtName", "Anna")
        pm.SetString("txtName", "Berta")
        Assert.Equal("Berta", pm.GetString("txtName"))
        Assert.Equal("", pm.GetString("missing"))
    End Sub
End Class
