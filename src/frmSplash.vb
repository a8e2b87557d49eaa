Public Class frmSplash
    '========================================================================================================
    '　スプラッシュウィンドウのロードイベント
    '       　引数　　：Byval sender As System.Object  ・・・　frmSprash
    '          　　　　 Byval e As System.EventArgs    ・・・　イベント変数
    '       　戻り値　：Void
    '     機能　　　　：１）コマンドラインでの管理者モードの起動
    '　　               ２）スプラッシュウィンドウの自動消去
    '=======================================================================================================
    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Console.WriteLine(System.Environment.CommandLine) 'デバッグ用
        Dim strs As String() = System.Environment.GetCommandLineArgs() 'コアンドラインの変数の取得
        Dim str As String
        'コマンドラインのフラグ調査
        For Each str In strs
            If str = "admin2020" Then
                developFlag = True
            End If
        Next
        System.Threading.Thread.Sleep(1000) 'test
        Timer1.Enabled = True
    End Sub
    '======================================================================================================
    '　スプラッシュウィンドウの強制的な終了
    '       　引数　　：Byval sender As System.Object  ・・・　frmSplash.Timer1
    '          　　　　 Byval e As System.EventArgs    ・・・　イベント変数
    '       　戻り値　：Void
    '     機能　 　　：１）メインフォームの呼び出し
    '=======================================================================================================
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        fMainForm = New frmMain
        fMainForm.Show()
        Me.Hide()
    End Sub
    '========================================================================================================
    '　管理者モードフラグの設定
    '       　引数　　：Byval sender As System.Object  ・・・　frmSprash.PictureBox2
    '          　　　　 Byval e As System.EventArgs    ・・・　イベント変数
    '       　戻り値　：Void
    '     機能　 　　：隠しコマンドでフラグの設定(developFlag)
    '=======================================================================================================
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        developFlag = True 'バグ用，デバッグ用　隠しコマンド
    End Sub
    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub
End Class
