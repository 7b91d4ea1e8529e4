' Wraps a WebClient for asynchronous downloads and a blocking WebRequest for form POSTs, and
' reports both through the JobDone event. Initialize must run before Download or Release because
' it creates the client. Both paths set Success, store the response text in GetString on success,
' and then raise JobDone with the job itself.
Imports System.Text
Imports System.IO
Imports System.Net

Public Class HttpJob
    Private WithEvents job1 As WebClient
    Private _Download As String
    Private _GetByte As Byte()
    Property Tag As Object
    Property JobName As String
    Property Success As Boolean
    ReadOnly Property GetString As String
    Public Event JobDone(Job As HttpJob)

    Sub Initialize(Name As String)
        job1 = New WebClient
        JobName = Name
    End Sub

    Sub Download(Link As String)
        job1.DownloadStringAsync(New Uri(Link))
    End Sub
    ''' <summary>
    ''' Runs synchronously on the caller's thread and sends Text as UTF-8 form data. It reads the
    ''' whole response into GetString and raises JobDone once, whether or not an exception occurred;
    ''' on failure GetString keeps its earlier value.
    ''' </summary>
    Sub PostString(Link As String, Text As String)
        Dim responseReader As System.IO.StreamReader
        Try
            Dim post As String = Text
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(Link)
            request.Method = "POST"
            Dim bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(post)
            request.ContentType = "application/x-www-form-urlencoded"
            request.ContentLength = bytes.Length
            Dim requestStream As System.IO.Stream = request.GetRequestStream
            requestStream.Write(bytes, 0, bytes.Length)
            requestStream.Close()
            Dim responce As WebResponse = request.GetResponse
            requestStream = responce.GetResponseStream
            responseReader = New System.IO.StreamReader(requestStream)
            _GetString = responseReader.ReadToEnd
            responseReader.Close()
            requestStream.Close()
            responce.Close()
            Success = True
        Catch ex As Exception
            Success = False
        End Try

        RaiseEvent JobDone(Me)
    End Sub

    Sub Release()
        job1.Dispose()
    End Sub

    Private Sub job1_DownloadStringCompleted(sender As Object, e As DownloadStringCompletedEventArgs) Handles job1.DownloadStringCompleted
        ' Success requires both no cancellation and no error. e.Result is read only in that case,
        ' because reading it after a failed download throws.
        Success = Not e.Cancelled And e.Error Is Nothing
		If Success Then _GetString = e.Result
		RaiseEvent JobDone(Me)
	End Sub


End Class
