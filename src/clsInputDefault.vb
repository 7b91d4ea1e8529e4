''' <summary>
''' A single text entry below an info text.
''' </summary>
Public Class clsInputDefault
End Class
