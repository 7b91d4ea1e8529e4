''' <summary>
''' Turns text of the form [{...},{...}] into one clsMap per object using plain string splits.
''' Brackets and double quotes are stripped, objects are split at closing braces, and pairs are
''' split at commas and colons. Other input adds nothing, and an exception keeps whatever was added
''' before it. NextArray returns that same list.
''' </summary>
Public Class JSONParser
    Dim parser As List(Of clsMap) = New List(Of clsMap)
    Sub Initialize(Text As String)
        Try
            Dim object_List() As String = Nothing
            If Text.StartsWith("[{") And Text.EndsWith("}]") Then
                Text = Text.Replace("[", "").Replace("]", "").Replace(Chr(34), "")
                object_List = Split(Text, "}")
            End If
            If object_List IsNot Nothing Then
                For Each linee In object_List
                    Dim single_object() As String = Split(linee.Replace("{", ""), ",")
                    Dim single_parser As clsMap = New clsMap
                    For iii As Integer = 0 To single_object.Length - 1

                        If single_object(iii) <> "" Then

                            ' Only the text before the first colon and the text between the first
                            ' and second colons are kept, so a value containing a colon is cut
                            ' short.
                            Dim sub_object_split As String() = Split(single_object(iii), ":")
                            single_parser.Put(sub_object_split(0), sub_object_split(1))

                        End If
                    Next
                    parser.Add(single_parser)
                Next
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
    Function NextArray() As List(Of clsMap)
        Return parser
    End Function

End Class
