''' <summary>
''' Drives the main window's menus and the startup splash inside UI.Run, checking only outcomes a
''' user could see: which windows are visible, the SQL box text and clipboard, where child windows
''' sit, the file handed to the browser, the About text, and whether quitting closes the window.
''' Each test gets its form from OpenDatabase, NewMain or frmSplash and then clicks menu items with
''' PerformClick. Effects that arrive only after later message handling are given time with Wait, or
''' polled for. After each quit click, TakeQuitMessages runs so that a leftover quit message cannot
''' close a later dialog.
''' </summary>
Public Class WindowJobsTests

    <Fact>
    Sub StartShowsTheSplashThenTheMainWindow()
        UI.Run(Sub()
                   ' Clearing fMainForm first means the check below passes only if the splash
                   ' creates and shows a main window itself.
                   fMainForm = Nothing
                   Dim splash As New frmSplash
                   splash.Show()
                   Wait(5000)
                   Assert.False(splash.Visible)
                   Assert.True(fMainForm.Visible)
                   Assert.False(fMainForm.mnuMondaiEdit.Available)
               End Sub)
    End Sub

    <Fact>
    Sub CutCopyAndPasteMoveTheSQLBoxTextThroughTheClipboard()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   ' Shell's True argument blocks until xdotool returns, so the window already has
                   ' focus before the SQL box is focused.
                   Shell("xdotool windowfocus --sync " & main.Handle.ToString(), AppWinStyle.Hide, True)
                   main.TbSQL.Focus()
                   main.TbSQL.Text = "select * from t"
                   main.TbSQL.SelectAll()
                   main.mnuEditCopy.PerformClick()
                   main.TbSQL.Text = ""
                   main.mnuEditPaste.PerformClick()
                   ' The pasted text is checked only after a 300 ms wait, which gives the
                   ' clipboard round trip time to finish.
                   Wait(300)
                   Assert.Equal("select * from t", main.TbSQL.Text)
                   main.TbSQL.SelectAll()
                   main.mnuEditCut.PerformClick()
                   Wait(300)
                   Assert.Equal("", main.TbSQL.Text)
                   Assert.Equal("select * from t", Clipboard.GetText())
               End Sub)
    End Sub

    <Fact>
    Sub ArrangeWindowsLaysOutTheTableWindows()
        UI.Run(Sub()
                   Dim main As frmMain = OpenDatabase()
                   ' OpenDatabase must leave at least two MDI children, or MdiChildren(1) throws.
                   ' Tiling vertically puts them side by side, tiling horizontally stacks them,
                   ' and cascade offsets both coordinates.
                   Dim a As Form = main.MdiChildren(0), b As Form = main.MdiChildren(1)
                   main.mnuWindowTileVertical.PerformClick()
                   Assert.Equal(a.Top, b.Top)
                   Assert.NotEqual(a.Left, b.Left)
                   main.mnuWindowTileHorizontal.PerformClick()
                   Assert.Equal(a.Left, b.Left)
                   Assert.NotEqual(a.Top, b.Top)
                   main.mnuWindowCascade.PerformClick()
                   Assert.NotEqual(a.Left, b.Left)
                   Assert.NotEqual(a.Top, b.Top)
               End Sub)
    End Sub

    <Fact>
    Sub HelpHandsHelpHtmToXdgOpen()
        UI.Run(Sub()
                   Dim main As frmMain = NewMain()
                   ' GetTempFileName creates an empty file, so the poll below reads "" until the
                   ' script writes its first argument into it.
                   Dim opened As String = IO.Path.GetTempFileName()
                   Dim browser As String = opened & ".sh"
                   IO.File.WriteAllText(browser, "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
                   Shell("chmod +x " & browser, AppWinStyle.Hide, True)
                   ' Pointing BROWSER at the script and the current directory at the assembly's
                   ' folder shows which path Help passes on, and where help.htm must exist.
                   Environment.SetEnvironmentVariable("BROWSER", browser)
                   Environment.CurrentDirectory = IO.Path.GetDirectoryName(New Uri(GetType(frmMain).Assembly.CodeBase).LocalPath)
                   main.mnuHelpContents.PerformClick()
                   ' The loop tries up to 50 times with 200 ms between tries, about 10 seconds,
                   ' and stops as soon as the file has text.
                   For i As Integer = 1 To 50
                       If IO.File.ReadAllText(opened) <> "" Then Exit For
                       Wait(200)
                   Next
                   Assert.EndsWith("help.htm", IO.File.ReadAllText(opened).Trim())
                   Assert.True(IO.File.Exists("help.htm"))
               End Sub)
    End Sub

    <Fact>
    Sub VersionShowsTheNameAndVersion()
        UI.Run(Sub()
                   Dim main As frmMain = NewMain()
                   Dim shown As String = Nothing
                   ' The callback gets the dialog the click opened, records the name and version
                   ' labels, and clicks OK so the modal call returns.
                   Answer(Sub() main.mnuHelpAbout.PerformClick(),
                          New Action(Of Form)(Sub(about)
                                                  shown = CType(about, frmAbout).LbName.Text & " " & CType(about, frmAbout).LbVersion.Text
                                                  CType(about, frmAbout).CmdOK.PerformClick()
                                              End Sub))
                   Assert.Equal("ZenSQL 3.0　SQLトレーニングソフト Version 3.0.1", shown)
               End Sub)
    End Sub

    <Fact>
    Sub QuitEndsTheProgramButNotInTheExamMode()
        UI.Run(Sub()
                   Dim main As frmMain = NewMain()
                   main.ToolStripStatusLabel2.Text = "演習モード（検定モード）"
                   ' With this status text set, the quit item leaves the window shown. Once the
                   ' text is cleared, the same click hides it.
                   main.終了QToolStripMenuItem.PerformClick()
                   Assert.True(main.Visible)
                   TakeQuitMessages()
                   main.ToolStripStatusLabel2.Text = ""
                   main.終了QToolStripMenuItem.PerformClick()
                   Assert.False(main.Visible)
                   TakeQuitMessages()
               End Sub)
    End Sub

    ' Each Application.Exit leaves a quit message behind, which would end the next dialog at once:
    ' dialogs take them until one stays open until Answer closes it.
    Private Sub TakeQuitMessages()
        ' Only the time each round takes decides the outcome. A round of 20 ms means a quit
        ' message closed the dialog, so the loop repeats. A round of 400 ms ends the loop.
        Dim started As Date
        Do
            started = Now
            Answer(Sub() Call New Form().ShowDialog())
        Loop While (Now - started).TotalMilliseconds < 150
    End Sub

End Class
