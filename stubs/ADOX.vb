' Stand-in for Microsoft's ADOX COM library (ADO Extensions), which cannot be had here. Like
' the ADODB stand-in beside it, it works on SQLite files through Mono.Data.Sqlite. Only the
' members that the program calls are here.
Imports System.Collections.Generic
Imports Mono.Data.Sqlite

Namespace Global.ADOX

    Public Class Catalog
        Public ActiveConnection As ADODB.Connection

        ' The connection's tables and views, by name; SQLite's own tables are "SYSTEM TABLE".
        Public ReadOnly Property Tables As List(Of Table)
            Get
                Dim list As New List(Of Table)
                Dim rs As ADODB.Recordset = ActiveConnection.Execute("select name, type from sqlite_master where type in ('table', 'view') order by name")
                Do Until rs.EOF
                    Dim t As New Table
                    t.Name = CStr(rs.Fields(0).Value)
                    If t.Name.StartsWith("sqlite_") Then
                        t.Type = "SYSTEM TABLE"
                    Else
                        t.Type = UCase(CStr(rs.Fields(1).Value))
                    End If
                    list.Add(t)
                    rs.MoveNext()
                Loop
                Return list
            End Get
        End Property

        ' Makes a new, empty database file; fails where the file exists.
        Public Sub Create(ByVal connectionString As String)
            Dim file As String = ADODB.Connection.DataSource(connectionString)
            If IO.File.Exists(file) Then Throw New IO.IOException("データベース '" & file & "' は既に存在します。")
            SqliteConnection.CreateFile(file)
        End Sub
    End Class

    Public Class Table
        Public Name As String
        Public Type As String
    End Class

End Namespace
