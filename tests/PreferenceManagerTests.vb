' Checks clsPreferenceManager: values written to a folder are read back by a new manager on that
' folder, missing keys give empty defaults and fixed return codes, and a reader thread sees only
' its own key's value while another thread writes.
Imports System.IO

Public Class PreferenceManagerTests
    <Fact>
    Public Sub ValuesSurviveAReopenOfTheSameFolder()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' The global manager is put back in Finally, so later tests keep their store whatever the
        ' constructors below do.
        Dim saved As clsPreferenceManager = manager
        Try
            Dim pm As New clsPreferenceManager(dir, " ")
            pm.SetString("txtName", "Anna")
            ' The second write replaces the first, so only one txtName key exists.
            pm.SetString("txtName", "Berta")
            pm.SetBoolean("chk", True)
            pm.Datenbank_Close()

            Dim again As New clsPreferenceManager(dir)
            Assert.True(File.Exists(Path.Combine(dir, "Config", "pm.dat")))
            Assert.Equal("Berta", again.GetString("txtName"))
            Assert.True(again.GetBoolean("chk"))
            Assert.Equal("", again.GetString("missing"))
            Assert.False(again.GetBoolean("missing"))
            ' Updating a missing key returns 0 and adding an existing one returns -1; neither adds
            ' a key, as GetAll shows.
            Assert.Equal(0, again.Update_Key("missing", "x"))
            Assert.Equal(-1, again.Add_Key("txtName", "x"))
            Assert.Equal({"chk", "txtName"}, again.GetAll().OrderBy(Function(k) k).ToArray())
        Finally
            manager = saved
        End Try
    End Sub

    ''' <summary>
    ''' The GPS handlers read a setting on the receiver's thread while the window writes others.
    ''' </summary>
    <Fact>
    Public Sub ReadsOnAGpsThreadAndWritesOnTheWindowsThreadDoNotMix()
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim saved As clsPreferenceManager = manager
        Dim done As New Threading.ManualResetEventSlim
        Try
            Dim pm As New clsPreferenceManager(dir)
            pm.SetString("lstClockSynchModus", "2")
            ' Stays "2" unless the reader ever gets another value, such as a txtSpeed number from
            ' a write in flight.
            Dim readByGps As String = "2"
            Dim gps As New Threading.Thread(Sub()
                                                Do Until done.IsSet
                                                    Dim value As String = pm.GetString("lstClockSynchModus")
                                                    If value <> "2" Then readByGps = value
                                                Loop
                                            End Sub)
            gps.Start()
            Try
                For i As Integer = 1 To 1000
                    pm.SetString("txtSpeed", CStr(i))
                    Assert.Equal(CStr(i), pm.GetString("txtSpeed"))
                Next
            Finally
                ' Set and joined in Finally, so the reader thread ends even when an assertion in
                ' the loop fails.
                done.Set()
                gps.Join()
            End Try
            Assert.Equal("2", readByGps)
        Finally
            manager = saved
        End Try
    End Sub
End Class
