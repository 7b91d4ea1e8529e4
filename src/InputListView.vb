''' <summary>
''' Dialog that picks one entry of ItemList from a scrolling list. SelectedText preselects the
''' matching entry; a text not in the list is kept unless another entry is chosen.
''' </summary>
Public Class InputListView
    Private strSelected As String = ""

    Private Sub InputListView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btnCancel.Text = language.Value("strCancel")
        lvw.Columns(0).Width = lvw.ClientSize.Width
        If lvw.SelectedItems.Count > 0 Then lvw.SelectedItems(0).EnsureVisible()
    End Sub

    ''' <summary>
    ''' Entries offered, in their order.
    ''' </summary>
    Public WriteOnly Property ItemList As List(Of String)
        Set(value As List(Of String))
            lvw.Items.Clear()
            For Each str As String In value
                lvw.Items.Add(str)
            Next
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
    ''' Set after ItemList to preselect the first entry with this text; read back the chosen one.
    ''' </summary>
    Public Property SelectedText As String
        Get
            Return strSelected
        End Get
        Set(value As String)
            strSelected = value
            For Each itm As ListViewItem In lvw.Items
                If itm.Text = value Then
                    itm.Selected = True
                    Exit For
                End If
            Next
        End Set
    End Property

    Private Sub lvw_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvw.SelectedIndexChanged
        If lvw.SelectedItems.Count > 0 Then strSelected = lvw.SelectedItems(0).Text
    End Sub
End Class
