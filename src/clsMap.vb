''' <summary>
''' Key/value map of strings, as JSONParser and the licence classes use it.
''' </summary>
Public Class clsMap
    Private ReadOnly Items As New Dictionary(Of String, String)

    ''' <summary>
    ''' Adds the key or replaces its value.
    ''' </summary>
    Public Sub Put(Key As String, Value As String)
        Items(Key) = Value
    End Sub

    ''' <summary>
    ''' Nothing when the key is missing.
    ''' </summary>
    Public Function GetKey(Key As String) As String
        Dim Value As String = Nothing
        Items.TryGetValue(Key, Value)
        Return Value
    End Function

    Public Function ContainsKey(Key As String) As Boolean
        Return Items.ContainsKey(Key)
    End Function

    Public Function Size() As Integer
        Return Items.Count
    End Function
End Class
