Imports System.IO
Imports System.Net
Imports System.Text

''' <summary>
''' A stand-in for the licence server (www.license-server.example/statistik/datei.php) and for the
''' internet probe (www.google.com). It answers every GET with 200, the price query from its own
''' price table, and every licence query and update with an empty answer, so it refuses every licence.
''' Usage: LicenseServer.exe PORT
''' </summary>
Module LicenseServer
    ''' <summary>
    ''' Price per product, in the form the program shows before " €".
    ''' </summary>
    Private ReadOnly Prices As New Dictionary(Of String, String) From {
        {"1year", "19.99"}, {"6month", "11.99"}, {"1month", "2.99"}}

    Sub Main(args() As String)
        Dim Listener As New HttpListener
        ' The listener matches requests by host name and listens where the name resolves; the hosts
        ' file must point both names at 127.0.0.1, so it listens on the loopback address only.
        For Each Host In {"www.license-server.example", "www.google.com"}
            If Not Array.Exists(Dns.GetHostAddresses(Host), Function(a) IPAddress.IsLoopback(a)) Then
                Console.WriteLine(Host & " does not point at 127.0.0.1: add it to the hosts file")
                Return
            End If
            Listener.Prefixes.Add("http://" & Host & ":" & args(0) & "/")
        Next
        Listener.Start()
        Console.WriteLine("listening on port " & args(0))
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Dim Answer As String = ""
            If Context.Request.HttpMethod = "POST" Then
                Dim Sql As String
                Using Reader As New StreamReader(Context.Request.InputStream, Encoding.UTF8)
                    Sql = Reader.ReadToEnd()
                End Using
                Console.WriteLine(Sql)
                If Not Context.Request.Url.AbsolutePath.EndsWith("/datei.php") Then
                    Context.Response.StatusCode = 404
                ElseIf Sql.StartsWith("SELECT") Then
                    Answer = SelectRows(Sql)
                End If
            End If
            Dim Bytes() As Byte = Encoding.UTF8.GetBytes(Answer)
            Context.Response.ContentLength64 = Bytes.Length
            Context.Response.OutputStream.Write(Bytes, 0, Bytes.Length)
            Context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Rows as the program's JSONParser reads them: [{"column":"value"}]. Only the price table
    ''' (SELECT columns FROM AppPreise) has a row; the licence table has none.
    ''' </summary>
    Private Function SelectRows(Sql As String) As String
        Dim FromAt As Integer = Sql.IndexOf(" FROM AppPreise ", StringComparison.OrdinalIgnoreCase)
        If FromAt < 0 Then Return "[]"
        Dim Fields As New List(Of String)
        For Each Column In Sql.Substring(6, FromAt - 6).Split(","c)
            If Not Prices.ContainsKey(Column.Trim) Then Return "[]"
            Fields.Add("""" & Column.Trim & """:""" & Prices(Column.Trim) & """")
        Next
        Return "[{" & String.Join(",", Fields) & "}]"
    End Function
End Module
