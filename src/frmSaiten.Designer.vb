<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaiten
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
        Me.tbPass = New System.Windows.Forms.TextBox()
        Me.cmdFD = New System.Windows.Forms.Button()
        Me.cmdPass = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'tbPass
        '
        Me.tbPass.Location = New System.Drawing.Point(353, 50)
        Me.tbPass.Name = "tbPass"
        Me.tbPass.Size = New System.Drawing.Size(111, 19)
        Me.tbPass.TabIndex = 0
        '
        'cmdFD
        '
        Me.cmdFD.Location = New System.Drawing.Point(30, 29)
        Me.cmdFD.Name = "cmdFD"
        Me.cmdFD.Size = New System.Drawing.Size(121, 40)
        Me.cmdFD.TabIndex = 1
        Me.cmdFD.Text = "採点結果を保存する"
        Me.cmdFD.UseVisualStyleBackColor = True
        '
        'cmdPass
        '
        Me.cmdPass.Location = New System.Drawing.Point(213, 28)
        Me.cmdPass.Name = "cmdPass"
        Me.cmdPass.Size = New System.Drawing.Size(132, 41)
        Me.cmdPass.TabIndex = 2
        Me.cmdPass.Text = "パスワードを入力し，" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "採点結果を表示する"
        Me.cmdPass.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(174, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(33, 12)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "または"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(351, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 12)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "パスワード"
        '
        'frmSaiten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 111)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdPass)
        Me.Controls.Add(Me.cmdFD)
        Me.Controls.Add(Me.tbPass)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaiten"
        Me.Text = "採点"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbPass As TextBox
    Friend WithEvents cmdFD As Button
    Friend WithEvents cmdPass As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
End Class
