''' <summary>
''' Holds the shared state and helpers for an SQL practice and grading program that works on Access
''' database files through ADO and the ACE OLE DB provider. DbCon opens a file into the shared
''' connection DbCn, records its user tables in the parallel arrays TableName and f, and shows one
''' frmTable per table through TableShow. ActiveSQLExe closes those windows, runs a statement on its
''' own connection, then calls DbCon with the global sFile to rebuild them. KekkaSQL turns a
''' statement's result into one comma-separated string, and Hantei grades an answer by text first
''' and then by comparing such strings. Angou and Fukugou write and read text as 16-bit codes XORed
''' with the key minus the character's position.
''' </summary>
Module Module1
    '変数定義==============================
    Public fMainForm As frmMain
    Public frmTable As frmTable
    ''' <summary>
    ''' Single result window; KekkaTbShow closes it and puts a new instance here, so at most one
    ''' result window is kept in this field.
    ''' </summary>
    Public fKekka As New frmTable

    Public strSQL As String
    Public TableName() As String

    ''' <summary>
    ''' One window per user table, at the same index as its name in TableName; DbCon fills both
    ''' arrays.
    ''' </summary>
    Public f() As frmTable
    Public developFlag As Boolean

    '計算間隔
    Public sfc As Integer                 'デフォルト初期値
    '使用変数--------------------------
    Public TableCount As Integer
    Public DbOpen As Boolean
    Public CSaiten As Boolean
    Public MonTemp As String

    Public Kekka As String      '計算結果
    Public Kekkaprint As String
    Public Kekkaprint2 As String
    ''' <summary>
    ''' Arrays have slots 0 to 10, but MondaiInit and the question data use only 1 to 10.
    ''' </summary>
    Public Mondai(10) As String
    Public Kaitou(10) As String
    Public Kaitoua(10) As String
    Public SQLRei(10) As String
    Public SQLAn(10) As String
    Public MonN As Integer
    Public KenteiName As String
    Public sFile As String
    Public MonFile As String
    Public MonDBFile As String
    Public VTable As String
    Public KaitouV As String
    Public KPass As String

    Public fSqlwidth As Integer
    Public fSqlhight1 As Integer
    Public fSqlhight2 As Integer
    Public pSqlwidth As Integer
    Public pSqlhight As Integer


    '-----------------------------------------------------------------------------
    Public DbCn As ADODB.Connection

    Public Const MDB_ACCESS As String = "Microsoft.Jet.OLEDB.4.0"

    '=========================================
    'メインプロシージャ
    '=========================================
    Sub Main()
        Dim fSplash As New frmSplash()
        ' Application.Run returns only when the splash form closes, so that form's lifetime is the
        ' program's.
        Application.Run(fSplash)
    End Sub

    '=========================================
    'データベース接続
    '=========================================
    Function DbCon(ByVal dsource As String, Optional ByVal openMode As Boolean = True) As String
        ' Returns dsource on success, an empty string on any error before the open succeeds, and
        ' "True" (CStr(True)) when the file has no user tables.
        On Error GoTo L0
        DbCn = New ADODB.Connection
        Dim ti As Integer
        Dim i As Integer
        Dim CatalogD As New ADOX.Catalog
        Dim xTable As ADOX.Table

        ' Client-side cursors are set before opening; KekkaSQL sets the same on this connection.
        DbCn.CursorLocation = ADODB.CursorLocationEnum.adUseClient

TryOpen:
        On Error GoTo L0
        If DbCn.State = ADODB.ObjectStateEnum.adStateOpen Then DbCn.Close()
        DbCn.Open("PROVIDER=Microsoft.Ace.OLEDB.12.0;Data Source=" & dsource)
        ' From here on errors are not trapped, so a failure while reading the catalog goes to the
        ' caller instead of L0.
        On Error GoTo 0

        CatalogD.ActiveConnection = DbCn

        TableCount = 0
        For Each xTable In CatalogD.Tables

            ' The ADOX catalog also lists system tables and views; only entries of type "TABLE"
            ' are recorded.
            If Trim(xTable.Type) = "TABLE" Then
                ' Each ReDim keeps one spare slot: after three tables both arrays have upper bound
                ' 3 and indexes 0 to 2 are used.
                ReDim Preserve f(TableCount + 1)
                ReDim Preserve TableName(TableCount + 1)
                TableName(TableCount) = xTable.Name
                f(TableCount) = New frmTable
                TableCount += 1
            End If
        Next

        ' With no user tables the connection is closed again and DbOpen is left as it was.
        If TableCount = 0 Then
            MsgBox("テーブルがありません。SQL文でテーブル作成してください", vbInformation)
            DbCon = CStr(True)
            DbCn.Close()
            Exit Function
        End If

        DbOpen = True

        ' Passing False refreshes the table list without opening any windows.
        If openMode = True Then
            For ti = 0 To TableCount - 1
                TableShow(ti, dsource, TableName(ti))
            Next
        End If

        DbCon = dsource

        Exit Function
L0:
        ' Any failure to open the file lands here: the status bar is cleared and the empty return
        ' tells callers the open failed.
        MsgBox("データベースエラー" & vbCrLf & "エラー番号=" & Err.Number & vbCr & Err.Description, vbExclamation)
        My.Forms.frmMain.ToolStripStatusLabel1.Text = ""
        DbCon = ""
        Exit Function

        Dim ans As Boolean
        ans = False
        Exit Function

        Dim dlg As New System.Windows.Forms.OpenFileDialog
        With dlg
            .FileName = dsource
            .Title = "データベースを開く"
            .FilterIndex = 1
            .Filter = "アクセスデータベースファイル(*.mdb)|*.mdb"
            If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If Len(.FileName) = 0 Then
                    DbCon = ""
                    Exit Function
                End If
                If (System.IO.Path.GetFileName(dsource) = System.IO.Path.GetFileName(.FileName)) Then
                    Resume
                Else   '新規作成
                    MsgBox("ファイルがありません", vbExclamation)
                    DbCon = ""
                    Exit Function
                End If

            Else
                MsgBox("キャンセルしました。", vbInformation)
            End If
        End With
    End Function

    '=========================================
    'テーブル表示
    '=========================================
    Sub TableShow(ByVal ti As Integer, ByVal dsource As String, ByVal atablename As String)
        ' While VTable holds any text, no table window is shown.
        If VTable = "" Then
            f(ti).dsource = dsource
            f(ti).strSQL = "select * from " & atablename & ";"
            f(ti).Text = "テーブル：" & atablename
            f(ti).MdiParent = fMainForm
            f(ti).Show()
        End If
    End Sub

    '=========================================
    '選択カラムのテーブル表示
    '=========================================
    Sub KekkaTbShow(ByVal dsource As String, ByVal strSQL As String)

        ' fKekka is created at declaration, so the first call closes a form that was never shown.
        If Not fKekka Is Nothing Then
            fKekka.Close()
        End If
        fKekka = New frmTable

        fKekka.dsource = dsource
        fKekka.strSQL = strSQL
        fKekka.Text = "実行結果"
        fKekka.MdiParent = fMainForm
        fKekka.Show()

    End Sub


    '=========================================
    '新しいデータベースを作成
    '=========================================
    Sub NewDB(ByVal dsource As String)
        On Error Resume Next
        Dim cat As New ADOX.Catalog

        cat.Create("PROVIDER=Microsoft.ACE.OLEDB.12.0;Data Source=" & dsource)

        cat = Nothing
        ' Err still holds the result of Create, because On Error Resume Next lets execution reach
        ' this check whether Create failed or not.
        If Err.Number <> 0 Then
            MsgBox("データベース作成エラーです", vbExclamation)
        Else
            MsgBox("新しいデータベースが作成されました", vbInformation)
        End If

    End Sub
    '=========================================
    'DMLSQLコマンドを実行する
    '=========================================
    Sub ActiveSQLExe(ByVal dsource As String, ByVal strSQL As String)
        On Error GoTo L0

        Dim rcn As New ADODB.Connection
        Dim rcm As ADODB.Command
        Dim j As Integer

        '業務用mdbファイルを開き直す
        For j = 0 To TableCount - 1
            f(j).Close()
        Next

        rcn = New ADODB.Connection
        rcn.ConnectionString = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & dsource
        rcn.Open()

        rcm = New ADODB.Command
        rcm.ActiveConnection = rcn
        rcm.CommandText = strSQL
        rcm.Execute()

        rcn.Close()
        rcm = Nothing
        rcn = Nothing

        ' Reopens the global sFile, not the dsource argument, so the two are expected to name the
        ' same file.
        DbCon(sFile)       '再度データベースオープン

        Exit Sub
L0:
        ' rcn is created at declaration, so it is never Nothing here even if the failure came
        ' before it was opened.
        If rcn.State = ADODB.ObjectStateEnum.adStateOpen Then rcn.Close()
        If Err.Number <> 0 Then
            MsgBox("エラー番号=" & Err.Number & vbCr & Err.Description, vbExclamation)
            ' After a failed statement the database is still reopened, so the table windows come
            ' back.
            DbCon(sFile)       '再度データベースオープン
        Else
            Exit Sub
        End If
    End Sub

    '=========================================
    '暗号化ファイル生成
    '=========================================
    Public Sub Angou(ByVal AsFile As String, ByVal key As Integer, ByVal heibun As String)
        On Error Resume Next
        Dim Code As Integer     '暗号化コード
        Dim EnCode As Integer   '暗号後のコード
        Dim i As Integer        '所
        Dim nFile As Integer
        Dim fsa As IO.FileInfo
        Dim sFilesize As Integer
        nFile = FreeFile()

        FileOpen(nFile, AsFile, OpenMode.Binary)
        sFilesize = 0

        ' An existing path containing ".csv" is appended to; writing starts two bytes before its
        ' end, so the file's last two-byte code is overwritten, and Fukugou likewise drops the
        ' last decoded character.
        If System.IO.File.Exists(AsFile) And InStr(1, AsFile, ".csv") > 0 Then
            fsa = New IO.FileInfo(AsFile)
            If fsa.Length > 0 Then
                sFilesize = CInt(fsa.Length) - 2
            End If
        Else
            Kill(AsFile)
        End If

        For i = 1 To Len(heibun)
            Code = AscW(Mid(heibun, i, 1))
            ' sFilesize/2 is the number of codes kept in the file, so positions continue across
            ' appends: a 10-byte file gives sFilesize 8, and the first new character is XORed with
            ' key-5 and written at byte 9.
            EnCode = Code Xor (key - (i + sFilesize / 2))  'ｼﾞｬﾝｹﾝなので割り込みに対応
            ' FilePut of an Integer writes two bytes, low byte first, at a 1-based byte position.
            FilePut(nFile, EnCode, (i - 1) * 2 + 1 + sFilesize)
        Next i
        FileClose(nFile)
        Exit Sub

        MsgBox("ただいま、他のユーザの書き込みのおそれがあります。OKボタンを押すと再度書き込みを実施します。" & vbCrLf & Err.Description, vbExclamation)
        Resume Next
    End Sub

    Public Function Fukugou(ByVal FsFile As String, ByVal key As Integer) As String
        Dim strText As String = ""

        Dim Code As Integer     '暗号化コード
        Dim EnCode As Integer   '暗号後のコード
        Dim i As Integer        '所
        Dim fs As New IO.FileStream(FsFile, IO.FileMode.Open, IO.FileAccess.Read)

        Dim b() As Byte = New Byte(1) {}

        i = 1
        Dim iVal As Integer = 1
        Do
            ' Reads two bytes per character; a lone trailing byte ends the loop.
            If fs.Read(b, 0, b.Length) < b.Length Then Exit Do

            ' Rebuilds the little-endian code with the low byte padded to two hex digits: bytes 05
            ' and 01 give "105", which is 261.
            Code = Convert.ToInt32(Hex(b(1)) & If(b(0) < 16, "0", "") & Hex(b(0)), 16)
            ' iVal counts positions from 1, matching the key-position mask Angou used for the same
            ' code.
            EnCode = Code Xor (key - iVal)
            strText &= ChrW(EnCode)
            i = i + 2
            iVal = iVal + 1
        Loop
        fs.Close()

        ' The last decoded character is dropped, matching the two bytes Angou overwrites when
        ' appending.
        If Len(strText) > 0 Then strText = strText.Substring(0, Len(strText) - 1)
        Return strText
    End Function

    '=========================================
    'AC データベースの基本的あらゆるSQL文実行
    '  テーブル生成
    '=========================================
    Public Function KekkaSQL(ByVal dsource As String, ByVal strSQL As String) As String
        '暗号化されたテーブル結果の生成
        Dim rs As ADODB.Recordset
        Dim dbs As String
        Dim i As Integer

        ' A blank statement returns an empty string without touching the database.
        If Trim(strSQL) = "" Then Return ""

        ' Reuses the shared DbCn, so DbCon must have created it first; the connection stays open
        ' after a successful run.
        If DbCn.State = ADODB.ObjectStateEnum.adStateOpen Then DbCn.Close()
        DbCn.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        DbCn.Open("PROVIDER=Microsoft.Ace.OLEDB.12.0;Data Source=" & dsource)


        ' Only errors from executing the statement are trapped; an open failure above goes to the
        ' caller.
        On Error GoTo L0

        rs = DbCn.Execute(strSQL)

        On Error GoTo 0
        If rs.State = ADODB.ObjectStateEnum.adStateClosed Then Return strSQL '行を返さない文（更新など）は文そのものが結果

        ' Output is a header of field names, then each row, every value followed by a comma and
        ' every line by the literal text CRLF, for example "ID,Name,CRLF1,A,CRLF".
        dbs = ""
        For i = 0 To rs.Fields.Count - 1
            dbs = dbs & rs.Fields(i).Name & ","
        Next
        dbs = dbs & "CRLF"
        Do Until rs.EOF   'データの出力

            For i = 0 To rs.Fields.Count - 1
                dbs = dbs & rs.Fields(i).Value.ToString & ","
            Next
            dbs = dbs & "CRLF"

            rs.MoveNext()
        Loop

        KekkaSQL = dbs

        Exit Function
L0:
        If DbCn.State = ADODB.ObjectStateEnum.adStateOpen Then DbCn.Close()
        If Err.Number <> 0 Then
            MsgBox("入力したSQLが不正です" & vbCrLf & "エラー番号=" & Err.Number & vbCr & Err.Description, vbExclamation)
        End If
        ' The literal "error" marks failure; Hantei checks for it to skip result comparison.
        Return ("error")

    End Function

    '=========================================
    '問題 配列を初期化
    '=========================================
    Public Sub MondaiInit()
        Dim i As Integer
        For i = 1 To 10
            Kaitou(i) = ""
            Mondai(i) = ""
            SQLAn(i) = ""
            Kaitoua(i) = ""
            SQLRei(i) = ""
        Next
        ' Index 0 of each array is left untouched; question numbering restarts at 1.
        MonN = 1
    End Sub

    '=========================================
    '判定
    'Left()が">" のとき、スペース入れない
    '=========================================
    Public Function Hantei(ByVal Touan As String, ByVal TouanK As String, ByVal MKaitou As String, ByVal MKaitouK As String, ByVal sFile As String) As Boolean

        ' Answers starting with ">" are compared only with MKaitou after removing all spaces, with
        ' no SQL execution.
        If Left(Touan, 1) = ">" Then
            Touan = Touan.Replace(" ", "")
            MKaitou = MKaitou.Replace(" ", "")
            If StrComp(Touan, MKaitou, vbBinaryCompare) = 0 Then Return True
            Return False
        End If

        If Touan = "" Then
            Return False
        End If

        ' Checks run cheapest first: display text, then SQL text, then executed results; the first
        ' match wins.
        If StrComp(Touan, MKaitou, vbBinaryCompare) = 0 Then Return True        '答えと照合（表示内容）
        If StrComp(TouanK, MKaitouK, vbBinaryCompare) = 0 Then Return True        '答えと照合（SQL内容）
        ' Runs the model SQL against the database in sFile, which shadows the global of the same
        ' name; a failing model SQL also shows KekkaSQL's message box.
        Dim MKekka As String = KekkaSQL(sFile, MKaitouK)
        If MKekka = "error" Then Return False        '解答例が実行できないときは照合しない
        If StrComp(Touan, MKekka, vbBinaryCompare) = 0 Then Return True        '答えと照合（表示結果）
        ' The student's SQL is executed too, so "SELECT A FROM T WHERE B=1" and "SELECT A FROM T
        ' WHERE 1=B" both give the same string and pass; a statement that returns no rows yields
        ' its own text, which matches only if the texts were already equal.
        If StrComp(KekkaSQL(sFile, TouanK), MKekka, vbBinaryCompare) = 0 Then Return True        '答えと照合（表示結果）

        Return False

    End Function



End Module
