' Stand-in for Microsoft.Office.Interop.Excel, with only the members SOLVENO calls. There is no Excel
' here: a worksheet keeps its cells in memory, and SaveAs writes them to the file as text, one line
' a row from row 1 to the last used, columns separated by tabs.
Imports System
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq

Namespace Microsoft.Office.Interop.Excel

    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add(Optional Template As Object = Nothing) As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly sheet1 As New Worksheet

        Public ReadOnly Property Sheets(name As String) As Worksheet
            Get
                If Not String.Equals(name, "Sheet1", StringComparison.OrdinalIgnoreCase) Then Throw New ArgumentException("No sheet named " & name)
                Return sheet1
            End Get
        End Property

        Public Sub Close()
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly values As New Dictionary(Of Tuple(Of Integer, Integer), Object)

        Public Property Cells(row As Integer, column As Integer) As Object
            Get
                Dim value As Object = Nothing
                values.TryGetValue(Tuple.Create(row, column), value)
                Return value
            End Get
            Set(value As Object)
                values(Tuple.Create(row, column)) = value
            End Set
        End Property

        Public Sub SaveAs(fileName As String)
            Dim lastRow As Integer = If(values.Count = 0, 0, values.Keys.Max(Function(k) k.Item1))
            Using writer As New StreamWriter(fileName)
                For row As Integer = 1 To lastRow
                    Dim r As Integer = row
                    Dim lastColumn As Integer = values.Keys.Where(Function(k) k.Item1 = r).Select(Function(k) k.Item2).DefaultIfEmpty(0).Max()
                    writer.WriteLine(String.Join(vbTab, Enumerable.Range(1, lastColumn).Select(Function(c) Convert.ToString(Cells(r, c)))))
                Next
            End Using
        End Sub
    End Class
End Namespace
