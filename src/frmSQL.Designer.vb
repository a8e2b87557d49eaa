<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSQL
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PicSQL = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TbSQL = New System.Windows.Forms.TextBox()
        Me.CmdSQLClr = New System.Windows.Forms.Button()
        Me.CmdSQLExe = New System.Windows.Forms.Button()
        Me.TbMondai = New System.Windows.Forms.TextBox()
        Me.PicEnsyu = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbSaitenPass = New System.Windows.Forms.TextBox()
        Me.CmdNext = New System.Windows.Forms.Button()
        Me.LbNo = New System.Windows.Forms.Label()
        Me.LbMon = New System.Windows.Forms.Label()
        Me.CmdTouroku = New System.Windows.Forms.Button()
        Me.LbMonNo = New System.Windows.Forms.Label()
        Me.CmdSyuryo = New System.Windows.Forms.Button()
        Me.TbNo = New System.Windows.Forms.TextBox()
        Me.CmdPrv = New System.Windows.Forms.Button()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.PicSQL.SuspendLayout()
        Me.PicEnsyu.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicSQL
        '
        Me.PicSQL.Controls.Add(Me.Label1)
        Me.PicSQL.Controls.Add(Me.TbSQL)
        Me.PicSQL.Controls.Add(Me.CmdSQLClr)
        Me.PicSQL.Controls.Add(Me.CmdSQLExe)
        Me.PicSQL.Location = New System.Drawing.Point(18, 124)
        Me.PicSQL.Name = "PicSQL"
        Me.PicSQL.Size = New System.Drawing.Size(666, 106)
        Me.PicSQL.TabIndex = 0
        Me.PicSQL.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 24)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "SQL文を" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "入力→"
        '
        'TbSQL
        '
        Me.TbSQL.Location = New System.Drawing.Point(71, 12)
        Me.TbSQL.Multiline = True
        Me.TbSQL.Name = "TbSQL"
        Me.TbSQL.Size = New System.Drawing.Size(379, 86)
        Me.TbSQL.TabIndex = 3
        '
        'CmdSQLClr
        '
        Me.CmdSQLClr.Location = New System.Drawing.Point(475, 69)
        Me.CmdSQLClr.Name = "CmdSQLClr"
        Me.CmdSQLClr.Size = New System.Drawing.Size(163, 29)
        Me.CmdSQLClr.TabIndex = 2
        Me.CmdSQLClr.Text = "SQLクリア"
        Me.CmdSQLClr.UseVisualStyleBackColor = True
        '
        'CmdSQLExe
        '
        Me.CmdSQLExe.Location = New System.Drawing.Point(471, 12)
        Me.CmdSQLExe.Name = "CmdSQLExe"
        Me.CmdSQLExe.Size = New System.Drawing.Size(168, 35)
        Me.CmdSQLExe.TabIndex = 1
        Me.CmdSQLExe.Text = "SQL実行"
        Me.CmdSQLExe.UseVisualStyleBackColor = True
        '
        'TbMondai
        '
        Me.TbMondai.Location = New System.Drawing.Point(86, 35)
        Me.TbMondai.Multiline = True
        Me.TbMondai.Name = "TbMondai"
        Me.TbMondai.Size = New System.Drawing.Size(407, 53)
        Me.TbMondai.TabIndex = 0
        '
        'PicEnsyu
        '
        Me.PicEnsyu.Controls.Add(Me.Label3)
        Me.PicEnsyu.Controls.Add(Me.Label2)
        Me.PicEnsyu.Controls.Add(Me.tbSaitenPass)
        Me.PicEnsyu.Controls.Add(Me.CmdNext)
        Me.PicEnsyu.Controls.Add(Me.LbNo)
        Me.PicEnsyu.Controls.Add(Me.TbMondai)
        Me.PicEnsyu.Controls.Add(Me.LbMon)
        Me.PicEnsyu.Controls.Add(Me.CmdTouroku)
        Me.PicEnsyu.Controls.Add(Me.LbMonNo)
        Me.PicEnsyu.Controls.Add(Me.CmdSyuryo)
        Me.PicEnsyu.Controls.Add(Me.TbNo)
        Me.PicEnsyu.Controls.Add(Me.CmdPrv)
        Me.PicEnsyu.Controls.Add(Me.Check1)
        Me.PicEnsyu.Location = New System.Drawing.Point(18, 12)
        Me.PicEnsyu.Name = "PicEnsyu"
        Me.PicEnsyu.Size = New System.Drawing.Size(662, 106)
        Me.PicEnsyu.TabIndex = 1
        Me.PicEnsyu.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(123, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 12)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "採点パスワード設定→"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(174, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "採点パスワード設定→"
        '
        'tbSaitenPass
        '
        Me.tbSaitenPass.Location = New System.Drawing.Point(292, 11)
        Me.tbSaitenPass.Name = "tbSaitenPass"
        Me.tbSaitenPass.Size = New System.Drawing.Size(83, 19)
        Me.tbSaitenPass.TabIndex = 12
        '
        'CmdNext
        '
        Me.CmdNext.Location = New System.Drawing.Point(499, 32)
        Me.CmdNext.Name = "CmdNext"
        Me.CmdNext.Size = New System.Drawing.Size(31, 57)
        Me.CmdNext.TabIndex = 11
        Me.CmdNext.Text = "＞次問"
        Me.CmdNext.UseVisualStyleBackColor = True
        '
        'LbNo
        '
        Me.LbNo.AutoSize = True
        Me.LbNo.Location = New System.Drawing.Point(12, 8)
        Me.LbNo.Name = "LbNo"
        Me.LbNo.Size = New System.Drawing.Size(53, 12)
        Me.LbNo.TabIndex = 10
        Me.LbNo.Text = "受検番号"
        '
        'LbMon
        '
        Me.LbMon.AutoSize = True
        Me.LbMon.Location = New System.Drawing.Point(12, 41)
        Me.LbMon.Name = "LbMon"
        Me.LbMon.Size = New System.Drawing.Size(29, 12)
        Me.LbMon.TabIndex = 9
        Me.LbMon.Text = "問題"
        '
        'CmdTouroku
        '
        Me.CmdTouroku.Location = New System.Drawing.Point(536, 33)
        Me.CmdTouroku.Name = "CmdTouroku"
        Me.CmdTouroku.Size = New System.Drawing.Size(115, 55)
        Me.CmdTouroku.TabIndex = 6
        Me.CmdTouroku.Text = "登録・変更"
        Me.CmdTouroku.UseVisualStyleBackColor = True
        '
        'LbMonNo
        '
        Me.LbMonNo.AutoSize = True
        Me.LbMonNo.Location = New System.Drawing.Point(12, 63)
        Me.LbMonNo.Name = "LbMonNo"
        Me.LbMonNo.Size = New System.Drawing.Size(11, 12)
        Me.LbMonNo.TabIndex = 8
        Me.LbMonNo.Text = "1"
        '
        'CmdSyuryo
        '
        Me.CmdSyuryo.Location = New System.Drawing.Point(536, 4)
        Me.CmdSyuryo.Name = "CmdSyuryo"
        Me.CmdSyuryo.Size = New System.Drawing.Size(115, 25)
        Me.CmdSyuryo.TabIndex = 7
        Me.CmdSyuryo.Text = "終了・採点"
        Me.CmdSyuryo.UseVisualStyleBackColor = True
        '
        'TbNo
        '
        Me.TbNo.Location = New System.Drawing.Point(71, 5)
        Me.TbNo.Name = "TbNo"
        Me.TbNo.Size = New System.Drawing.Size(46, 19)
        Me.TbNo.TabIndex = 5
        '
        'CmdPrv
        '
        Me.CmdPrv.Location = New System.Drawing.Point(49, 32)
        Me.CmdPrv.Name = "CmdPrv"
        Me.CmdPrv.Size = New System.Drawing.Size(31, 57)
        Me.CmdPrv.TabIndex = 4
        Me.CmdPrv.Text = "＜前問"
        Me.CmdPrv.UseVisualStyleBackColor = True
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Location = New System.Drawing.Point(411, 13)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(112, 16)
        Me.Check1.TabIndex = 3
        Me.Check1.Text = "←検定モード設定"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'frmSQL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(692, 237)
        Me.Controls.Add(Me.PicEnsyu)
        Me.Controls.Add(Me.PicSQL)
        Me.Name = "frmSQL"
        Me.Text = "SQL実行"
        Me.PicSQL.ResumeLayout(False)
        Me.PicSQL.PerformLayout()
        Me.PicEnsyu.ResumeLayout(False)
        Me.PicEnsyu.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PicSQL As Panel
    Friend WithEvents TbMondai As TextBox
    Friend WithEvents CmdSQLClr As Button
    Friend WithEvents CmdSQLExe As Button
    Friend WithEvents PicEnsyu As Panel
    Friend WithEvents Check1 As CheckBox
    Friend WithEvents CmdPrv As Button
    Friend WithEvents TbNo As TextBox
    Friend WithEvents CmdTouroku As Button
    Friend WithEvents CmdSyuryo As Button
    Friend WithEvents LbMonNo As Label
    Friend WithEvents LbMon As Label
    Friend WithEvents LbNo As Label
    Friend WithEvents TbSQL As TextBox
    Friend WithEvents CmdNext As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents tbSaitenPass As TextBox
End Class
