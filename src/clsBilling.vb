''' <summary>
''' The order form: three products with their prices and the e-mail address the licence is sent to.
''' </summary>
Public Class clsBilling
    ''' <summary>
    ''' The licence's e-mail address, shown for editing.
    ''' </summary>
    Public Property UserEMail As String
        Get
            Return txtEMail.Text
        End Get
        Set(value As String)
            txtEMail.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The order: the chosen product's name (its Tag), the licence note and the e-mail address.
    ''' </summary>
    Public ReadOnly Property EMailText As String
        Get
            Dim Product As RadioButton = rbtBillingId1
            If rbtBillingId2.Checked Then Product = rbtBillingId2
            If rbtBillingId3.Checked Then Product = rbtBillingId3
            Return Product.Tag & vbCrLf & lblLicenseNote.Text & vbCrLf & UserEMail
        End Get
    End Property
End Class
