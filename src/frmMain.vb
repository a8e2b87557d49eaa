Imports Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.Diagnostics
Imports System.Runtime.InteropServices

''' <summary>
''' Main MDI window of an SQL exercise tool: it opens or creates an Access database, runs typed SQL
''' against it, and switches between free SQL entry, exercise (test) mode, question authoring and
''' question editing. The current mode is held in the Checked state of the mnuEnsyu, mnuMondai and
''' mnuMondaiEdit menu items, and mnuMode turns that state into captions and enabled menus, so a
''' handler that changes a check must call it to refresh the window. Questions, answers and the
''' current index MonN live in shared variables declared outside this class; getMondaiFile fills
''' them from an '@'-separated exercise file and saveMondai writes them back. Finishing a test
''' scores each question through Hantei, then shows the result or saves it as text, CSV and a
''' score-database row.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Late-bound COM object; it is only set by the parameterless mnuHelpContents_Click.
    ''' </summary>
    Dim objInetExp As Object
    ''' <summary>
    ''' True once a database has been connected through the file menu or an exercise file;
    ''' mnuTable_Click and mnuFileNew_Click check it, and mnuFileClose_Click clears it.
    ''' </summary>
    Dim dbOpen As Boolean
    Dim sfc As Integer
    ''' <summary>
    ''' True only while question editing is starting or running; getMondaiFile reads it to decide
    ''' whether to copy the loaded answers into the working answer arrays.
    ''' </summary>
    Dim editMode As Boolean

    ''' <summary>
    ''' Sets the startup state of the open-database flag and the sfc counter.
    ''' </summary>
    Private Sub MDIForm_Load()
        ' Initialize variables.
        dbOpen = False
        sfc = 1
    End Sub

    ''' <summary>
    ''' Closes and disposes every MDI child window.
    ''' </summary>
    Private Sub MDIForm_Unload(Cancel As Integer)
        ' Loop through all forms
        For Each cform As Form In Me.MdiChildren
            cform.Close()
            cform.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' "SQL" shows only the SQL entry panel; "TEST" and "MAKE TEST" show the question panel, and
    ''' "MAKE TEST" also switches the finish button to the save caption and clears the question
    ''' text. Any other value changes nothing.
    ''' </summary>
    Private Sub setMode(ByVal mode As String)
        If mode = "SQL" Then '　SQL入力モード　（問題作成・演習以外）
            PicEnsyu.Visible = False
            ToolStripStatusLabel2.Text = ""
            PicSQL.Visible = True
        End If
        If mode = "TEST" Or mode = "MAKE TEST" Then　'　演習・問題作成　SQL入力モードでない
            If mode = "MAKE TEST" Then
                CmdSyuryo.Text = "終了・保存"
                TbMondai.Text = ""
            End If
            PicEnsyu.Visible = True    '問題文枠
        End If
    End Sub

    ''' <summary>
    ''' Toggles exercise mode. When the menu is unchecked it loads an exercise file; when it is
    ''' checked it asks whether to finish, and a Yes answer scores the answers and records the
    ''' result.
    ''' </summary>
    Public Sub mnuEnsyu_Click()
        If mnuEnsyu.Checked = False Then
            ' If loading fails, the check stays off and mnuMode restores the plain SQL menu
            ' layout.
            If Not getMondaiFile("TEST") Then
                mnuEnsyu.Checked = False
                mnuMode()
                Exit Sub
            End If
            mnuEnsyu.Checked = True
            mnuMode()
        Else
            Dim res As DialogResult
            ' The default button is Cancel (Button3), so pressing Enter returns to the exercise
            ' instead of ending it.
            res = MessageBox.Show("終了して採点しますか（『いいえ』を選ぶと採点せずに演習モードを終了します。『キャンセル』を選ぶと、演習に戻ります。）", _
                               "確認", _
                               MessageBoxButtons.YesNoCancel, _
                               MessageBoxIcon.Exclamation, _
                               MessageBoxDefaultButton.Button3)
            If res = DialogResult.No Then
                ' Quitting without scoring needs a second OK. If that confirmation is cancelled,
                ' the check stays on and exercise mode continues.
                If MessageBox.Show("本当に終了していいですか（保存しないで終了すると元に戻すことはできません）", "確認", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                    PicEnsyu.Visible = False
                    editMode = False
                    mnuEnsyu.Checked = False
                    mnuMode()
                    ToolStripStatusLabel2.Text = ""
                Else
                    mnuEnsyu.Checked = True
                End If
            ElseIf res = DialogResult.Cancel Then
                mnuEnsyu.Checked = True
            Else
                ' The candidate number must be read before fSQLInit, because fSQLInit clears TbNo
                ' and also resets MonN to 1.
                KenteiName = TbNo.Text
                fSQLInit()
                Dim fNum As Integer
                PicEnsyu.Visible = False
                ' Kekkatmp fills Kekkaprint (report text) and Kekkaprint2 (CSV row) from the
                ' current answers; both branches below use them.
                Kekkatmp()
                ' An exercise file with no password only shows the report in a new document
                ' window. A password-protected one writes the result files and a database row.
                If KPass = "" Then
                    Dim form As frmDocument = New frmDocument()
                    form.MdiParent = fMainForm
                    form.Show()
                    form.rtfText.Enabled = True
                    form.rtfText.Text = Kekkaprint
                Else
                    frmSaiten.ShowDialog(Me)
                    fNum = FreeFile()
                    ' The name is built from MonFile with its last three characters (the extension
                    ' letters) removed, then the candidate number, DateString without dashes and
                    ' TimeString without colons. For example, "C:\ex\t1.ze3" with candidate "12"
                    ' gives "C:\ex\t1.12" followed by those digits and "採点.txt", so every attempt
                    ' gets its own file.
                    Dim fname As String = MonFile.Substring(0, Len(MonFile) - 3) & KenteiName & Replace(DateString, "-", "") & Replace(TimeString, ":", "") & "採点.txt"
                    ' The CSV name has no candidate or time part, so all attempts on the same
                    ' exercise and day are appended to one file, one line per attempt.
                    Dim v3score As String = MonFile.Substring(0, Len(MonFile) - 3) & Replace(DateString, "-", "") & "採点.csv"
                    ' Binary mode with FilePut writes the string's characters with no added line
                    ' break.
                    FileOpen(fNum, fname, OpenMode.Binary)
                    FilePut(fNum, Kekkaprint)
                    FileClose(fNum)
                    Dim num As Integer = FreeFile()
                    FileOpen(num, v3score, OpenMode.Append)
                    PrintLine(num, Kekkaprint2)
                    FileClose(num)

                    ' Any failure while building or running the insert jumps to ERR_ACC, which
                    ' shows the error number and then carries on with the display step.
                    On Error GoTo ERR_ACC
                    Dim scoreSQL As String = KekkaSQL2()
                    If DbCn.State = ADODB.ObjectStateEnum.adStateOpen Then DbCn.Close()
                    ' The score database is expected to be in the same folder as the database
                    ' shown in the status bar.
                    DbCn.Open("PROVIDER=Microsoft.Ace.OLEDB.12.0;Data Source=" & System.IO.Path.GetDirectoryName(ToolStripStatusLabel1.Text) & "\" & "zenSQLscore.accdb" & ";Jet OLEDB:Database Password=<DB_PASSWORD>;")
                    DbCn.Execute(scoreSQL)
                    DbCn.Close()

' This point is also reached with no error, which is why the message depends on Err.Number being
' non-zero.
ERR_ACC:
                    If Err.Number <> 0 Then MsgBox("エラー番号=" & Err.Number & vbCr & Err.Description, vbExclamation)
                    ' When CSaiten is True the report is not shown again; otherwise it is put in
                    ' the default frmDocument instance.
                    If CSaiten = True Then
                    Else
                        frmDocument.Show()
                        frmDocument.rtfText.Text = Kekkaprint
                    End If

                End If
                mnuEnsyu.Checked = False
                mnuMode()
                ToolStripStatusLabel2.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles question authoring. The first click needs an open database, clears the question
    ''' arrays and switches to authoring. A later click asks to save (Yes), quit (No) or continue
    ''' (Cancel).
    ''' </summary>
    Public Sub mnuMondai_Click()
        If mnuMondai.Checked = False Then '問題作成モード初回
            ' The status-bar path is the marker of an open database here, not dbOpen.
            If ToolStripStatusLabel1.Text = "" Then
                MsgBox("データベースが開かれていません", MsgBoxStyle.Exclamation)
                fSQLInit()
                Exit Sub
            Else
                mnuMondai.Checked = True
                ToolStripStatusLabel2.Text = "問題作成モード"
                mnuMode()
                LbNo.Text = "パスワード"
                MonFile = ""
                MonDBfile = ""
                mnuEnsyu.Enabled = False
                TbMondai.ReadOnly = False
                MondaiInit()
                sfc = 1
                setMode("MAKE TEST")
                ' Called only to set the finish button's caption for the mode that is now checked.
                mnuViewSQL_Click()
                Exit Sub
            End If
        End If
        Dim res As DialogResult
        res = MessageBox.Show("問題作成を終了して保存しますか（『いいえ』を選ぶと問題作成モードを終了します）", _
                           "確認", _
                           MessageBoxButtons.YesNoCancel, _
                           MessageBoxIcon.Exclamation, _
                           MessageBoxDefaultButton.Button3)
        If res = DialogResult.Cancel Then
            mnuMondai.Checked = True
        ElseIf res = DialogResult.No Then
            PicEnsyu.Visible = False
            mnuMondai.Checked = False
            mnuMode()
            ToolStripStatusLabel2.Text = ""
        Else
            ' If the save dialog is cancelled or given no name, the mode stays checked, so the
            ' author can keep working.
            If Not saveMondai() Then
                mnuMondai.Checked = True
            Else
                mnuMondai.Checked = False
                mnuMode()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Priority order is authoring, then exercise, then editing, then no mode. Only one branch
    ''' runs, so if two checks were set at once, the earlier one wins. The active mode keeps its own
    ''' menu enabled and disables the others.
    ''' </summary>
    Private Sub mnuMode()
        LbNo.Text = "受検番号"
        If mnuMondai.Checked = True Then
            LabelMsg.Visible = True
            Check1.Visible = True
            LbNo.Text = "パスワード"
            mnuMondai.Enabled = True
            mnuEnsyu.Enabled = False
            mnuMondaiEdit.Enabled = False
        ElseIf mnuEnsyu.Checked = True Then
            Check1.Visible = False
            LabelMsg.Visible = False
            ' The status text gains the test-mode suffix when VTable is non-empty. frmMain_Closing
            ' compares against this exact combined text.
            ToolStripStatusLabel2.Text = "演習モード" & IIf(VTable <> "", "（検定モード）", "")
            mnuMondai.Enabled = False
            mnuEnsyu.Enabled = True
            mnuMondaiEdit.Enabled = False
        ElseIf mnuMondaiEdit.Checked = True Then
            LabelMsg.Visible = True
            Check1.Visible = True
            ToolStripStatusLabel2.Text = "問題編集モード"
            LbNo.Text = "パスワード"
            mnuMondai.Enabled = False
            mnuEnsyu.Enabled = False
            mnuMondaiEdit.Enabled = True
        Else
            ToolStripStatusLabel2.Text = ""
            LabelMsg.Visible = False
            Check1.Visible = False
            mnuMondai.Enabled = True
            mnuEnsyu.Enabled = True
            mnuMondaiEdit.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes the current question set to a .ze3 file chosen by the user and leaves every mode
    ''' unchecked on success. It returns False when the dialog is cancelled or the name is empty, so
    ''' callers keep the mode active.
    ''' </summary>
    Private Function saveMondai() As Boolean
        ' The full path of the open database is stored. getMondaiFile later keeps only its file
        ' name and looks for it beside the exercise file, so the database must be kept in the same
        ' folder.
        MonDBfile = sFile
        Dim sd As SaveFileDialog = New SaveFileDialog()
        With sd
            .FileName = ""
            .Title = "演習ファイル"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .FilterIndex = 2
            .Filter = "ZenSQL演習ファイルver3形式(*.ze3)|*.ze3"
        End With
        sd.InitialDirectory = My.Application.Info.DirectoryPath
        '[保存]ボタンがクリックされたら、選択されたファイルを保存する
        If sd.ShowDialog() = DialogResult.OK Then
            If Len(sd.FileName) <> 0 Then
                MonFile = sd.FileName
            Else
                MsgBox("ファイル名がありません", MsgBoxStyle.Exclamation)
                Return False
            End If

            ' With Check1 set, the file is marked as a test (VTable "*"). A non-empty password
            ' also sets KaitouV, which hides the model answers in the score report (see Kekkatmp).
            If Check1.Checked Then
                If TbNo.Text = "" Then
                    VTable = "*"
                    KaitouV = ""
                Else
                    VTable = "*"
                    KaitouV = "*"
                End If
            Else
                VTable = ""
                KaitouV = ""
            End If

            KPass = TbNo.Text

            ' fSQLInit clears TbNo, so the password has to be copied into KPass first, as the line
            ' above does.
            fSQLInit()
            MonTemp = ""
            ' Field order: database, VTable, KaitouV, KPass, then for each of the 10 questions
            ' answer result, answer SQL and question text. That is 34 fields plus an empty one
            ' after the final '@', or 35 parts after Split. getMondaiFile reads them back in
            ' exactly this order.
            MonTemp = MonDBFile & "@"
            MonTemp = MonTemp & VTable & "@"
            MonTemp = MonTemp & KaitouV & "@"
            MonTemp = MonTemp & KPass & "@"
            For i As Integer = 1 To 10
                MonTemp = MonTemp & Kaitou(i) & "@"
                MonTemp = MonTemp & SQLAn(i) & "@"
                MonTemp = MonTemp & Mondai(i) & "@"
            Next
            ' getMondaiFile reads the file back through Fukugou using the same key argument; both
            ' values must match.
            Angou(MonFile, &HAAAA, MonTemp)
            PicEnsyu.Visible = False
            mnuEnsyu.Checked = False
            mnuMondai.Checked = False
            editMode = False
            ToolStripStatusLabel2.Text = ""
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Closes all MDI children, then reconnects to the current database with the table-display flag
    ''' set, which redraws the table windows.
    ''' </summary>
    Private Sub mnuTable_Click()    'テーブルの表示
        Dim forms() As Form = Me.MdiChildren
        If dbOpen Then
            For Each cform As Form In forms
                cform.Close()
                cform.Dispose()
            Next
            DbCon(sFile, True)
        Else
            MsgBox("データベースが開かれていません", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub mnuViewSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuViewSQL.Click 'SQL実行ウインドウの表示
        mnuViewSQL_Click()
    End Sub

    ''' <summary>
    ''' Only sets the finish button's caption (and the number label in exercise mode) for whichever
    ''' mode is checked. Nothing changes when no mode is checked.
    ''' </summary>
    Private Sub mnuViewSQL_Click() 'SQL実行ウインドウの表示
        If mnuMondai.Checked Then
            CmdSyuryo.Text = "終了・保存"
        End If
        If mnuEnsyu.Checked Then
            LbNo.Text = "受検番号"
            CmdSyuryo.Text = "終了・採点"
        End If

    End Sub

    ''' <summary>
    ''' Dispatches toolbar buttons by their late-bound key. With On Error Resume Next, a missing key
    ''' or a failing handler is ignored.
    ''' </summary>
    Private Sub ToolStrip1_ButtonClick(ByVal Button As Object) 'ツールバー用
        On Error Resume Next
        Select Case Button.key
            Case "開く" : mnuFileOpen_Click()
            Case "印刷" : mnuFilePrint_Click()
            Case "切り取り" : mnuEditCut_Click()
            Case "コピー" : mnuEditCopy_Click()
            Case "貼り付け" : mnuEditPaste_Click()
            Case "演習"
        End Select
    End Sub

    Private Sub mnuHelpAbout_Click()
    End Sub

    ''' <summary>
    ''' Opens a late-bound Internet Explorer window and spins until it stops reporting Busy before
    ''' showing it.
    ''' </summary>
    Private Sub mnuHelpContents_Click()
        Dim strTempBrowser As String

        'CreateObject() 関数を使用して InternetExplorer オブジェクトを作成します。
        objInetExp = CreateObject("InternetExplorer.application")
        'オブジェクトのプロパティを設定します。 
        objInetExp.FullScreen = False       'フルスクリーンモード
        objInetExp.Toolbar = True           'ツールバー
        objInetExp.MenuBar = False          'メニューバー

        strTempBrowser = System.Reflection.Assembly.GetExecutingAssembly().Location

        'Internet Explorer の処理が終わるまで待機します。
        While objInetExp.Busy
        End While
        'Internet Explorer を表示します。
        objInetExp.Visible = True
    End Sub

    ''' <summary>
    ''' The menu check and the bar's visibility are kept equal by flipping the check first and
    ''' copying it.
    ''' </summary>
    Private Sub mnuViewStatusBar_Click()
        mnuViewStatusBar.Checked = Not mnuViewStatusBar.Checked '状態を反転させる
        'ステータスバーの表示を変える
        sbStatusBar.Visible = mnuViewStatusBar.Checked
    End Sub

    Private Sub mnuViewToolbar_Click()
        mnuViewToolbar.Checked = Not mnuViewToolbar.Checked '状態を反転させる
        'ツールバーの表示を変える
        ToolStrip1.Visible = mnuViewToolbar.Checked
    End Sub

    ''' <summary>
    ''' The paste, copy and cut items send the matching Ctrl key combination to the focused control
    ''' instead of using the clipboard directly. Errors from SendKeys are ignored.
    ''' </summary>
    Private Sub mnuEditPaste_Click()
        On Error Resume Next
        SendKeys.SendWait("^V")
    End Sub

    Private Sub mnuEditCopy_Click()
        On Error Resume Next
        SendKeys.SendWait("^C")
    End Sub

    Private Sub mnuEditCut_Click()
        On Error Resume Next
        SendKeys.SendWait("^X")
    End Sub

    Private Sub mnuFileExit_Click()
        End
    End Sub

    ''' <summary>
    ''' Does nothing beyond the empty active-form check.
    ''' </summary>
    Private Sub mnuFilePrint_Click()
        On Error Resume Next
        If Form.ActiveForm Is Nothing Then
            'MDIフォームが表示されていない時は何もしない
        End If
    End Sub

    ''' <summary>
    ''' Resets the database state. With On Error Resume Next, table windows or the result window
    ''' that are missing or already closed do not stop the rest of the reset.
    ''' </summary>
    Private Sub mnuFileClose_Click() 'データベースを閉じる
        On Error Resume Next
        dbOpen = False
        ToolStripStatusLabel1.Text = ""
        'テーブルを閉じる
        For i As Integer = 0 To TableCount - 1
            f(i).Close()
        Next
        fKekka.Close()
        'データベースを閉じる
        sFile = ""
        PicSQL.Visible = False
        TbSQL.Text = ""
        ' Refreshes the finish button's caption for whatever mode is still checked.
        mnuViewSQL_Click()
    End Sub

    Private Sub mnuFileOpen_Click() 'データベースを開く
        ' Only one database may be open, so the status-bar path must be cleared (File > Close)
        ' first.
        If ToolStripStatusLabel1.Text <> "" Then
            MsgBox("データベースを閉じて下さい", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        Dim opd As OpenFileDialog = New OpenFileDialog()
        With opd
            .FileName = ""
            .InitialDirectory = My.Application.Info.DirectoryPath
            .Title = "データベースを開く"
            .FilterIndex = 1   'ファイルフィルタインデックス
            .Filter = "アクセスデータベースファイル(*.accdb)|*.accdb|アクセス2003データベースファイル(*.mdb)|*.mdb"
        End With

        If opd.ShowDialog() = DialogResult.OK Then
            If Len(opd.FileName) = 0 Then
                Exit Sub
            End If
            sFile = opd.FileName

            If sFile <> "" Then
                ' DbCon returns an empty string on failure, in which case the open flag, status
                ' bar and mode are left unchanged.
                If DbCon(sFile, True) <> "" Then
                    dbOpen = True
                    mnuViewSQL_Click()
                    ToolStripStatusLabel1.Text = sFile
                    setMode("SQL")
                End If
            Else
                MsgBox("ファイルがありません", MsgBoxStyle.Exclamation)
            End If
        Else
            '「キャンセル」ボタンがクリックされた時の処理
            MsgBox("データベースを開くのをキャンセルしました", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Creates a new database file through NewDB, then connects to it and shows the SQL panel.
    ''' </summary>
    Private Sub mnuFileNew_Click()
        If dbOpen Then
            MsgBox("データベースを閉じてください", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim sd As SaveFileDialog = New SaveFileDialog()
        With sd
            .Title = "データベースを作成する"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .FilterIndex = 1
            .Filter = "アクセスデータベースファイル(*.accdb)|*.accdb|アクセス2003データベースファイル(*.mdb)|*.mdb"
        End With
        '[保存]ボタンがクリックされたら、選択されたファイルを保存する
        If sd.ShowDialog() = DialogResult.OK Then
            sFile = sd.FileName
            NewDB(sFile)
            DbCon(sFile, True)
            PicSQL.Visible = True
            ToolStripStatusLabel1.Text = sFile
            dbOpen = True
        End If
    End Sub

    Private Sub Timer1_Timer()
    End Sub

    ''' <summary>
    ''' Resets both mode checks, MonN back to 1 and the three text boxes, and re-enables the mode
    ''' menus. It does not call mnuMode, so callers that need the menu layout refreshed call it
    ''' themselves.
    ''' </summary>
    Private Sub fSQLInit()
        mnuEnsyu.Checked = False
        mnuMondai.Checked = False
        MonN = 1
        TbSQL.Text = ""
        TbMondai.Text = ""
        TbNo.Text = ""
        With frmSQL
        End With
        mnuMondai.Enabled = True
        mnuEnsyu.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds two outputs in step: Kekkaprint, a readable report, and Kekkaprint2, one CSV line of
    ''' quoted fields (date, candidate, then a result and the answer SQL for each scored question).
    ''' </summary>
    Sub Kekkatmp() 'ここで採点して結果テキストを作る
        Dim dQ As String = """"
        '表の作成
        Kekkaprint = "　" & DateString & " " & TimeString &
            vbCrLf & "演習結果　　受検番号" & KenteiName & vbCrLf & vbCrLf
        Kekkaprint2 = dQ & "日付" & dQ & "," & dQ & DateString & " " & TimeString & dQ & "," & dQ & "受検番号" & dQ & "," & dQ & KenteiName & dQ & ","
        For i As Integer = 1 To 10
            ' Only questions whose stored answer (Kaitoua) is non-empty are scored. Empty slots
            ' add nothing to either output, so the CSV column count varies with the number of
            ' questions in the file.
            If Kaitoua(i) <> "" Then
                If Hantei(Kaitou(i), SQLAn(i), Kaitoua(i), SQLRei(i), ToolStripStatusLabel1.Text) Then
                    Kekkaprint = Kekkaprint & "問題" & i & " ○正解" & vbCrLf
                    Kekkaprint = Kekkaprint & " ********************【答　案】********************" & vbCrLf & SQLAn(i) & vbCrLf & vbCrLf
                    Kekkaprint2 = Kekkaprint2 & dQ & "問題" & i & dQ & "," & dQ & "○" & dQ & ","
                Else
                    Kekkaprint = Kekkaprint & "問題" & i & " ×不正解" & vbCrLf
                    Kekkaprint = Kekkaprint & " ********************【答　案】********************" & vbCrLf & SQLAn(i) & vbCrLf
                    Kekkaprint2 = Kekkaprint2 & dQ & "問題" & i & dQ & "," & dQ & "×" & dQ & ","
                    ' The model answer is added only when KaitouV is empty, that is, when the file
                    ' was saved without a test password.
                    If KaitouV = "" Then
                        Kekkaprint = Kekkaprint & " -------------------＜解答例＞-----------------" & vbCrLf & SQLRei(i) & vbCrLf & vbCrLf
                    Else
                        Kekkaprint = Kekkaprint & vbCrLf & vbCrLf
                    End If
                End If
                ' Line breaks in the answer are turned into spaces so the whole attempt stays on
                ' one CSV line.
                Kekkaprint2 = Kekkaprint2 & dQ & Replace(SQLAn(i), vbCrLf, " ") & dQ & ","
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Builds one INSERT for the score table: candidate, timestamp and exercise file name, then 1
    ''' or 0 for each of the 10 questions, then the 10 answer texts, giving 23 values for 23
    ''' columns. Unlike Kekkatmp, it runs Hantei on all 10 questions, including empty ones.
    ''' </summary>
    Public Function KekkaSQL2() As String    '採点SQLの作成2
        Dim scoreSQL As String
        scoreSQL = "insert into score(Num,test_date,test_name,Q1,Q2,Q3,Q4,Q5,Q6,Q7,Q8,Q9,Q10,A1,A2,A3,A4,A5,A6,A7,A8,A9,A10) values("
        ' Single quotes in text values are doubled so they stay inside the SQL string literals.
        scoreSQL = scoreSQL & "'" & Replace(KenteiName, "'", "''") & "','" & DateString & " " & TimeString & "','" & Replace(Path.GetFileName(MonFile), "'", "''") & "',"
        For i As Integer = 1 To 10
            If Hantei(Kaitou(i), SQLAn(i), Kaitoua(i), SQLRei(i), ToolStripStatusLabel1.Text) Then
                scoreSQL = scoreSQL & "1,"
            Else
                scoreSQL = scoreSQL & "0,"
            End If
        Next i
        For i As Integer = 1 To 10
            scoreSQL = scoreSQL & "'" & Replace(SQLAn(i), "'", "''") & "',"
        Next i
        ' The loops leave a trailing comma. Dropping the last character and adding ")" closes the
        ' values list.
        KekkaSQL2 = scoreSQL.Substring(0, Len(scoreSQL) - 1) & ")"
    End Function

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        mnuFileOpen_Click()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CmdNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdNext.Click
        CmdNext_Click()
    End Sub

    Private Sub TbSQL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TbSQL.TextChanged
        If TbSQL.Text = "" Then
            lblPlaceholder.Visible = True
        Else
            lblPlaceholder.Visible = False
        End If
    End Sub

    Private Sub frmMain_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the text boxes filling the width left over by their buttons; the constants are
        ' margins.
        TbSQL.Width = Me.Width - (CmdSQLExe.Width + CmdSQLClr.Width + 10) - 15
        TbMondai.Width = Me.Width - (CmdTouroku.Width + CmdSyuryo.Width + CmdNext.Width + CmdPrv.Width + 20) - 15
    End Sub

    ''' <summary>
    ''' Chooses what to do from the first letter of the SQL, in lower case. "s" runs a query and
    ''' shows its result, u/c/d/i run a statement, and "&gt;" stores the text as the current answer
    ''' without running it. Kekka is set to a non-empty value after an accepted run, which
    ''' CmdTouroku requires.
    ''' </summary>
    Private Sub CmdSQLExe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSQLExe.Click
        strSQL = TbSQL.Text
        If ToolStripStatusLabel1.Text <> "" Then
            ' Text starting with a space or a line break falls into Case Else and is rejected.
            Select Case Strings.Left(LCase(strSQL), 1)
                Case Is = "s"
                    Kekka = KekkaSQL(ToolStripStatusLabel1.Text, strSQL)   '採点・SQL文実行
                    ' The result table is shown only when KekkaSQL did not return the string
                    ' "error".
                    If Kekka <> "error" Then KekkaTbShow(ToolStripStatusLabel1.Text, strSQL)  'テーブルの表示
                Case Is = "u"
                    ActiveSQLExe(ToolStripStatusLabel1.Text, strSQL)
                    Kekka = strSQL
                Case Is = "c"
                    ActiveSQLExe(ToolStripStatusLabel1.Text, strSQL)
                    Kekka = strSQL
                Case Is = "d"
                    ActiveSQLExe(ToolStripStatusLabel1.Text, strSQL)
                    Kekka = strSQL
                Case Is = "i"
                    ActiveSQLExe(ToolStripStatusLabel1.Text, strSQL)
                    Kekka = strSQL
                Case Is = ">"
                    Kekka = strSQL
                    SQLAn(MonN) = strSQL
                    MsgBox("実行しました", MsgBoxStyle.Information)
                Case Is = ""
                    Kekka = ""
                    MsgBox("SQL文を入力してから実行してください。", MsgBoxStyle.Exclamation)
                Case Else
                    Kekka = ""
                    MsgBox("対応していない文法です", MsgBoxStyle.Exclamation)
            End Select
        Else
            MsgBox("データベースが開かれていません", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub CmdSQLClr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSQLClr.Click
        TbSQL.Text = "" 'SQLのクリア
    End Sub

    Private Sub mnuWindowCascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowCascade.Click
        LayoutMdi(System.Windows.Forms.MdiLayout.Cascade)
    End Sub

    Private Sub mnuWindowTileVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTileVertical.Click
        LayoutMdi(System.Windows.Forms.MdiLayout.TileVertical)
    End Sub

    Private Sub mnuWindowTileHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWindowTileHorizontal.Click
        LayoutMdi(System.Windows.Forms.MdiLayout.TileHorizontal)
    End Sub

    Private Sub mnuFileClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileClose.Click
        mnuFileClose_Click()
    End Sub

    Private Sub mnuEnsyu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEnsyu.Click
        mnuEnsyu_Click()
    End Sub

    ''' <summary>
    ''' Moves to the next question, up to 10, and loads its text and saved answer. At 10, MonN is
    ''' unchanged, but the registered mark can still be added to the label.
    ''' </summary>
    Private Sub CmdNext_Click()
        CmdNext.Enabled = False  '次の問題
        If MonN < 10 Then
            MonN += 1
            strSQL = "" ' SQL文を格納
            Kekka = "" 'SQLの実行結果を格納
            TbMondai.Text = Mondai(MonN)
            LbMonNo.Text = MonN
            TbSQL.Text = SQLAn(MonN)
        End If
        ' A question with a stored result is labelled as registered.
        If Kaitou(MonN) <> "" Then
            LbMonNo.Text = MonN & "登録済"
        End If
        CmdNext.Enabled = True

    End Sub

    ''' <summary>
    ''' The mirror of CmdNext_Click, stopping at question 1.
    ''' </summary>
    Private Sub CmdPrv_Click()
        CmdPrv.Enabled = False  '前の問題
            If MonN > 1 Then
                MonN -= 1
                strSQL = "" ' SQL文を格納
                Kekka = "" 'SQLの実行結果を格納
                TbMondai.Text = Mondai(MonN)
                LbMonNo.Text = MonN
                TbSQL.Text = SQLAn(MonN)
            End If
            If Kaitou(MonN) <> "" Then
                LbMonNo.Text = MonN & "登録済"
            End If
            CmdPrv.Enabled = True
    End Sub

    Private Sub CmdPrv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPrv.Click
        CmdPrv_Click()
    End Sub

    ''' <summary>
    ''' Saves the question text, the last run's result and its SQL into slot MonN. Kekka is then
    ''' cleared, so each registration needs a fresh run through CmdSQLExe.
    ''' </summary>
    Private Sub CmdTouroku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdTouroku.Click
        If Kekka = "" Then
            MsgBox("SQLを実行してから押してください", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Mondai(MonN) = TbMondai.Text
        Kaitou(MonN) = Kekka
        SQLAn(MonN) = strSQL
        MsgBox("問題" & MonN & "に登録がされました", MsgBoxStyle.Information)
        LbMonNo.Text = MonN & "登録済"
        Kekka = ""
    End Sub

    ''' <summary>
    ''' The finish button goes to the end-of-mode handler for whichever mode is checked. Each
    ''' handler shows its own confirmation.
    ''' </summary>
    Private Sub CmdSyuryo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdSyuryo.Click
        If fMainForm.mnuEnsyu.Checked Then
            mnuEnsyu_Click()
        End If
        If fMainForm.mnuMondai.Checked Then
            mnuMondai_Click()
        End If
        If fMainForm.mnuMondaiEdit.Checked Then
            mnuMondaiEdit_Click()
        End If
    End Sub

    Private Sub mnuMondai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMondai.Click
        mnuMondai_Click()
    End Sub

    Private Sub mnuTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTable.Click
        mnuTable_Click()
    End Sub

    Private Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        mnuFileNew_Click()
    End Sub

    Private Sub mnuEditCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCut.Click
        mnuEditCut_Click()
    End Sub

    Private Sub mnuEditPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditPaste.Click
        mnuEditPaste_Click()
    End Sub

    Private Sub mnuEditCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEditCopy.Click
        mnuEditCopy_Click()
    End Sub

    Private Sub 印刷PToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 印刷PToolStripMenuItem.Click

    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If developFlag = True Then
            mnuMondaiEdit.Visible = True
        End If
    End Sub

    Private Sub mnuMondaiEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMondaiEdit.Click
        mnuMondaiEdit_Click()
    End Sub

    ''' <summary>
    ''' Toggles question editing. The first click loads an existing exercise file; a later click
    ''' asks to save, quit or continue, as in authoring mode.
    ''' </summary>
    Private Sub mnuMondaiEdit_Click()
        If mnuMondaiEdit.Checked = False Then '問題編集モード初回
            ' This must be set before getMondaiFile, which uses it to copy the loaded answers into
            ' the editable arrays.
            editMode = True
            If getMondaiFile("EDIT") Then
                mnuMondaiEdit.Checked = True
                mnuMode()
                TbMondai.ReadOnly = False
            Else
                editMode = False
            End If
            Exit Sub
        End If
        Dim res As DialogResult
        res = MessageBox.Show("問題編集を終了して保存しますか（『いいえ』を選ぶと問題編集モードを終了します）", _
                           "確認", _
                           MessageBoxButtons.YesNoCancel, _
                           MessageBoxIcon.Exclamation, _
                           MessageBoxDefaultButton.Button3)
        If res = DialogResult.No Then
            If MessageBox.Show("本当に終了していいですか（保存しないで終了すると元に戻すことはできません）", "確認", MessageBoxButtons.OKCancel) = DialogResult.OK Then
                mnuMondaiEdit.Checked = False
                PicEnsyu.Visible = False
                mnuMode()
                ToolStripStatusLabel2.Text = ""
                ' Unlike the other exits, this also clears the database path from the status bar.
                ToolStripStatusLabel1.Text = ""
                editMode = False
            Else
                mnuMondaiEdit.Checked = True
            End If
        ElseIf res = DialogResult.Cancel Then
            mnuMondaiEdit.Checked = True
        Else
            If Not saveMondai() Then
                mnuMondaiEdit.Checked = True
            Else
                mnuMondaiEdit.Checked = False
                mnuMode()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closes any open database, lets the user pick an exercise file, decodes it, connects to the
    ''' database named inside it, and fills the question arrays. It returns False, with the UI
    ''' reset, if the dialog is cancelled, the name is empty or the connection fails.
    ''' </summary>
    Private Function getMondaiFile(ByVal mode As String) As Boolean
        Dim checkFlag As Boolean = True
        Dim fNum As Integer
        Dim dbName As String
        mnuFileClose_Click()
        MonFile = ""
        MonDBfile = ""
        MondaiInit()
        Dim opd As OpenFileDialog = New OpenFileDialog()
        With opd
            .FileName = ""
            .Title = "演習ファイル"
            .FilterIndex = 1   'ファイルフィルタインデックス
            .InitialDirectory = My.Application.Info.DirectoryPath

            .Filter = "ZenSQL演習ファイルver3形式(*.ze3)|*.ze3|ZenSQL演習ファイルver2形式(*.ze2)|*.ze2"
        End With

        If opd.ShowDialog() = DialogResult.OK Then
            If Len(opd.FileName) = 0 Then
                MsgBox("ファイルがありません", MsgBoxStyle.Exclamation)
                fSQLInit()
                Return False
            Else
                MonFile = opd.FileName
            End If

            ' The decoded text is split on '@' in the field order written by saveMondai. Index 0
            ' is the database file name and index 1 is the test flag.
            MonTemp = Fukugou(MonFile, &HAAAA)
            PicSQL.Visible = True
            fNum = 0
            Dim MonSplit() As String = Split(MonTemp, "@")
            MonDBfile = Path.GetFileName(MonSplit(fNum))
            ' Only the file name stored in the exercise is used; the database is looked up in the
            ' folder of the exercise file.
            sFile = Path.GetDirectoryName(MonFile) & "\" & MonDBfile
            fNum += 1
            VTable = MonSplit(fNum)
            ' In test mode with a test-flagged file, DbCon is told not to display the tables.
            If mode = "TEST" And VTable <> "" Then
                MsgBox("検定モードです。テーブルを表示しません", MsgBoxStyle.Information)
                checkFlag = False
            End If
            dbName = DbCon(sFile, checkFlag)
            If dbName <> "" Then
                ToolStripStatusLabel1.Text = dbName
                PicEnsyu.Visible = True
                TbMondai.ReadOnly = True
                dbOpen = True
                mnuViewSQL_Click()
            Else
                PicEnsyu.Visible = False
                PicSQL.Visible = False
                TbSQL.Text = ""
                MondaiInit()
                fSQLInit()
                mnuMondai.Checked = False
                mnuEnsyu.Checked = False
                ToolStripStatusLabel2.Text = ""
                ToolStripStatusLabel1.Text = ""
                Return False
            End If
            fNum += 1
            KaitouV = MonSplit(fNum)
            fNum += 1
            KPass = MonSplit(fNum)
            ' Questions take three consecutive parts each, starting at index 4. For example,
            ' question 2 reads parts 7, 8 and 9.
            For i As Integer = 1 To 10
                fNum += 1
                Kaitoua(i) = MonSplit(fNum)
                fNum += 1
                SQLRei(i) = MonSplit(fNum)
                fNum += 1
                Mondai(i) = MonSplit(fNum)
            Next i
            ' When editing, empty working slots take the loaded answers, so saving again keeps
            ' questions that were not re-registered.
            If editMode = True Then
                For i As Integer = 1 To 10
                    If Kaitou(i) = "" Then Kaitou(i) = Kaitoua(i)
                    If SQLAn(i) = "" Then SQLAn(i) = SQLRei(i)
                Next
            End If

        Else
            MsgBox("検定をキャンセルしました", MsgBoxStyle.Information)
            Return False
        End If
        mnuMondai.Enabled = False
        LabelMsg.Visible = False
        sfc = 1
        ' Shows the question at MonN, which fSQLInit or the other resets set back to 1.
        If PicEnsyu.Visible = True Then
            TbMondai.Text = Mondai(MonN)
            LbMonNo.Text = MonN
        End If
        mnuViewSQL_Click()
        Return True
    End Function

    ''' <summary>
    ''' Decodes a chosen result file with the same key argument used for exercise files and shows
    ''' the text in a new document window. FilterIndex 2 preselects the CSV filter.
    ''' </summary>
    Private Sub mnuAngoSaiten_Click(sender As Object, e As EventArgs) Handles mnuAngoSaiten.Click
        Dim opd As OpenFileDialog = New OpenFileDialog()
        Dim FujiV As String = ""
        With opd
            .FileName = ""
            .Title = "採点ファイル（暗号化）"
            .InitialDirectory = My.Application.Info.DirectoryPath
            .FilterIndex = 2

            .Filter = "ZenSQL採点ファイルver3形式(*.tze3)|*.tze3|ZenSQL採点CSVファイル(*.csv)|*.csv"
        End With
        If opd.ShowDialog() = DialogResult.OK Then
            FujiV = Fukugou(opd.FileName, &HAAAA)
            Dim form As frmDocument = New frmDocument()
            form.MdiParent = fMainForm
            form.Show()
            form.rtfText.Enabled = True
            form.rtfText.Text = FujiV
        End If
    End Sub

    ''' <summary>
    ''' Closing the main window ends the whole application, including any other open forms.
    ''' </summary>
    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Application.Exit()
    End Sub

    Private Sub mnuHelpContents_Click(sender As Object, e As EventArgs) Handles mnuHelpContents.Click
        ' Opens help.htm by its file association, resolved against the current working directory.
        System.Diagnostics.Process.Start("help.htm")
    End Sub

    Private Sub mnuHelpAbout_Click(sender As Object, e As EventArgs) Handles mnuHelpAbout.Click
        Dim form As frmAbout = New frmAbout()
        form.ShowDialog()
    End Sub

    Private Sub 終了QToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了QToolStripMenuItem.Click
        Me.Close()
        Application.Exit()
    End Sub

    ''' <summary>
    ''' Blocks closing the window while a password-protected test is running. The text must match
    ''' the status text built in mnuMode exactly.
    ''' </summary>
    Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If ToolStripStatusLabel2.Text = "演習モード（検定モード）" Then
            e.Cancel = True
        End If
    End Sub
End Class
