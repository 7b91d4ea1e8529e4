' Stand-in for the Excel interop (Microsoft.Office.Interop.Excel): Excel is a host program that is
' not on this machine. CreateObject("Excel.Application") finds Application by its ProgId; the
' sheet keeps the cells the program writes and, once the application is made visible, prints them
' row by row to standard output, one line per row, the columns separated by tabs.
Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum Constants
        xlCenter = -4108
    End Enum

    <Global.System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public Caption As String = "Excel"
        Public ReadOnly Workbooks As New Workbooks
        Private isVisible As Boolean

        ''' <summary>
        ''' There is no window, so there is no window handle.
        ''' </summary>
        Public ReadOnly Property Hwnd As Integer
            Get
                Return 0
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return isVisible
            End Get
            Set(value As Boolean)
                If value And Not isVisible Then
                    Console.WriteLine(Caption)
                    For Each book As Workbook In Workbooks.Books
                        book.Worksheets(1).Print()
                    Next
                    Console.Out.Flush()
                End If
                isVisible = value
            End Set
        End Property
    End Class

    Public Class Workbooks
        Friend ReadOnly Books As New List(Of Workbook)

        Public Function Add() As Workbook
            Dim book As New Workbook
            Books.Add(book)
            Return book
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly Sheets As New List(Of Worksheet) From {New Worksheet}

        ''' <summary>
        ''' Index counts from 1, as in Excel.
        ''' </summary>
        Public ReadOnly Property Worksheets(Index As Integer) As Worksheet
            Get
                Return Sheets(Index - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        ' Cells by row number, then by column letters.
        Private ReadOnly Rows As New SortedDictionary(Of Integer, Dictionary(Of String, Range))

        ''' <summary>
        ''' The cell at an address such as "B12"; a new cell is empty.
        ''' </summary>
        Default Public ReadOnly Property Item(Address As String) As Range
            Get
                Dim column As String = Address.TrimEnd("0123456789".ToCharArray).ToUpper
                Dim row As Integer = CInt(Address.Substring(column.Length))
                If Not Rows.ContainsKey(row) Then Rows(row) = New Dictionary(Of String, Range)
                If Not Rows(row).ContainsKey(column) Then Rows(row)(column) = New Range
                Return Rows(row)(column)
            End Get
        End Property

        ''' <summary>
        ''' Columns run from A to the last one used in the row; a leading apostrophe only marks
        ''' text and is not shown, as in Excel.
        ''' </summary>
        Friend Sub Print()
            For Each row In Rows
                Dim lastColumn As Integer = row.Value.Keys.Max(Function(c) AscW(c(0)))
                Dim cells As New List(Of String)
                For c As Integer = AscW("A"c) To lastColumn
                    Dim text As String = ""
                    If row.Value.ContainsKey(ChrW(c)) Then text = CStr(row.Value(ChrW(c)).Value)
                    If text IsNot Nothing AndAlso text.StartsWith("'") Then text = text.Substring(1)
                    cells.Add(text)
                Next
                Console.WriteLine(String.Join(vbTab, cells))
            Next
        End Sub
    End Class

    Public Class Range
        Public Value As Object
        Public HorizontalAlignment As Object
        Public NumberFormat As Object
        Public ColumnWidth As Object
        Public ReadOnly Font As New Font
    End Class

    Public Class Font
        Public Bold As Object
    End Class
End Namespace
