' Opens a client-side ADO connection to the file named in dsource, runs strSQL, copies the
' returned recordset into a new DataSet through OleDbDataAdapter and binds its first table to
' grdDataGrid. Both public fields must be set before the form loads. Resizing keeps the grid sized
' to the form, trimmed while its first or second child control is visible.
Imports System.Data.OleDb
Imports ADODB

Public Class frmTable
    Public dsource As String
    Private mbDataChanged As Boolean
    Public strSQL As String
    Private WithEvents AdoPrimaryRS As ADODB.Recordset
    Dim mbChangedByCode As Boolean
    Private mvBookMark As Object
    Dim mbEditFlag As Boolean
    Dim mbAddNewFlag As Boolean

    Sub New()
        InitializeComponent()
        'Add any constructor code after InitializeComponent() call
    End Sub
    Private Sub FrmTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DbCn = New ADODB.Connection

        'DBとのコネクションをオープン
        DbCn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        DbCn.Open("PROVIDER=Microsoft.Ace.OLEDB.12.0;" & "Data Source=" & dsource)

        Dim adapter As OleDbDataAdapter
        Dim mydataSet As DataSet

        On Error GoTo errorHandler
        AdoPrimaryRS = DbCn.Execute(strSQL)

        adapter = New OleDbDataAdapter
        mydataSet = New DataSet()
        ' Fill copies the recordset's rows into a table named dammyTable, and because the DataSet
        ' is new, Tables(0) below is that table.
        adapter.Fill(mydataSet, AdoPrimaryRS, "dammyTable")
        grdDataGrid.DataSource = mydataSet.Tables(0)

        'DBとのコネクションをクローズ
        DbCn.Close()

        '初期処理
        Call frmResize()

        Exit Sub
        ' エラー処理
errorHandler:
        ' The error can come after the connection has already been closed, so it is closed only
        ' while still open.
        If DbCn.State = ADODB.ObjectStateEnum.adStateOpen Then DbCn.Close()
        MsgBox("エラー番号=" & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
        Exit Sub
    End Sub

    Private Sub Form_Load()
        '初期処理
        On Error GoTo errorHandler

        mbDataChanged = False

        Exit Sub
        ' エラー処理
errorHandler:
        MsgBox("エラー番号=" & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
        Resume Next    ' 実行の再開

    End Sub

    Private Sub Form_Unload(ByVal Cancel As Integer)
    End Sub

    Private Sub frmTable_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        Call frmResize()

    End Sub
    Private Sub frmResize()
        grdDataGrid.Height = Me.Height
        grdDataGrid.Width = Me.Width

        If grdDataGrid.Controls(0).Visible = True Then
            ' For example, a form Height of 400 gives the grid 360 while the first child control
            ' shows.
            grdDataGrid.Height = Me.Height - 40
        End If

        If grdDataGrid.Controls(1).Visible = True Then
            grdDataGrid.Width = Me.Width - 15
        End If
    End Sub

End Class
