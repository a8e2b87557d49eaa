Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports ADODB

Public Class frmKekkaTable
    Dim WithEvents adoPrimaryRS As Recordset
    Dim mbChangedByCode As Boolean
    Dim mvBookMark As Object
    Dim mbEditFlag As Boolean
    Dim mbAddNewFlag As Boolean
    Dim mbDataChanged As Boolean
    Public strsql As String
    Public dsource As String

    ''' <summary>
    ''' Expects strsql and dsource to be set before the form loads, with dsource as the Jet database
    ''' file path. Because errors are resumed, a failed step does not stop later ones, and one
    ''' message at the end reports the error Err still holds.
    ''' </summary>
    Private Sub Form_Load() Handles MyBase.Load
        On Error Resume Next
        Dim cnn As Connection
        cnn = New ADODB.Connection
        cnn.CursorLocation = CursorLocationEnum.adUseClient
        cnn.Open("PROVIDER=Microsoft.Jet.OLEDB.4.0;Data Source=" & dsource)
        adoPrimaryRS = New ADODB.Recordset
        adoPrimaryRS.Open(strsql, cnn, CursorTypeEnum.adOpenUnspecified, LockTypeEnum.adLockUnspecified)
        grdDataGrid.DataSource = adoPrimaryRS
        ' The grid caption shows the query text.
        grdDataGrid.Text = strsql

        mbDataChanged = False
        If Err.Number <> 0 Then
            MsgBox("エラー番号=" & Err.Number & vbCr & Err.Description, MsgBoxStyle.Exclamation)
        End If
    End Sub
    Private Sub Form_Resize() Handles MyBase.Resize
        On Error Resume Next
        ' コントロールサイズの再調整
        Me.grdDataGrid.Height = Me.Height - 30
    End Sub

    Private Sub Form_Unload(ByVal Cancel As Integer)
    End Sub

End Class
