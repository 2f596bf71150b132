' Stand-in for Excel's COM automation object: a worksheet.
Public Class Worksheet
    Private ReadOnly app As Application
    Private ReadOnly ws As IXLWorksheet

    Friend Sub New(app As Application, ws As IXLWorksheet)
        Me.app = app : Me.ws = ws
    End Sub

    ''' <summary>From the first to the last cell that holds something.</summary>
    Public ReadOnly Property UsedRange As Range
        Get
            Return New Range(app, If(CType(ws.RangeUsed, IXLRangeBase), ws.Range("A1")))
        End Get
    End Property

    ''' <summary>A range by its address, such as "A1:J20".</summary>
    Public ReadOnly Property Range(Cell1 As String) As Range
        Get
            Return New Range(app, ws.Range(Cell1))
        End Get
    End Property

    ''' <summary>Whole columns by their letters, such as "A:M".</summary>
    Public ReadOnly Property Columns(ColumnIndex As String) As Range
        Get
            Return New Range(app, ws.Range(ColumnIndex))
        End Get
    End Property

    ''' <summary>The whole sheet without arguments, else one cell; setting it writes the cell's value.</summary>
    Public Property Cells(Optional RowIndex As Object = Nothing, Optional ColumnIndex As Object = Nothing) As Object
        Get
            If RowIndex Is Nothing Then Return New Range(app, ws)
            Return New Range(app, ws.Cell(CInt(RowIndex), CInt(ColumnIndex)).AsRange)
        End Get
        Set(value As Object)
            ws.Cell(CInt(RowIndex), CInt(ColumnIndex)).Value = XLCellValue.FromObject(value)
        End Set
    End Property
End Class
