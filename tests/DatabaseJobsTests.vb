Imports System.IO

''' <summary>
''' Each test runs on the shared UI thread through UI.Run and starts from a new main window. Dialogs
''' that the program opens are answered through Answer, one reply per dialog in the order they
''' appear.
''' </summary>
Public Class DatabaseJobsTests

    <Fact>
    Sub NewDatabaseMakesAnEmptyFileAndShowsTheSQLBox()
        UI.Run(Sub()
                   Dim main As frmMain = NewMain()
                   ' NewDatabase is called here only for a fresh temporary folder. new.accdb does
                   ' not exist there yet, so creating it does not hit the existing-file error.
                   Dim dbFile As String = Path.Combine(Path.GetDirectoryName(NewDatabase()), "new.accdb")
                   ' Replies go in dialog order: the file name to the save dialog, then OK to each
                   ' of the two message boxes that follow.
                   Dim messages = Answer(Sub() main.mnuFileNew.PerformClick(), dbFile, DialogResult.OK, DialogResult.OK)
                   Assert.Equal({"新しいデータベースが作成されました", "テーブルがありません。SQL文でテーブル作成してください"}, messages)
                   Assert.True(File.Exists(dbFile))
                   Assert.Equal(dbFile, main.ToolStripStatusLabel1.Text)
                   Assert.True(main.PicSQL.Visible)
               End Sub)
    End Sub

    <Fact>
    Sub OpenDatabaseShowsOneWindowPerTableWithItsRows()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   Assert.Equal(2, main.MdiChildren.Length)
                   ' The rows are flattened in order, so 1, a, 2, b is both rows of t as
                   ' NewDatabase inserted them.
                   Assert.Equal({"1", "a", "2", "b"}, Grid(Window(main, "テーブル：t")).Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray).Select(Function(v) v.ToString()))
                   Assert.Equal("営業", Grid(Window(main, "テーブル：部署")).Rows(0)("名前"))
                   Assert.EndsWith("x.accdb", main.ToolStripStatusLabel1.Text)
               End Sub)
    End Sub

    <Fact>
    Sub CloseDatabaseClosesTheWindowsAndClearsTheStatusBar()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   main.TbSQL.Text = "select * from t"
                   main.mnuFileClose.PerformClick()
                   Assert.Empty(main.MdiChildren)
                   Assert.Equal("", main.ToolStripStatusLabel1.Text)
                   Assert.Equal("", main.TbSQL.Text)
               End Sub)
    End Sub

    <Fact>
    Sub RunSQLShowsTheResultOfASelectAndTheTableChangedByAnInsert()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   main.TbSQL.Text = "select name from t where id = 2"
                   main.CmdSQLExe.PerformClick()
                   ' Kekka renders a select as its column names and then each row, with every
                   ' value followed by a comma and every line ended by the literal text CRLF: here
                   ' name, then b.
                   Assert.Equal("name,CRLFb,CRLF", Kekka)
                   Assert.Equal("b", Grid(Window(main, "実行結果")).Rows(0)(0))

                   main.TbSQL.Text = "insert into t values(3, 'c')"
                   main.CmdSQLExe.PerformClick()
                   ' The open window for t now has three rows, so an insert refreshes the table
                   ' view.
                   Assert.Equal(3, Grid(Window(main, "テーブル：t")).Rows.Count)
               End Sub)
    End Sub

    <Fact>
    Sub RunSQLKeepsAnAnswerAndRefusesEmptyAndUnknownStatements()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   ' MonN picks question 2, so the text that is run lands in SQLAn(2).
                   MonN = 2
                   main.TbSQL.Text = ">42"
                   ' A text starting with > is not run as SQL. It is kept as the answer and
                   ' acknowledged with one message.
                   Assert.Equal({"実行しました"}, Answer(Sub() main.CmdSQLExe.PerformClick(), DialogResult.OK))
                   Assert.Equal(">42", SQLAn(2))
                   main.TbSQL.Text = ""
                   Assert.Equal({"SQL文を入力してから実行してください。"}, Answer(Sub() main.CmdSQLExe.PerformClick(), DialogResult.OK))
                   main.TbSQL.Text = "with x as (select 1) select * from x"
                   ' SQLite itself accepts a with query, so this refusal comes from the program
                   ' before the engine runs it.
                   Assert.Equal({"対応していない文法です"}, Answer(Sub() main.CmdSQLExe.PerformClick(), DialogResult.OK))
                   Assert.Equal("", Kekka)
               End Sub)
    End Sub

    <Fact>
    Sub RunSQLReportsABadStatementFromTheEngine()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   main.TbSQL.Text = "select * from nosuch"
                   Dim messages = Answer(Sub() main.CmdSQLExe.PerformClick(), DialogResult.OK)
                   Assert.StartsWith("入力したSQLが不正です", messages.Single())
                   Assert.Contains("nosuch", messages.Single())
                   ' A failed select sets Kekka to the word error and opens no result window.
                   Assert.Equal("error", Kekka)
                   Assert.DoesNotContain(main.MdiChildren, Function(c) c.Text = "実行結果")

                   main.TbSQL.Text = "insert into nosuch values(1)"
                   messages = Answer(Sub() main.CmdSQLExe.PerformClick(), DialogResult.OK)
                   ' A failed statement that is not a select is reported another way, by error
                   ' number, yet the message still names the missing table.
                   Assert.StartsWith("エラー番号=", messages.Single())
                   Assert.Contains("nosuch", messages.Single())
               End Sub)
    End Sub

    <Fact>
    Sub DatabaseErrorsAreReported()
        UI.Run(Sub()
                   Dim main As frmMain = NewMain()
                   Dim existing As String = NewDatabase()
                   Assert.Equal({"データベース作成エラーです"}, Answer(Sub() NewDB(existing), DialogResult.OK))

                   Dim result As String = Nothing
                   ' A missing file makes DbCon report a database error and return an empty string
                   ' rather than throw.
                   Dim messages = Answer(Sub() result = DbCon(existing & ".missing"), DialogResult.OK)
                   Assert.StartsWith("データベースエラー", messages.Single())
                   Assert.Equal("", result)
               End Sub)
    End Sub

    <Fact>
    Sub ClearSQLEmptiesTheSQLBox()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   main.TbSQL.Text = "select * from t"
                   main.CmdSQLClr.PerformClick()
                   Assert.Equal("", main.TbSQL.Text)
               End Sub)
    End Sub

    <Fact>
    Sub ShowTablesAgainBringsBackEveryTableWindow()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   Window(main, "テーブル：t").Close()
                   main.mnuTable.PerformClick()
                   ' Exactly two titles are expected, so reopening the tables restores t without
                   ' doubling the window for 部署 that is still open.
                   Assert.Equal({"テーブル：t", "テーブル：部署"}, main.MdiChildren.Select(Function(c) c.Text).OrderBy(Function(s) s))

                   main.mnuFileClose.PerformClick()
                   ' With no database open, the same menu item shows a single message instead.
                   Assert.Equal({"データベースが開かれていません"}, Answer(Sub() main.mnuTable.PerformClick(), DialogResult.OK))
               End Sub)
    End Sub

End Class
