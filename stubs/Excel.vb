' Stand-in for Excel's automation object, which CreateObject("Excel.Application") makes in
' frmMain.ReadExcel: only the members that method calls. The workbook is read with
' ExcelDataReader, .xls and .xlsx alike; a cell's Value is a Double, String, Boolean or Date as
' the workbook holds it, and Nothing for an empty cell.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ExcelDataReader

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Public Property Visible As Boolean

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        ''' <summary>Reads every sheet of the file, in the workbook's order.</summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim book As New Workbook
            Using stream As New FileStream(Filename, FileMode.Open, FileAccess.Read, FileShare.ReadWrite),
                  reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
                Do
                    Dim sheet As New Worksheet
                    While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        For i As Integer = 0 To row.Length - 1
                            row(i) = reader.GetValue(i)
                        Next
                        sheet.Rows.Add(row)
                    End While
                    book.Sheets.Add(sheet)
                Loop While reader.NextResult()
            End Using
            Return book
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Sheets As New List(Of Worksheet)

        ''' <summary>Index counts from 1.</summary>
        Public ReadOnly Property Worksheets(ByVal Index As Integer) As Worksheet
            Get
                Return Sheets(Index - 1)
            End Get
        End Property

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Rows As New List(Of Object())

        ''' <summary>Row and column count from 1; a cell outside the sheet's data is empty.</summary>
        Public ReadOnly Property Cells(ByVal RowIndex As Integer, ByVal ColumnIndex As Integer) As Range
            Get
                Dim value As Object = Nothing
                If RowIndex <= Rows.Count AndAlso ColumnIndex <= Rows(RowIndex - 1).Length Then
                    value = Rows(RowIndex - 1)(ColumnIndex - 1)
                End If
                Return New Range With {.Value = value}
            End Get
        End Property
    End Class

    Public Class Range
        Public Property Value As Object
    End Class

End Namespace
