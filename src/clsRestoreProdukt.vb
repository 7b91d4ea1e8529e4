''' <summary>
''' Licence key entry for restoring a purchase: an info text above the key.
''' </summary>
Public Class clsRestoreProdukt
End Class
