''' <summary>
''' An about box that shows the assembly's version when it loads and closes when OK is clicked.
''' </summary>
Public Class frmAbout
    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LbVersion.Text = "Version " & GetType(frmAbout).Assembly.GetName().Version.ToString(3)
    End Sub

    Private Sub CmdOK_Click(sender As Object, e As EventArgs) Handles CmdOK.Click
        Me.Close()
    End Sub
End Class
