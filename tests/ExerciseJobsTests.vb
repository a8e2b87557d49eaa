Imports System.IO

''' <summary>
''' These tests build a question set with MakeSet and open it as a student. They check where the
''' marks go: on screen, into text and CSV files, and into the score database.
''' </summary>
Public Class ExerciseJobsTests
    ' 採点.txt is written in the ANSI code page of the Japanese locale, as on Windows.
    Private ReadOnly ShiftJIS As Text.Encoding = Text.Encoding.GetEncoding(932)

    ' Makes a set through 問題作成をする on a new database: question 1 answered by a select,
    ' question 2 by a ">" value; with a password, in 検定モード. Returns the .ze3 file.
    Private Function MakeSet(ByVal main As frmMain, ByVal password As String) As String
        main.mnuMondai.PerformClick()
        main.TbMondai.Text = "id 2 の name"
        main.TbSQL.Text = "select name from t where id = 2"
        ' The select is run before registering, so its result text becomes the model answer for
        ' question 1, as Kaitoua(1) shows in the first test.
        main.CmdSQLExe.PerformClick()
        Answer(Sub() main.CmdTouroku.PerformClick(), DialogResult.OK)
        main.CmdNext.PerformClick()
        main.TbMondai.Text = "t の行数"
        ' A text starting with > is stored as given: it becomes both the answer and the example
        ' SQL of question 2.
        main.TbSQL.Text = ">2"
        Answer(Sub() main.CmdSQLExe.PerformClick(), DialogResult.OK)
        Answer(Sub() main.CmdTouroku.PerformClick(), DialogResult.OK)
        ' TbNo carries the password here. In exam mode the same box later takes the examinee
        ' number.
        main.Check1.Checked = password <> ""
        main.TbNo.Text = password
        Dim ze3 As String = Path.Combine(Path.GetDirectoryName(main.ToolStripStatusLabel1.Text), "set.ze3")
        ' Yes confirms finishing. The save dialog then gets a .ze3 path in the folder of the
        ' database, whose path the status bar shows.
        Answer(Sub() main.CmdSyuryo.PerformClick(), DialogResult.Yes, ze3)
        Return ze3
    End Function

    ' Registers an answer to the current question as a student does.
    Private Sub Register(ByVal main As frmMain, ByVal sql As String)
        main.TbSQL.Text = sql
        Answer(Sub() main.CmdSQLExe.PerformClick(), DialogResult.OK)
        Answer(Sub() main.CmdTouroku.PerformClick(), DialogResult.OK)
    End Sub

    <Fact>
    Sub MakeQuestionsSavesASetThatTheExerciseReadsBack()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   Dim ze3 As String = MakeSet(main, "")
                   main.mnuFileClose.PerformClick()
                   ' Only the set's file is given, yet the database opens again, so the set
                   ' carries the database's path.
                   Answer(Sub() main.mnuEnsyu.PerformClick(), ze3)
                   Assert.EndsWith("x.accdb", main.ToolStripStatusLabel1.Text)
                   Assert.Equal("id 2 の name", main.TbMondai.Text)
                   Assert.Equal({"name,CRLFb,CRLF", "select name from t where id = 2", "t の行数", ">2", ">2"},
                                {Kaitoua(1), SQLRei(1), Mondai(2), Kaitoua(2), SQLRei(2)})
                   ' Only two questions were made, so question 3 comes back empty.
                   Assert.Equal("", Mondai(3))
               End Sub)
    End Sub

    <Fact>
    Sub AnExerciseWithoutAPasswordShowsTheMarks()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   Dim ze3 As String = MakeSet(main, "")
                   Answer(Sub() main.mnuEnsyu.PerformClick(), ze3)
                   Register(main, "select name from t where id = 2")
                   main.CmdNext.PerformClick()
                   ' >3 does not match the stored >2, so question 2 is marked wrong.
                   Register(main, ">3")
                   Answer(Sub() main.CmdSyuryo.PerformClick(), DialogResult.Yes)
                   ' Without a password the marks open in a document window inside the main
                   ' window, and Single expects exactly one.
                   Dim marks As String = main.MdiChildren.OfType(Of frmDocument).Single().rtfText.Text
                   Assert.Contains("問題1 ○正解", marks)
                   Assert.Contains("問題2 ×不正解", marks)
                   Assert.Contains("＜解答例＞", marks)
               End Sub)
    End Sub

    <Fact>
    Sub AnExamRecordsTheScoreAndShowsTheMarksOnTheRightPassword()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   Dim ze3 As String = MakeSet(main, "pw")
                   Dim folder As String = Path.GetDirectoryName(ze3)
                   ' The score database is copied from the test's working folder into the set's
                   ' folder. The exam records its row there.
                   File.Copy("zenSQLscore.accdb", Path.Combine(folder, "zenSQLscore.accdb"))
                   ' Exam mode announces itself with one message and opens no table window.
                   Assert.Equal({"検定モードです。テーブルを表示しません"}, Answer(Sub() main.mnuEnsyu.PerformClick(), ze3, DialogResult.OK))
                   Assert.Empty(main.MdiChildren)
                   Assert.Equal("演習モード（検定モード）", main.ToolStripStatusLabel2.Text)
                   main.TbNo.Text = "S01"
                   ' id 1 gives a rather than b, so question 1 is wrong. > 2 with a space is still
                   ' marked right against >2, as the check of the text file shows.
                   Register(main, "select name from t where id = 1")
                   main.CmdNext.PerformClick()
                   Register(main, "> 2")
                   Answer(Sub() main.CmdSyuryo.PerformClick(), DialogResult.Yes,
                          New Action(Of Form)(Sub(saiten)
                                                  CType(saiten, frmSaiten).tbPass.Text = "pw"
                                                  CType(saiten, frmSaiten).cmdPass.PerformClick()
                                              End Sub))
                   ' The text file of marks lands in the set's folder and records question 2 as
                   ' right.
                   Assert.Contains("問題2 ○正解", File.ReadAllText(Directory.GetFiles(folder, "*採点.txt").Single(), ShiftJIS))
                   Assert.StartsWith("""日付""", File.ReadAllText(Directory.GetFiles(folder, "*採点.csv").Single()))
                   Dim cn As New ADODB.Connection
                   cn.Open("Data Source=" & Path.Combine(folder, "zenSQLscore.accdb"))
                   Dim rs As ADODB.Recordset = cn.Execute("select Num, Q1, Q2, Q3, A1 from score")
                   ' The score row holds 0 or 1 for each question, with Q3 at 0 because the set
                   ' has two questions. A1 holds the SQL that the student registered.
                   Assert.Equal({"S01", "0", "1", "0", "select name from t where id = 1"}, Enumerable.Range(0, 5).Select(Function(i) rs.Fields(i).Value.ToString()))
                   cn.Close()
                   ' With the right password the marks open in a window of their own, with no MDI
                   ' parent, unlike the exercise without a password.
                   Assert.Contains("問題1 ×不正解", Application.OpenForms.OfType(Of frmDocument).Single(Function(d) d.MdiParent Is Nothing).rtfText.Text)
                   Assert.Equal("", main.ToolStripStatusLabel2.Text)
                   ' Mono's ShowDialog disables the open windows until the dialog is closed.
                   Dim xplat As Type = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI")
                   ' XplatUI is internal to Mono's Windows Forms, so IsEnabled is reached by
                   ' reflection, and this check works only with that assembly.
                   Assert.True(CBool(xplat.GetMethod("IsEnabled", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {main.Handle})))
               End Sub)
    End Sub

    <Fact>
    Sub ClosingThePasswordDialogSavesTheMarksUnseen()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   Dim ze3 As String = MakeSet(main, "pw")
                   File.Copy("zenSQLscore.accdb", Path.Combine(Path.GetDirectoryName(ze3), "zenSQLscore.accdb"))
                   Answer(Sub() main.mnuEnsyu.PerformClick(), ze3, DialogResult.OK)
                   main.TbNo.Text = "S03"
                   Register(main, "select name from t where id = 2")
                   Dim messages = Answer(Sub() main.CmdSyuryo.PerformClick(), DialogResult.Yes,
                                         New Action(Of Form)(Sub(saiten) saiten.Close()), DialogResult.OK)
                   Assert.Equal("カレントディレクトリに保存します", messages.Last())
                   ' The marks, which would name 受検番号S03, appear in no open document.
                   Assert.DoesNotContain(Application.OpenForms.OfType(Of frmDocument), Function(d) d.rtfText.Text.Contains("受検番号S03"))
               End Sub)
    End Sub

    <Fact>
    Sub AWrongPasswordIsRefusedAndTheMarksAreSavedUnseen()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   Dim ze3 As String = MakeSet(main, "pw")
                   File.Copy("zenSQLscore.accdb", Path.Combine(Path.GetDirectoryName(ze3), "zenSQLscore.accdb"))
                   Answer(Sub() main.mnuEnsyu.PerformClick(), ze3, DialogResult.OK)
                   main.TbNo.Text = "S02"
                   Register(main, "select name from t where id = 2")
                   Dim messages = Answer(Sub() main.CmdSyuryo.PerformClick(), DialogResult.Yes,
                                         New Action(Of Form)(Sub(saiten)
                                                                 CType(saiten, frmSaiten).tbPass.Text = "wrong"
                                                                 CType(saiten, frmSaiten).cmdPass.PerformClick()
                                                                 CType(saiten, frmSaiten).cmdFD.PerformClick()
                                                             End Sub), DialogResult.OK, DialogResult.OK)
                   Assert.Equal({"終了して採点しますか（『いいえ』を選ぶと採点せずに演習モードを終了します。『キャンセル』を選ぶと、演習に戻ります。）",
                                 "パスワードが違います", "カレントディレクトリに保存します"}, messages)
                   ' Even marks that are never shown add the examinee's row to the CSV file.
                   Assert.Contains("S02", File.ReadAllText(Directory.GetFiles(Path.GetDirectoryName(ze3), "*採点.csv").Single()))
               End Sub)
    End Sub

    <Fact>
    Sub EditQuestionsRewritesTheSet()
        UI.Run(Sub()
                   ' developFlag is read when the main window is made. Set only around
                   ' OpenDatabase, it leaves the menu item available after being reset, and it is
                   ' false again for later tests.
                   developFlag = True
                   Dim main As frmMain = OpenDatabase()
                   developFlag = False
                   Assert.True(main.mnuMondaiEdit.Available)
                   Dim ze3 As String = MakeSet(main, "")
                   Answer(Sub() main.mnuMondaiEdit.PerformClick(), ze3)
                   Assert.Equal("問題編集モード", main.ToolStripStatusLabel2.Text)
                   main.TbMondai.Text = "id 1 の name"
                   main.TbSQL.Text = "select name from t where id = 1"
                   main.CmdSQLExe.PerformClick()
                   Answer(Sub() main.CmdTouroku.PerformClick(), DialogResult.OK)
                   ' Cancelling the file dialog keeps the edit going.
                   Answer(Sub() main.CmdSyuryo.PerformClick(), DialogResult.Yes)
                   Assert.Equal("問題編集モード", main.ToolStripStatusLabel2.Text)
                   ' The replies are Yes, then the same .ze3 path, then Yes to one more message
                   ' box, so the set is rewritten in place.
                   Answer(Sub() main.CmdSyuryo.PerformClick(), DialogResult.Yes, ze3, DialogResult.Yes)
                   ' The assertion expects three fields per question (answer, SQL, text), so
                   ' question 1 sits at 4 to 6 and question 2 starts at 7, with its text at 9.
                   Dim saved() As String = Fukugou(ze3, &HAAAA).Split("@"c)
                   Assert.Equal({"name,CRLFa,CRLF", "select name from t where id = 1", "id 1 の name", ">2", "t の行数"},
                                {saved(4), saved(5), saved(6), saved(7), saved(9)})
               End Sub)
    End Sub

    <Fact>
    Sub MarkingRefusesAnEmptyAnswerASelectWithOtherRowsAndAnotherUpdate()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   ' The status bar holds the open database's path, which Hantei takes as its last
                   ' argument.
                   Dim db As String = main.ToolStripStatusLabel1.Text
                   ' An empty answer is marked wrong.
                   Assert.False(Hantei("", "", "name,CRLFb,CRLF", "select name from t where id = 2", db))
                   ' The results a and b differ, so the two selects do not match.
                   Assert.False(Hantei("name,CRLFa,CRLF", "select name from t where id = 1", "name,CRLFb,CRLF", "select name from t where id = 2", db))
                   ' Updates that set different values do not match, though both are valid
                   ' statements.
                   Assert.False(Hantei("update t set name = 'c'", "update t set name = 'c'", "update t set name = 'd'", "update t set name = 'd'", db))
               End Sub)
    End Sub

End Class
