' Stands in for Excel as the program in 001_WindowsApplication1 drives it through
' Microsoft.Office.Interop.Excel (ProgId Excel.Application), with only what the program calls: it opens
' a workbook file, reading it whole with the NuGet package ExcelDataReader, and gives its cells' values.
' An empty cell reads as Nothing.
Imports System.IO
Imports System.Runtime.InteropServices
Imports ExcelDataReader

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        ''' <summary>
        ''' Nothing is shown either way.
        ''' </summary>
        Public Property Visible As Boolean

        Public ReadOnly Property Workbooks As New Workbooks

        ''' <summary>
        ''' The workbooks were read whole when opened, so nothing is left to end.
        ''' </summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Open(Filename As String) As Workbook
            Dim workbook As New Workbook
            Using stream = File.OpenRead(Filename), reader = ExcelReaderFactory.CreateReader(stream)
                Do
                    Dim sheet As New Worksheet
                    While reader.Read()
                        Dim row(reader.FieldCount - 1) As Object
                        For column = 0 To reader.FieldCount - 1
                            row(column) = reader.GetValue(column)
                        Next
                        sheet.Rows.Add(row)
                    End While
                    workbook.Sheets.Add(sheet)
                Loop While reader.NextResult()
            End Using
            Return workbook
        End Function
    End Class

    Public Class Workbook
        Friend ReadOnly Sheets As New List(Of Worksheet)

        Public ReadOnly Property Worksheets(Index As Integer) As Worksheet
            Get
                Return Sheets(Index - 1)
            End Get
        End Property

        ''' <summary>
        ''' The file was closed when it had been read.
        ''' </summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class Worksheet
        Friend ReadOnly Rows As New List(Of Object())

        Public ReadOnly Property Cells(RowIndex As Integer, ColumnIndex As Integer) As Range
            Get
                If RowIndex > Rows.Count OrElse ColumnIndex > Rows(RowIndex - 1).Length Then Return New Range(Nothing)
                Return New Range(Rows(RowIndex - 1)(ColumnIndex - 1))
            End Get
        End Property
    End Class

    Public Class Range
        Public ReadOnly Property Value As Object

        Friend Sub New(value As Object)
            Me.Value = value
        End Sub
    End Class

End Namespace
