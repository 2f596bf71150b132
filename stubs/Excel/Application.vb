' Stand-in for Excel's COM automation object "Excel.Application", which this machine lacks. Mono's
' CreateObject("Excel.Application") finds this class by its ProgId among the program folder's DLLs.
' Only the members EmpsManager's import and export call are here; ClosedXML reads and writes the files.

<ProgId("Excel.Application")>
Public Class Application
    Public ReadOnly Property Workbooks As New Workbooks(Me)
    ''' <summary>The range of the last Range.Select.</summary>
    Public Property Selection As Range
    Public ReadOnly Property Version As String = "16.0"

    ''' <summary>The workbook opened or added last.</summary>
    Public ReadOnly Property ActiveWorkbook As Workbook
        Get
            Return Workbooks.Items.LastOrDefault
        End Get
    End Property

    Public ReadOnly Property Worksheets As Sheets
        Get
            Return ActiveWorkbook.Worksheets
        End Get
    End Property

    ''' <summary>The cells of the active (first) sheet.</summary>
    Public ReadOnly Property Cells As Range
        Get
            Return ActiveWorkbook.Worksheets(1).Cells
        End Get
    End Property

    ''' <summary>Closes every workbook without saving.</summary>
    Public Sub Quit()
        For Each wb As Workbook In Workbooks.Items : wb.Book.Dispose() : Next
        Workbooks.Items.Clear()
    End Sub
End Class

' Stand-in for Excel's COM automation object: the Workbooks collection.
Public Class Workbooks
    Private ReadOnly app As Application
    Friend ReadOnly Items As New List(Of Workbook)

    Friend Sub New(app As Application)
        Me.app = app
    End Sub

    ''' <summary>Opens an .xlsx file; the file is read whole, so it is never written to.</summary>
    Public Function Open(Filename As String, Optional UpdateLinks As Object = Nothing, Optional [ReadOnly] As Object = Nothing) As Workbook
        Items.Add(New Workbook(app, New XLWorkbook(Filename)))
        Return Items.Last
    End Function

    ''' <summary>A new workbook with one empty sheet.</summary>
    Public Function Add() As Workbook
        Dim book As New XLWorkbook
        book.AddWorksheet("Sheet1")
        Items.Add(New Workbook(app, book))
        Return Items.Last
    End Function
End Class
