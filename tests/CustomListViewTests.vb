''' <summary>
''' Checks CustomListView's row bookkeeping through its public calls only. Rows are added with
''' height 40 and a value string. After RemoveAt(0), the removed row maps to index -1, later rows
''' move up one index and one slot, and GetPanel(0) gives the first child control of what was the
''' second row. The second test inserts a row in the middle and then replaces it with a taller one.
''' </summary>
Public Class CustomListViewTests
    <Fact>
    Public Sub RowsKeepTheirIndexAfterARemove()
        Dim lv As New CustomListView
        Dim rows As New List(Of Panel)
        For i = 0 To 2
            Dim p As New Panel
            p.Controls.Add(New Label)
            rows.Add(p)
            lv.Add(p, 40, "v" & i)
        Next
        Assert.Equal(3, lv.GetSize)
        Dim top As Integer = rows(2).Top
        lv.RemoveAt(0)
        Assert.Equal(2, lv.GetSize)
        Assert.Equal("v2", lv.GetValue(lv.GetItemFromView(rows(2))))
        ' Removing one 40-high row lifts each later row by 42, the step per row that this assert
        ' expects.
        Assert.Equal(top - 42, rows(2).Top)
        Assert.Same(rows(1).Controls(0), lv.GetPanel(0))
        Assert.Equal(-1, lv.GetItemFromView(rows(0)))
        lv.Clear()
        Assert.Equal(0, lv.GetSize)
    End Sub

    ''' <summary>
    ''' A row put in the middle takes its index, and replacing it takes that row off the view.
    ''' </summary>
    <Fact>
    Public Sub RowsInsertedAndReplacedInTheMiddleKeepTheirIndex()
        Dim lv As New CustomListView
        Dim rows As New List(Of Panel)
        For i = 0 To 2
            rows.Add(New Panel)
            lv.Add(rows(i), 40, "v" & i)
        Next
        Dim inserted As New Panel
        lv.InsertAt(1, inserted, 40, "new")
        Assert.Equal(1, lv.GetItemFromView(inserted))
        Assert.Equal(2, lv.GetItemFromView(rows(1)))
        Dim replacement As New Panel
        lv.ReplaceAt(1, replacement, 60, "r")
        Assert.Null(inserted.Parent)
        Assert.Same(replacement.Parent, rows(1).Parent)
        Assert.Equal("r", lv.GetValue(lv.GetItemFromView(replacement)))
    End Sub
End Class
