' Stand-in for System.Data.OleDb.OleDbDataAdapter, whose Fill throws NotImplementedException
' under Mono. Declared in the program's own source, it wins over the framework's class. It
' copies an ADODB stand-in recordset into a DataSet, as the real one does with an ADO recordset.
Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        ' The recordset's columns and rows, from its current row on, into a table named srcTable.
        Public Function Fill(ByVal dataSet As DataSet, ByVal source As Object, ByVal srcTable As String) As Integer
            Dim rs As Global.ADODB.Recordset = source
            Dim table As DataTable = dataSet.Tables.Add(srcTable)
            For i As Integer = 0 To rs.Fields.Count - 1
                table.Columns.Add(rs.Fields(i).Name)
            Next
            Do Until rs.EOF
                Dim row As DataRow = table.NewRow()
                For i As Integer = 0 To rs.Fields.Count - 1
                    row(i) = rs.Fields(i).Value
                Next
                table.Rows.Add(row)
                rs.MoveNext()
            Loop
            Return table.Rows.Count
        End Function

    End Class

End Namespace
