''' <summary>
''' Dialog that picks one entry of ItemList from a drop-down list. OK is enabled only while an
''' entry is selected; the caller reads SelectedText after DialogResult.OK.
''' </summary>
Public Class InputComboBox

    Private Sub InputComboBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnCancel.Text = language.Value("strCancel")
    End Sub

    ''' <summary>
    ''' Entries offered, in their order.
    ''' </summary>
    Public WriteOnly Property ItemList As List(Of String)
        Set(value As List(Of String))
            cbx.Items.Clear()
            cbx.Items.AddRange(value.ToArray)
        End Set
    End Property

    ''' <summary>
    ''' Shown in the title bar.
    ''' </summary>
    Public WriteOnly Property Title As String
        Set(value As String)
            Me.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Index in ItemList to preselect; -1 selects nothing.
    ''' </summary>
    Public WriteOnly Property SelectedIndex As Integer
        Set(value As Integer)
            cbx.SelectedIndex = value
        End Set
    End Property

    ''' <summary>
    ''' The chosen entry, "" while nothing is selected.
    ''' </summary>
    Public ReadOnly Property SelectedText As String
        Get
            Return cbx.Text
        End Get
    End Property

    Private Sub cbx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbx.SelectedIndexChanged
        btnOK.Enabled = cbx.SelectedIndex >= 0
    End Sub
End Class
