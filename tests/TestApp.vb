Imports System.IO

''' <summary>
''' Sets the program up once per test run on a temporary data folder, as frmMain_Resize does.
''' </summary>
Public Module TestApp
    Private ReadOnly Lock As New Object

    Public Sub Init()
        SyncLock Lock
            If Starter.language Is Nothing Then
                Starter.myUserAppDataPath = Path.Combine(Path.GetTempPath(), "c4t-" & Path.GetRandomFileName())
                Starter.InitStarter()
            End If
        End SyncLock
    End Sub
End Module
