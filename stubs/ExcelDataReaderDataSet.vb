' Stand-in for AsDataSet of the package ExcelDataReader.DataSet, which is not served here. It reads
' every sheet through the served ExcelDataReader into a DataTable of a DataSet, one row a sheet row,
' empty cells as DBNull.
Imports System.Runtime.CompilerServices

Namespace Global.ExcelDataReader
    Public Module ExcelDataReaderDataSetExtensions
        <Extension>
        Public Function AsDataSet(reader As IExcelDataReader) As DataSet
            Dim result As New DataSet
            Do
                Dim table As New DataTable(reader.Name)
                For i = 1 To reader.FieldCount
                    table.Columns.Add(Nothing, GetType(Object))
                Next
                While reader.Read()
                    Dim row = table.NewRow()
                    For i = 0 To reader.FieldCount - 1
                        row(i) = If(reader.GetValue(i), DBNull.Value)
                    Next
                    table.Rows.Add(row)
                End While
                result.Tables.Add(table)
            Loop While reader.NextResult()
            Return result
        End Function
    End Module
End Namespace
