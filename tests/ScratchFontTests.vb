Public Class ScratchFontTests
    <Fact>
    Public Sub FontHeight()
        Try
            Dim x As New layCustomItem
            Console.WriteLine("custom ok " & CustomFont.CreateFontAwesome(12).Height)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
    End Sub
End Class
