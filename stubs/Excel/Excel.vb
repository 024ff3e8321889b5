' Stand-in for Microsoft Excel, a host program that can't run here. It holds only the members that
' SiSNET calls, named and shaped as in Excel's object model, so the same source builds against the
' real interop assembly. Each sheet keeps its cells in memory; where Excel would show a changed cell
' on screen, one line "Excel row R column C: value" goes to standard output. Workbooks.Open reads the
' file as tab-separated rows; nothing is saved.
Imports System.Collections.Generic
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Microsoft.Office.Interop.Excel

    <ProgId("Excel.Application")>
    Public Class Application
        Public Property Visible As Boolean
        Public ReadOnly Property Workbooks As New Workbooks()

        ''' <summary>Nothing to close: the stand-in shows no window and saves nothing.</summary>
        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Return New Workbook()
        End Function

        Public Function Open(Filename As String) As Workbook
            Dim book As Workbook = Add()
            Dim cells As Range = book.Worksheets(1).Cells
            Dim row As Integer = 0
            For Each line As String In File.ReadAllLines(Filename)
                row += 1
                Dim values As String() = line.Split(ControlChars.Tab)
                For column As Integer = 1 To values.Length
                    If values(column - 1) <> "" Then cells.Store(row, column, values(column - 1))
                Next
            Next
            Return book
        End Function
    End Class

    Public Class Workbook
        Public ReadOnly Property Worksheets As New Sheets()
    End Class

    Public Class Sheets
        Private ReadOnly sheets As New List(Of Worksheet) From {New Worksheet()}

        Default Public ReadOnly Property Item(Index As Object) As Worksheet
            Get
                Return sheets(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Worksheet
        Public ReadOnly Property Cells As New Range(Nothing, 0, 0)
    End Class

    ''' <summary>All of a sheet's cells (Row 0), or the one cell at Row, Column.</summary>
    Public Class Range
        Private ReadOnly values As Dictionary(Of Long, Object)
        Private ReadOnly row As Integer, column As Integer

        Friend Sub New(values As Dictionary(Of Long, Object), row As Integer, column As Integer)
            Me.values = If(values, New Dictionary(Of Long, Object))
            Me.row = row
            Me.column = column
        End Sub

        Default Public ReadOnly Property Item(RowIndex As Object, ColumnIndex As Object) As Range
            Get
                Return New Range(values, CInt(RowIndex), CInt(ColumnIndex))
            End Get
        End Property

        Public Property Value As Object
            Get
                Dim result As Object = Nothing
                values.TryGetValue(CLng(row) << 16 Or column, result)
                Return result
            End Get
            Set(value As Object)
                Store(row, column, value)
                Console.WriteLine("Excel row {0} column {1}: {2}", row, column, value)
            End Set
        End Property

        Friend Sub Store(row As Integer, column As Integer, value As Object)
            values(CLng(row) << 16 Or column) = value
        End Sub
    End Class

End Namespace
