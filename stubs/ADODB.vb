' Stand-in for Microsoft's ADODB COM library (ADO) and the Access database engine behind it,
' neither of which can be had here. It hands the real work to SQLite through Mono.Data.Sqlite:
' the file that a connection string's Data Source names is an SQLite database, whatever its
' extension. Only the members that the program calls are here.
Imports System.Collections.Generic
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.ADODB

    Public Enum CursorLocationEnum
        adUseClient = 3
    End Enum

    Public Enum ObjectStateEnum
        adStateClosed = 0
        adStateOpen = 1
    End Enum

    Public Enum CursorTypeEnum
        adOpenUnspecified = -1
    End Enum

    Public Enum LockTypeEnum
        adLockUnspecified = -1
    End Enum

    Public Class Connection
        ''' <summary>
        ''' Stored but never read here, so it changes nothing, unlike ADO, where it chooses between
        ''' client-side and server-side cursors.
        ''' </summary>
        Public CursorLocation As CursorLocationEnum
        Public ConnectionString As String
        Friend db As SqliteConnection

        ' 0 while closed, 1 while open.
        Public ReadOnly Property State As Integer
            Get
                Return If(db Is Nothing, 0, 1)
            End Get
        End Property

        ' The file that Data Source names (keys in any case; the others are ignored), with its
        ' backslashes mapped, since native SQLite does not see MONO_IOMAP.
        Friend Shared Function DataSource(ByVal connectionString As String) As String
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Dim value As Object = Nothing
            If Not builder.TryGetValue("Data Source", value) Then Throw New ArgumentException("Data Source がありません。")
            Return IO.Path.GetFullPath(CStr(value).Replace("\", "/"))
        End Function

        Public Sub Open(Optional ByVal connectionString As String = Nothing)
            If connectionString IsNot Nothing Then Me.ConnectionString = connectionString
            Dim file As String = DataSource(Me.ConnectionString)
            If Not IO.File.Exists(file) Then Throw New IO.FileNotFoundException("ファイル '" & file & "' が見つかりません。", file)
            Dim builder As New SqliteConnectionStringBuilder()
            builder.DataSource = file
            db = New SqliteConnection(builder.ConnectionString)
            db.Open()
        End Sub

        Public Sub Close()
            CheckOpen()
            db.Dispose()
            db = Nothing
        End Sub

        Friend Sub CheckOpen()
            If db Is Nothing Then Throw New InvalidOperationException("オブジェクトが閉じている場合、操作は許可されません。")
        End Sub

        ' Runs any statement: one that returns rows gives a recordset on its first row, one that
        ' returns none gives a closed recordset.
        Public Function Execute(ByVal sql As String) As Recordset
            Dim rs As New Recordset
            rs.Open(sql, Me, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
            Return rs
        End Function
    End Class

    Public Class Command
        Public ActiveConnection As Connection
        Public CommandText As String

        Public Function Execute() As Recordset
            Return ActiveConnection.Execute(CommandText)
        End Function
    End Class

    Public Class Recordset
        Private names As List(Of String)
        Private rows As List(Of Object())
        Private position As Integer

        ' 0 when closed (no statement run, or one that returns no rows), 1 when it holds rows.
        Public ReadOnly Property State As Integer
            Get
                Return If(names Is Nothing, 0, 1)
            End Get
        End Property

        ''' <summary>
        ''' cursorType and lockType are ignored and every row is read at once, whereas ADO sets the
        ''' recordset's cursor and locking from them.
        ''' </summary>
        Public Sub Open(ByVal source As String, ByVal activeConnection As Connection, ByVal cursorType As CursorTypeEnum, ByVal lockType As LockTypeEnum)
            activeConnection.CheckOpen()
            Using cmd As New SqliteCommand(source, activeConnection.db), reader As SqliteDataReader = cmd.ExecuteReader()
                If reader.FieldCount = 0 Then Exit Sub
                names = New List(Of String)
                For i As Integer = 0 To reader.FieldCount - 1
                    names.Add(reader.GetName(i))
                Next
                rows = New List(Of Object())
                While reader.Read()
                    Dim values(reader.FieldCount - 1) As Object
                    reader.GetValues(values)
                    rows.Add(values)
                End While
            End Using
            position = 0
        End Sub

        Private Sub CheckOpen()
            If names Is Nothing Then Throw New InvalidOperationException("オブジェクトが閉じている場合、操作は許可されません。")
        End Sub

        Public ReadOnly Property Fields As Fields
            Get
                CheckOpen()
                Return New Fields(Me)
            End Get
        End Property

        Public ReadOnly Property EOF As Boolean
            Get
                CheckOpen()
                Return position >= rows.Count
            End Get
        End Property

        Public Sub MoveNext()
            If EOF Then Throw New InvalidOperationException("BOF と EOF のいずれかが True になっています。")
            position += 1
        End Sub

        Friend Function FieldName(ByVal index As Integer) As String
            Return names(index)
        End Function

        Friend ReadOnly Property FieldCount As Integer
            Get
                Return names.Count
            End Get
        End Property

        Friend Function FieldValue(ByVal index As Integer) As Object
            If EOF Then Throw New InvalidOperationException("BOF と EOF のいずれかが True になっています。")
            Return rows(position)(index)
        End Function
    End Class

    Public Class Fields
        Private ReadOnly owner As Recordset

        Friend Sub New(ByVal owner As Recordset)
            Me.owner = owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return owner.FieldCount
            End Get
        End Property

        ''' <summary>
        ''' Takes only a position, unlike ADO's Fields, which also takes a field name; an index out
        ''' of range fails only when Name or Value is read, not here as in ADO.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal index As Integer) As Field
            Get
                Return New Field(owner, index)
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly owner As Recordset
        Private ReadOnly index As Integer

        Friend Sub New(ByVal owner As Recordset, ByVal index As Integer)
            Me.owner = owner
            Me.index = index
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return owner.FieldName(index)
            End Get
        End Property

        ''' <summary>
        ''' Read-only here, while ADO's Field.Value can also be set.
        ''' </summary>
        Public ReadOnly Property Value As Object
            Get
                Return owner.FieldValue(index)
            End Get
        End Property
    End Class

End Namespace
