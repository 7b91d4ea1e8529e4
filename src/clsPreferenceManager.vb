' Keeps settings as text rows in a SQLite file. Construction creates the folder, the file and the
' table when they are missing, then keeps one connection open. Typed getters and setters sit on
' top of parameterised SELECT, INSERT and UPDATE calls, all of which share one command object.
' Every call clears that command's parameters and sets its text again inside a lock, and failed
' calls return a fallback value instead of throwing.
Imports System.Data.SQLite
''' <summary>
''' Key/value settings store in DirData\SubDir\pm.dat with one table, main(key, value). Every read
''' and write goes through the single shared connection and command held in these fields, one
''' thread at a time (the GPS receivers read settings from their own threads).
''' </summary>
Public Class clsPreferenceManager
    Private con As New SQLiteConnection
    Private cmd As New SQLiteCommand
    Private sConn As String
    Private reader As SQLiteDataReader = Nothing
    Private SubDir As String
    Public IsInitialized As Boolean
    Public Sub New(DirData As String, Optional SubDirectory As String = "")

        SubDir = SubDirectory.Trim

        ' A blank or whitespace-only subdirectory falls back to "Config".
        If SubDir = "" Then SubDir = "Config"

        If IO.Directory.Exists(DirData & "\" & SubDir) = False Then IO.Directory.CreateDirectory(DirData & "\" & SubDir)


        ' These globals are assigned before the database is opened, so they are set even when
        ' opening fails.
        manager = Me
        DirUser = DirData
        mPMAllg.SubDir = SubDir

        sConn = "Data Source=" & DirData & "\" & SubDir & "\pm.dat;Version=3"

        ' The table is created only along with a new file. An existing pm.dat is assumed to
        ' already contain main.
        If IO.File.Exists(DirData & "\" & SubDir & "\pm.dat") = False Then
            SQLiteConnection.CreateFile(DirData & "\" & SubDir & "\pm.dat")

            con.ConnectionString = sConn
            Call con.Open()

            cmd = con.CreateCommand
            ' The key column is the primary key, so inserting a key that already exists fails, and
            ' Add_Key reports that as -1.
            cmd.CommandText = "CREATE TABLE IF NOT EXISTS main(key TEXT PRIMARY key, value TEXT NONE)"
            cmd.ExecuteScalar()

            Call con.Close()

        End If

        ' Leaves the connection open for the object's lifetime. IsInitialized tells whether it
        ' opened.
        IsInitialized = Datenbank_Open()
    End Sub

    Public Function GetAll() As List(Of String)
        Dim lst1 As New List(Of String)

        SyncLock con
            ' Assigns a fresh command to the shared field, which later calls then reuse. The keys
            ' come back in the order the reader returns them, and an empty table gives an empty
            ' list.
            cmd = con.CreateCommand
            cmd.CommandText = "SELECT key FROM main"
            reader = cmd.ExecuteReader()

            Do While reader.Read
                lst1.Add(CStr(reader("key")))
            Loop

            reader.Close()
        End SyncLock

        Return lst1
    End Function
    Public Function ContainsKey(key As String) As Boolean
        Return Get_Key(key)
    End Function
    Public Sub SetBoolean(ByVal key As String, ByVal value As Boolean)

        ' Whether the key exists decides between insert and update. Booleans are stored as the
        ' text CStr gives, and Get_Boolean turns that text back with CBool.
        If ContainsKey(key) = False Then
            Add_Key(key, CStr(value))
        Else
            Update_Key(key, CStr(value))
        End If

    End Sub
    Public Function GetBoolean(ByVal key As String) As Boolean

        If ContainsKey(key) = True Then
            Return Get_Boolean(key)
        End If
        Return False

    End Function
    Public Sub SetString(ByVal key As String, ByVal value As String)

        If ContainsKey(key) = False Then
            Add_Key(key, value)
        Else
            Update_Key(key, value)
        End If

    End Sub
    Public Function GetString(ByVal key As String) As String

        ' A missing key and a failed query both give an empty string, the same as a stored empty
        ' value.
        Return Get_Value(key)

    End Function

    Public Function Get_Key(key As String) As Boolean
        SyncLock con
            Try
                cmd.CommandText = "SELECT key FROM main WHERE key=@key"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@key", key)
                ' ExecuteScalar yields Nothing when no row matches, so a missing key gives False,
                ' and so does any exception.
                Return CStr(cmd.ExecuteScalar) <> Nothing
            Catch ex As Exception
                Return False
            End Try
        End SyncLock
    End Function
    Public Function Get_Value(key As String) As String
        SyncLock con
            Try
                cmd.CommandText = "SELECT Value FROM main WHERE key=@key"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@key", key)
                Dim strReturn As String = CStr(cmd.ExecuteScalar)

                If strReturn = Nothing Then strReturn = ""

                Return strReturn
            Catch ex As Exception
                Return ""
            End Try
        End SyncLock
    End Function
    Public Function Get_Boolean(key As String) As Boolean
        SyncLock con
            Try
                cmd.CommandText = "SELECT Value FROM main WHERE key=@key"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@key", key)
                Dim strReturn As String = CStr(cmd.ExecuteScalar)

                ' A missing key reads as False. Text that CBool cannot convert throws, which is
                ' caught and also gives False.
                If strReturn = Nothing Then strReturn = CStr(False)

                Return CBool(strReturn)

            Catch ex As Exception
                Return False
            End Try
        End SyncLock


    End Function
    Public Function Add_Key(key As String, Value As String) As Integer

        SyncLock con
            Try

                cmd.CommandText = "insert into main (key, value) values (@key, @value)"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@key", key)
                cmd.Parameters.AddWithValue("@value", Value)
                cmd.ExecuteNonQuery()

                Return 0 ' ok

            Catch ex As Exception
                Return -1 'error
            End Try
        End SyncLock

    End Function
    Public Function Update_Key(key As String, Value As String) As Integer

        SyncLock con
            Try

                cmd.CommandText = "UPDATE main SET Value=@value WHERE key=@key"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@value", Value)
                cmd.Parameters.AddWithValue("@key", key)

                ' Returns the number of rows changed: 1 for an existing key, 0 for a missing one,
                ' and -1 on error.
                Return cmd.ExecuteNonQuery

            Catch ex As Exception

                Return -1 'error
            End Try
        End SyncLock

    End Function

    Public Function Datenbank_Open()
        Try

            ' Closing first lets this run again on a connection that is already open, where
            ' calling Open would throw.
            Datenbank_Close()

            con.ConnectionString = sConn
            con.Open()
            cmd.Connection = con


            Return True
        Catch ex As Exception
            ' A connection that is still closed gets a fixed message. Otherwise the exception text
            ' is shown. In both cases the result is False.
            If con.State = ConnectionState.Closed Then
                MsgBox("Die Datenbank konnte nicht geöffnet werden!" & vbCr & "Programm wird beendet.", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground)
            Else
                MsgBox(ex.Message, MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxSetForeground)
            End If

            Return False
        End Try
    End Function
    Public Sub Datenbank_Close()
        If Not con Is Nothing Then
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        End If
    End Sub
End Class
