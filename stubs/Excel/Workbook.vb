' Stand-in for Excel's COM automation object: a workbook and its Worksheets collection.
Public Class Workbook
    Friend ReadOnly Book As XLWorkbook
    Public ReadOnly Property Worksheets As Sheets

    Friend Sub New(app As Application, book As XLWorkbook)
        Me.Book = book
        Worksheets = New Sheets(book.Worksheets.Select(Function(ws) New Worksheet(app, ws)).ToList)
    End Sub

    Public Sub SaveAs(Filename As String)
        Book.SaveAs(Filename)
    End Sub
End Class

' Stand-in for Excel's COM automation object: the Worksheets collection, counted from 1.
Public Class Sheets
    Private ReadOnly items As List(Of Worksheet)

    Friend Sub New(items As List(Of Worksheet))
        Me.items = items
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(Index As Integer) As Worksheet
        Get
            Return items(Index - 1)
        End Get
    End Property
End Class
