Imports System.Collections.Concurrent
Imports System.Collections.Generic
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs every test on one thread, the way the program runs on its UI thread, and answers the
' modal dialogs that the program opens on the way, so that no test waits for a click.
Friend Module UI
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartThread()

    Private Function StartThread() As Thread
        Dim t As New Thread(Sub()
                                For Each job As Action In work.GetConsumingEnumerable()
                                    job()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Sub Run(ByVal body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEvent(False)
            work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         End Try
                         done.Set()
                     End Sub)
            done.WaitOne()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' Runs action; each dialog it opens takes the next reply: a file dialog a file name (String),
    ' a message box its result (DialogResult), any other form an Action(Of Form).
    ' A dialog with no reply left is closed. Returns the texts of the message boxes seen.
    Function Answer(ByVal action As Action, ByVal ParamArray replies() As Object) As List(Of String)
        Dim messages As New List(Of String)
        Dim left As New Queue(Of Object)(replies)
        Dim seen As New HashSet(Of Form)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
                    If Not f.Modal OrElse Not f.Visible OrElse seen.Contains(f) Then Continue For
                    seen.Add(f)
                    Dim reply As Object = If(left.Count > 0, left.Dequeue(), Nothing)
                    If f.GetType().Name = "MessageBoxForm" Then
                        messages.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                    End If
                    ' Acted on after the tick, so that a dialog opened by the reply gets its own.
                    f.BeginInvoke(New MethodInvoker(
                        Sub()
                            If f.GetType().Name = "MessageBoxForm" Then
                                If reply Is Nothing Then f.Close() Else f.DialogResult = CType(reply, DialogResult)
                            ElseIf TypeOf reply Is String Then
                                f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = CStr(reply)
                                CType(f.AcceptButton, Button).PerformClick()
                            ElseIf TypeOf reply Is Action(Of Form) Then
                                CType(reply, Action(Of Form))(f)
                            Else
                                f.Close()
                            End If
                        End Sub))
                    Exit For
                Next
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return messages
    End Function

    ' Pumps the program's messages for a while, as its message loop would.
    Sub Wait(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do While Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub
End Module

' What each test starts from: a main window as the splash opens it, and a database file.
Friend Module Start
    Function NewMain() As frmMain
        If fMainForm IsNot Nothing Then fMainForm.Dispose()
        VTable = ""
        KaitouV = ""
        KPass = ""
        MondaiInit()
        fMainForm = New frmMain
        fMainForm.Show()
        Return fMainForm
    End Function

    ' A database file with a table t of two rows and a table 部署 of one.
    Function NewDatabase(Optional ByVal name As String = "x.accdb") As String
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "zenSQL3-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim dbFile As String = IO.Path.Combine(folder, name)
        Dim cat As New ADOX.Catalog
        cat.Create("Data Source=" & dbFile)
        Dim cn As New ADODB.Connection
        cn.Open("Data Source=" & dbFile)
        cn.Execute("create table t(id integer, name text)")
        cn.Execute("insert into t values(1, 'a'), (2, 'b')")
        cn.Execute("create table 部署(code text, 名前 text)")
        cn.Execute("insert into 部署 values('A', '営業')")
        cn.Close()
        Return dbFile
    End Function

    ' The main window with that database opened through ファイル > データベースを開く.
    Function OpenDatabase() As frmMain
        Dim main As frmMain = NewMain()
        Dim dbFile As String = NewDatabase()
        Answer(Sub() main.mnuFileOpen.PerformClick(), dbFile)
        Return main
    End Function

    Function Grid(ByVal form As Form) As DataTable
        Return CType(CType(form, frmTable).grdDataGrid.DataSource, DataTable)
    End Function

    Function Window(ByVal main As frmMain, ByVal title As String) As Form
        Return main.MdiChildren.First(Function(c) c.Text = title)
    End Function
End Module
