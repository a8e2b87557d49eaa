''' <summary>
''' Lets the user step through numbered entries 1 to 10. For each entry it shows text from Mondai
''' and SQL from SQLAn, and marks the entry as 登録済 when Kaitou holds a value for it. Executing the
''' SQL box picks a path from the statement's first character and leaves its outcome in Kekka.
''' Registering copies the entry text, Kekka and strSQL into the three arrays at index MonN. MonN,
''' strSQL and Kekka are shared state: navigation and load clear strSQL and Kekka, so a result must
''' come from an execution made on the current entry before it can be registered.
''' </summary>
Public Class frmSQL
    ''' <summary>
    ''' The designer event forwards to the parameterless overload, which holds the execution logic.
    ''' </summary>
    Private Sub CmdSQLExe_Click(sender As Object, e As EventArgs) Handles CmdSQLExe.Click
        Call CmdSQLExe_Click()
    End Sub
    ''' <summary>
    ''' Stops at 10, so pressing it on entry 10 leaves MonN, Kekka and the boxes unchanged.
    ''' </summary>
    Private Sub CmdNext_Click()
        If MonN < 10 Then
            MonN = MonN + 1
            strSQL = ""
            Kekka = ""
            TbMondai.Text = Mondai(MonN)
            LbMonNo.Text = MonN
            TbSQL.Text = SQLAn(MonN)
        End If

        ' Runs even when MonN did not move, so at the cap the label is still re-marked if Kaitou
        ' has a value.
        If Kaitou(MonN) <> "" Then
            LbMonNo.Text = MonN & "登録済"
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the forward step with a floor of 1.
    ''' </summary>
    Private Sub CmdPrv_Click()
        If MonN > 1 Then
            MonN = MonN - 1
            strSQL = ""
            Kekka = ""
            TbMondai.Text = Mondai(MonN)
            LbMonNo.Text = MonN
            TbSQL.Text = SQLAn(MonN)
        End If
        If Kaitou(MonN) <> "" Then
            LbMonNo.Text = MonN & "登録済"
        End If
    End Sub

    Private Sub CmdSQLClr_Click()
        strSQL = ""
        TbSQL.Text = ""
        fKekka.Close()
    End Sub

    Private Sub CmdSyuryo_Click()
        If fMainForm.mnuEnsyu.Checked = True Then
            MsgBox("fMainForm.mnuEnsyu_Click")
        End If
        If fMainForm.mnuMondai.Checked = True Then
            MsgBox("fMainForm.mnuMondai_Click")
        End If
    End Sub

    Private Sub CmdTouroku_Click()
        ' Kekka is filled only by execution and is emptied by navigation, load and registration,
        ' so empty here means nothing has run for this entry since then.
        If Kekka = "" Then
            MsgBox("SQLを実行してから押してください", MsgBoxStyle.Exclamation)
        Else
            ' All three arrays are written at the same index, which keeps an entry's text, result
            ' and SQL aligned.
            Mondai(MonN) = TbMondai.Text
            Kaitou(MonN) = Kekka
            SQLAn(MonN) = strSQL
            MsgBox("問題" & MonN & "に登録がされました", MsgBoxStyle.Information)
            LbMonNo.Text = MonN & "登録済"
            ' Emptying Kekka forces another execution before this entry can be registered again.
            Kekka = ""
        End If
    End Sub


    Private Sub Form_Activate()
        If fMainForm.mnuEnsyu.Checked = True Then
            TbMondai.Text = Mondai(MonN)
            LbMonNo.Text = MonN
        End If
    End Sub

    Private Sub Form_Load()
        fSqlwidth = 11000
        fSqlhight1 = 2160
        fSqlhight2 = 3750
        pSqlwidth = 721
        pSqlhight = 105


        If fMainForm.mnuEnsyu.Checked = False And fMainForm.mnuMondai.Checked = False Then

        Else


        End If
        ' Load always starts at entry 1 with empty state, whatever the menu checks are.
        MonN = 1
        strSQL = ""
        Kekka = ""
        TbMondai.Text = Mondai(MonN)
        LbMonNo.Text = MonN
        TbSQL.Text = SQLAn(MonN)

    End Sub

    Private Sub Form_Resize()
        On Error Resume Next

        If fMainForm.mnuEnsyu.Checked = False And fMainForm.mnuMondai.Checked = False Then

        Else


        End If
    End Sub

    Private Sub CmdSQLExe_Click()
        Dim strLc1 As String

        ' strSQL is captured before dispatch, so it holds the box text even when the statement is
        ' rejected.
        strSQL = TbSQL.Text

        If DbOpen = True Then
            ' Only the lowercased first character is tested. For example, "Select * from t;" gives
            ' "s", and " select" gives " ", which falls to Case Else.
            strLc1 = Strings.Left(LCase(strSQL), 1)
            Select Case strLc1
                Case "s"
                    Call KekkaTbShow(sFile, strSQL)  '画面への表示は select
                    ' On the select path Kekka takes KekkaSQL's return value; the u/c/d/i paths
                    ' store the SQL text itself.
                    Kekka = KekkaSQL(sFile, strSQL) '結果表示とSQLセーブ

                Case "u"
                    Call ActiveSQLExe(sFile, strSQL)
                    Kekka = strSQL
                Case "c"
                    Call ActiveSQLExe(sFile, strSQL)
                    Kekka = strSQL
                Case "d"
                    Call ActiveSQLExe(sFile, strSQL)
                    Kekka = strSQL
                Case "i"
                    Call ActiveSQLExe(sFile, strSQL)
                    Kekka = strSQL
                ' A statement starting with ">" never reaches the database. It is written straight
                ' into SQLAn and still sets Kekka, so registration is allowed afterwards.
                Case ">"
                    Kekka = strSQL
                    SQLAn(MonN) = strSQL
                    MsgBox("実行しました", MsgBoxStyle.Information)
                Case ""
                    MsgBox("SQL文を入力してから実行してください。", MsgBoxStyle.Exclamation)
                Case Else
                    MsgBox("対応していない文法です", MsgBoxStyle.Exclamation)
            End Select
        Else
            MsgBox("データベースが開かれていません", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub TbMondai_Change()
        Dim sMon As String
        sMon = TbMondai.Text
        ' Both checks test sMon, the text from before any replacement, while the second Replace
        ' works on the current box text.
        If InStr(sMon, Chr(34), CompareMethod.Binary) <> 0 Then '34はASCIIコードで"を表す
            TbMondai.Text = Replace(sMon, Chr(34), "'")
            MsgBox("""を'に変更しました", MsgBoxStyle.OkOnly)
        End If


        If InStr(sMon, Chr(64), CompareMethod.Binary) <> 0 Then '64はASCIIコードで@を表す
            TbMondai.Text = Replace(TbMondai.Text, Chr(64), "a")
            MsgBox("@をaに変更しました", MsgBoxStyle.OkOnly)
        End If


    End Sub

    Private Sub TbMondai_GotFocus()
        ' sfc records which box last took focus: 1 for the SQL box, 2 for this one, 3 for TbNo.
        sfc = 2
    End Sub

    Private Sub TbNo_GotFocus()
        sfc = 3
    End Sub


    ''' <summary>
    ''' Each check reads the current Text, so every replacement is visible to the checks after it.
    ''' </summary>
    Private Sub TbSQL_Change()
        If InStr(TbSQL.Text, Chr(34), CompareMethod.Binary) <> 0 Then '34はASCIIコードで"を表す
            TbSQL.Text = Replace(TbSQL.Text, Chr(34), "'")
            MsgBox("""を'に変更しました", MsgBoxStyle.OkOnly)
        End If

        ' Turning full-width ＞ into ">" matters because a leading ">" selects the path in
        ' execution that only stores the text.
        If InStr(TbSQL.Text, "＞", CompareMethod.Binary) <> 0 Then
            TbSQL.Text = Replace(TbSQL.Text, "＞", ">")
            MsgBox("＞を>に変更しました", MsgBoxStyle.OkOnly)
        End If

        If InStr(TbSQL.Text, "　", CompareMethod.Binary) <> 0 Then
            TbSQL.Text = Replace(TbSQL.Text, "　", " ")
            MsgBox("全角スペースを半角スペースに変更しました", MsgBoxStyle.OkOnly)
        End If

        If InStr(TbSQL.Text, "，", CompareMethod.Binary) <> 0 Then
            TbSQL.Text = Replace(TbSQL.Text, "，", ",")
            MsgBox("全角，を半角,に変更しました", MsgBoxStyle.OkOnly)
        End If

        If InStr(TbSQL.Text, "．", CompareMethod.Binary) <> 0 Then
            TbSQL.Text = Replace(TbSQL.Text, "．", ".")
            MsgBox("全角．を半角.に変更しました", MsgBoxStyle.OkOnly)
        End If

        If InStr(TbSQL.Text, "；", CompareMethod.Binary) <> 0 Then
            TbSQL.Text = Replace(TbSQL.Text, "；", ";")
            MsgBox("全角；を半角;に変更しました", MsgBoxStyle.OkOnly)
        End If

        If InStr(TbSQL.Text, "＝", CompareMethod.Binary) <> 0 Then
            TbSQL.Text = Replace(TbSQL.Text, "＝", "=")
            MsgBox("全角＝を半角=に変更しました", MsgBoxStyle.OkOnly)
        End If

    End Sub
    Private Sub TbSQL_GotFocus()
        On Error Resume Next
        sfc = 1
    End Sub
    Private Sub TbSQL_KeyDown(KeyCode As Integer, Shift As Integer)
        If KeyCode = Keys.Return Then
            ' Enter runs the statement only when ";" is the last character. For example, "select *
            ' from t;" runs, but a trailing space after ";" does not.
            If Strings.Right(TbSQL.Text, 1) = ";" Then
                Call CmdSQLExe_Click()
            End If
        End If
    End Sub

    Private Sub Check1_CheckedChanged(sender As Object, e As EventArgs) Handles Check1.CheckedChanged

    End Sub

    Private Sub CmdNext_Click(sender As Object, e As EventArgs) Handles CmdNext.Click

    End Sub

End Class
