''' <summary>
''' Stacks caller-supplied row controls vertically inside the inner container sv, which sits in the
''' scrollable pnlHolder. Three lists (values, items, heights) are kept index-aligned, and each
''' row's Tag holds its current index. Every insert, remove and replace shifts the rows below it and
''' adjusts sv.Height by the row height plus dividerHeight. Add and InsertAt both go through
''' InsertAtImpl, and ReplaceAt removes a row and then reinserts it there. The visibility queries
''' walk the heights list against the current scroll offset.
''' </summary>
Public Class CustomListView
    Public Delegate Sub ClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Delegate Sub LongClickEventHandler(ByVal sender As Object, ByVal e As System.EventArgs)
    Public Event Click As ClickEventHandler
    Public Event LongClick As LongClickEventHandler
    Public values As New List(Of Object)
    Public items As New List(Of Object)
    ''' <summary>
    ''' Row heights as they were passed in. Layout arithmetic uses these values, not each control's
    ''' current Height.
    ''' </summary>
    Private heights As New List(Of Integer)
    ''' <summary>
    ''' Gap above the first row and below every row. It is a Double, so it is converted when
    ''' combined with Integer positions.
    ''' </summary>
    Dim dividerHeight As Double
    Dim EventName As String
    Dim CallBack As Object
    Public DefaultTextFont As Font
    Public DefaultTextColor As Integer
    Public DefaultTextBackgroundColor As Color
    Dim HighlightColor As Color = Color.LightGray
    Public AnimationDuration As Integer = 300
    Dim LastReachEndEvent As Long
    Dim intPadding As Integer = 0
    Dim intElevation As Integer = 0



    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        dividerHeight = 2
        intPadding = 2
    End Sub

    ''' <summary>
    ''' Clears the list
    ''' </summary>
    Sub Clear()
        values.Clear()
        items.Clear()
        heights.Clear()
        ' Resetting to 0 lets the next Add start layout again from the top divider.
        sv.Height = 0
        sv.Controls.Clear()
    End Sub

    ''' <summary>
    ''' Returns the current number of rows
    ''' </summary>
    ''' <returns></returns>
    Function GetSize() As Integer
        Return values.Count
    End Function

    Function GetPanel(Index As Integer) As Control
        ' Returns the row's first child control, so each row is expected to contain at least one
        ' child.
        Return DirectCast(items.Item(Index), Control).Controls(0)
    End Function
    ''' <summary>
    ''' Returns the Item Value
    ''' </summary>
    ''' <param name="Index">Row to return</param>
    ''' <returns>Value of the row</returns>
    Function GetValue(Index As Integer) As Object
        Return values.Item(Index)
    End Function

    Sub Setvalue(Index As Integer, value As Object)
        values(Index) = value
    End Sub

    ''' <summary>
    ''' Removes an item by its Index
    ''' </summary>
    ''' <param name="Index">Item to remove</param>
    Sub RemoveAt(Index As Integer)
        Dim Pnl As Control = DirectCast(items.Item(Index), Control)
        ' Rows below move up by the removed row's height plus one divider, and their Tags drop by
        ' one. For example, with a height of 40 and a divider of 2, each later row moves up 42.
        For i As Integer = Index + 1 To values.Count - 1
            Dim p As Control = DirectCast(items.Item(i), Control)
            p.Tag = i - 1
            p.Top = p.Top - heights(Index) - dividerHeight
        Next
        sv.Height = sv.Height - heights(Index) - dividerHeight
        ' Removing the last row also subtracts the extra top divider added on the first insert.
        ' For example, 44 - 40 - 2 - 2 returns sv.Height to 0.
        If items.Count = 1 Then sv.Height = sv.Height - dividerHeight
        values.RemoveAt(Index)
        items.RemoveAt(Index)
        heights.RemoveAt(Index)
        sv.Controls.Remove(Pnl)
    End Sub
    Sub Remove(Item As Control)
        ' IndexOf gives -1 for a control that is not in the list, and RemoveAt(-1) then throws.
        RemoveAt(items.IndexOf(Item))
    End Sub
    Sub ReplaceAt(Index As Integer, pnl As Panel, ItemHeight As Integer, Value As Object)
        Dim p As Control = DirectCast(items.Item(Index), Control)
        Dim OldHeight = heights(Index)
        values.RemoveAt(Index)
        items.RemoveAt(Index)
        heights.RemoveAt(Index)
        sv.Controls.Remove(p)
        ' Passing the old height makes divHeight 0, so rows below move only by the difference. For
        ' example, going from 40 to 60 moves them down 20 and grows sv by 20.
        InsertAtImpl(Index, pnl, ItemHeight, Value, OldHeight)
    End Sub
    Sub InsertAt(Index As Integer, pnl As Control, ItemHeight As Integer, Value As Object)
        InsertAtImpl(Index, pnl, ItemHeight, Value, 0)
    End Sub

    Private Sub InsertAtImpl(Index As Integer, Pnl As Control, ItemHeight As Integer, Value As Object, InitialHeight As Integer)
        'Add elements top-down
        Pnl.Height = ItemHeight
        ' A new row adds one divider, while a replacement reuses the divider its slot already has.
        Dim divHeight As Integer = If(InitialHeight = 0, dividerHeight, 0)

        If Index = items.Count And InitialHeight = 0 Then 'add at the end without elevation
            values.Add(Value)
            heights.Add(ItemHeight)
            ' sv.Height already ends with the previous row's bottom divider. For example, after a
            ' first row of 40 at top 2, sv.Height is 44 and the next row starts there.
            Pnl.Location = New Point(intPadding, If(Index = 0, dividerHeight, sv.Height))
            items.Insert(Index, Pnl)
            sv.Controls.Add(Pnl)
            Pnl.Tag = Index
        Else
            Dim ItemTop As Integer = If(Index = 0, dividerHeight, DirectCast(items.Item(Index - 1), Control).Top + heights(Index - 1) + dividerHeight)
            For i As Integer = Index To items.Count - 1
                Dim p As Control = DirectCast(items.Item(i), Control)
                ' Existing rows from Index onward shift by the net height change and their Tags
                ' are incremented before the new row takes Index.
                p.Top = p.Top + ItemHeight - InitialHeight + divHeight
                p.Tag = i + 1
            Next
            Pnl.Location = New Point(intPadding, ItemTop)
            values.Insert(Index, Value)
            items.Insert(Index, Pnl)
            heights.Insert(Index, ItemHeight)
            sv.Controls.Add(Pnl)
            Pnl.Tag = Index
        End If
        sv.Height = sv.Height + ItemHeight - InitialHeight + divHeight
        ' The first row also gets the leading divider above it.
        If items.Count = 1 Then sv.Height = sv.Height + divHeight
    End Sub

    Sub Add(Pnl As Control, ItemHeight As Integer, Value As Object)
        InsertAt(items.Count, Pnl, ItemHeight, Value)
    End Sub

    Sub ScrollToItem(Index As Integer)
        ' Index is 1-based here, so Index 1 targets items(0).
        pnlHolder.ScrollControlIntoView(items(Index - 1))
        items(Index - 1).focus()
    End Sub

    Private Function FindItemTop(Index As Integer) As Integer
        ' Sums the recorded heights plus dividers of the rows before Index, without the leading
        ' divider. For example, heights 40 and 30 with a divider of 2 give 84 for Index 2.
        For i As Integer = 0 To Math.Min(Index - 1, values.Count - 1)
            FindItemTop = FindItemTop + heights(i) + dividerHeight
        Next
    End Function
    Public Property VerticalScrollValue() As Integer
        Get
            Return pnlHolder.VerticalScroll.Value
        End Get
        Set(value As Integer)
            pnlHolder.VerticalScroll.Value = value
        End Set
    End Property
    ReadOnly Property VerticalScrollMaximum() As Integer
        Get
            Return pnlHolder.VerticalScroll.Maximum
        End Get
    End Property

    Public WriteOnly Property Padding() As Object
        Set(Value As Object)
            ' The value is converted to Integer and only affects rows placed afterwards. Existing
            ' rows are not moved.
            intPadding = Value
        End Set
    End Property
    Public WriteOnly Property SpaceHeight() As Object
        Set(Value As Object)
            ' Existing rows keep their positions and only later layout uses the new gap.
            dividerHeight = Value
        End Set
    End Property
    Public Sub ShowOnlyVisible()
        Dim p As Control,
            ItemTop,
            TotalVisible As Integer
        TotalVisible = 0
        ' Restacks from zero using each control's actual Height. Hidden rows take no space, while
        ' Tags and the lists stay unchanged.
        sv.Height = 0
        For i As Integer = 0 To items.Count - 1
            p = DirectCast(items(i), Control)
            If p.Visible = True Then
                ItemTop = If(TotalVisible = 0, dividerHeight, sv.Height)
                p.Top = ItemTop
                sv.Height = sv.Height + p.Height + dividerHeight
                If TotalVisible = 0 Then sv.Height = sv.Height + dividerHeight

                TotalVisible += 1
            End If
        Next
    End Sub
    Public Function IsItemVisible(Position As Integer) As Boolean
        ' And evaluates both sides, and getLastVisibleIndex computes the first index again.
        Return Position >= getFirstVisibleIndex() And Position <= getLastVisibleIndex()
    End Function
    Private Function getFirstVisibleIndex() As Integer
        Dim verticalPosition As Integer
        ' Finds the first row whose cumulative bottom, ignoring dividers, passes the scroll
        ' offset. With no rows it returns -1.
        For i As Integer = 0 To heights.Count - 1
            verticalPosition += heights(i)
            If verticalPosition > pnlHolder.VerticalScroll.Value Then
                Return i
            End If
        Next
        Return items.Count - 1
    End Function
    Private Function getLastVisibleIndex() As Integer
        Dim verticalPosition As Integer
        Dim firstVisibleIndex = getFirstVisibleIndex()
        ' Skips the final row and returns the row before the first one reaching the viewport
        ' bottom, never less than the first visible row. For example, heights 50, 50, 50 with
        ' scroll 0 and a height of 80 give 0.
        For i As Integer = 0 To heights.Count - 1 - 1
            verticalPosition += heights(i)
            If i >= firstVisibleIndex And verticalPosition >= (pnlHolder.VerticalScroll.Value + pnlHolder.Height) Then
                Return Math.Max(i - 1, firstVisibleIndex)
            End If
        Next
        Return items.Count - 1
    End Function
    Public Function GetItemFromView(v As Control) As Integer
        For Each p As Control In sv.Controls
            ' Returns the row's Tag as an index, or -1 when the control is not a direct child of
            ' sv.
            If p Is v Then Return p.Tag
        Next
        Return -1
    End Function

End Class
