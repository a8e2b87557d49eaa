''' <summary>
''' Asks for a password: loading sets CSaiten true, the FD button closes with it still true, and a
''' password equal to KPass (StrComp returns 0) clears it, closes, and shows frmDocument holding
''' Kekkaprint. Closing while CSaiten is true shows a notice about saving to the current directory.
''' </summary>
Public Class frmSaiten
    Public CSiten As Boolean
    Private Sub cmdFD_Click(sender As Object, e As EventArgs) Handles cmdFD.Click
        Call cmdFD_Click()
    End Sub

    Private Sub cmdFD_Click()
        CSaiten = True
        Me.Close()

    End Sub

    Private Sub CmdPass_Click()
        If StrComp(KPass, tbPass.Text) = 0 Then
            CSaiten = False
            Me.Close()
            frmDocument.Show()
            frmDocument.rtfText.Text = Kekkaprint
        Else
            MsgBox("パスワードが違います", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CSaiten = True
    End Sub

    Private Sub CmdPass_Click(sender As Object, e As EventArgs) Handles cmdPass.Click
        Call CmdPass_Click()
    End Sub

    Private Sub frmSaiten_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        If CSaiten Then
            MsgBox("カレントディレクトリに保存します")
        End If
    End Sub

    Private Sub FrmSaiten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.TopMost = True
    End Sub
End Class
