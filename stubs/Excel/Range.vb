' Stand-in for Excel's COM automation object: a range of cells (or the whole sheet), its Font, and
' the Count of its Rows and Columns.
Public Class Range
    Private ReadOnly app As Application
    Private ReadOnly r As IXLRangeBase

    Friend Sub New(app As Application, r As IXLRangeBase)
        Me.app = app : Me.r = r
    End Sub

    Public ReadOnly Property Rows As Span
        Get
            Return New Span With {.Count = r.RangeAddress.RowSpan}
        End Get
    End Property

    Public ReadOnly Property Columns As Span
        Get
            Return New Span With {.Count = r.RangeAddress.ColumnSpan}
        End Get
    End Property

    ''' <summary>One cell's value, or for more cells a two-dimensional array counted from 1: an empty
    ''' cell gives Nothing, a number Double, a date Date, a text String.</summary>
    Public ReadOnly Property Value As Object
        Get
            If r.RangeAddress.NumberOfCells = 1 Then Return ValueOf(r.FirstCell.Value)
            Dim first As IXLAddress = r.RangeAddress.FirstAddress
            Dim a As Object(,) = CType(Array.CreateInstance(GetType(Object), {Rows.Count, Columns.Count}, {1, 1}), Object(,))
            For Each c As IXLCell In r.CellsUsed
                a(c.Address.RowNumber - first.RowNumber + 1, c.Address.ColumnNumber - first.ColumnNumber + 1) = ValueOf(c.Value)
            Next
            Return a
        End Get
    End Property

    Private Shared Function ValueOf(v As XLCellValue) As Object
        Select Case v.Type
            Case XLDataType.Blank : Return Nothing
            Case XLDataType.Number : Return v.GetNumber
            Case XLDataType.DateTime : Return v.GetDateTime
            Case XLDataType.Boolean : Return v.GetBoolean
            Case Else : Return v.ToString
        End Select
    End Function

    Public WriteOnly Property NumberFormatLocal As String
        Set(value As String)
            r.Style.NumberFormat.Format = value
        End Set
    End Property

    Public ReadOnly Property Font As Font
        Get
            Return New Font With {.f = r.Style.Font}
        End Get
    End Property

    Public ReadOnly Property EntireColumn As Range
        Get
            Return Me
        End Get
    End Property

    Public Sub [Select]()
        app.Selection = Me
    End Sub

    Public Sub AutoFit()
        r.Worksheet.Columns(r.RangeAddress.FirstAddress.ColumnNumber, r.RangeAddress.LastAddress.ColumnNumber).AdjustToContents()
    End Sub
End Class

Public Class Font
    Friend f As IXLFont

    Public WriteOnly Property Name As String
        Set(value As String)
            f.FontName = value
        End Set
    End Property

    Public WriteOnly Property Size As Double
        Set(value As Double)
            f.FontSize = value
        End Set
    End Property
End Class

Public Class Span
    Public Property Count As Integer
End Class
