''' <summary>
''' The licence the licence server granted. The licence file holds the keys of the server's
''' licence rows as key=value lines; a key that is missing reads as "" (Lizenzend as 0).
''' </summary>
Public Class clsLicense
    ''' <summary>
    ''' The keys of the server's licence rows, in the order the file holds them.
    ''' </summary>
    Private ReadOnly Keys() As String = {"package", "appname", "user_uid", "lizenzkey", "restorecount", "anfragedatum", "lizenzstart", "lizenzend", "product", "devicename", "lang"}

    Public LizenzMap As New clsMap

    ''' <summary>
    ''' Reads the licence file. Without the file every value is empty.
    ''' </summary>
    Public Sub LoadLicense(LicensePath As String)
        Dim mp As New clsMap
        If IO.File.Exists(LicensePath) Then
            For Each Line As String In IO.File.ReadAllLines(LicensePath)
                Dim i As Integer = Line.IndexOf("="c)
                If i > 0 Then mp.Put(Line.Substring(0, i), Line.Substring(i + 1))
            Next
        End If
        RefreshLicense(mp)
    End Sub

    ''' <summary>
    ''' Writes the licence keys the map holds to the licence file, replacing it.
    ''' </summary>
    Public Sub MapToLizenzfile(mp As clsMap, LicensePath As String)
        Dim Lines As New List(Of String)
        For Each Key As String In Keys
            If mp.ContainsKey(Key) Then Lines.Add(Key & "=" & mp.GetKey(Key))
        Next
        IO.File.WriteAllLines(LicensePath, Lines)
    End Sub

    ''' <summary>
    ''' Takes the values of a licence row the server sent.
    ''' </summary>
    Public Sub RefreshLicense(mp As clsMap)
        LizenzMap = mp
    End Sub

    Public ReadOnly Property Appname As String
        Get
            Return Value("appname")
        End Get
    End Property

    Public ReadOnly Property Lizenzkey As String
        Get
            Return Value("lizenzkey")
        End Get
    End Property

    Public ReadOnly Property Product As String
        Get
            Return Value("product")
        End Get
    End Property

    Public ReadOnly Property User_uid As String
        Get
            Return Value("user_uid")
        End Get
    End Property

    ''' <summary>
    ''' End of the licence in ms since 1970, the scale of B4xDatetimeNow.
    ''' </summary>
    Public ReadOnly Property Lizenzend As Long
        Get
            Return Val(Value("lizenzend"))
        End Get
    End Property

    Private Function Value(Key As String) As String
        Return If(LizenzMap.GetKey(Key), "")
    End Function
End Class
