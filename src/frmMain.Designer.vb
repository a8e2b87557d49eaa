<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileClose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.印刷PToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.終了QToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewSQL = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuViewStatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEnsyu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMondai = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMondaiEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAngoSaiten = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowCascade = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowTileVertical = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWindowTileHorizontal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpContents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.sbStatusBar = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PicEnsyu = New System.Windows.Forms.Panel()
        Me.LabelMsg = New System.Windows.Forms.Label()
        Me.Check1 = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TbMondai = New System.Windows.Forms.TextBox()
        Me.CmdNext = New System.Windows.Forms.Button()
        Me.CmdPrv = New System.Windows.Forms.Button()
        Me.LbNo = New System.Windows.Forms.Label()
        Me.LbMon = New System.Windows.Forms.Label()
        Me.CmdTouroku = New System.Windows.Forms.Button()
        Me.LbMonNo = New System.Windows.Forms.Label()
        Me.CmdSyuryo = New System.Windows.Forms.Button()
        Me.TbNo = New System.Windows.Forms.TextBox()
        Me.PicSQL = New System.Windows.Forms.Panel()
        Me.lblPlaceholder = New System.Windows.Forms.Label()
        Me.CmdSQLExe = New System.Windows.Forms.Button()
        Me.TbSQL = New System.Windows.Forms.TextBox()
        Me.CmdSQLClr = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.sbStatusBar.SuspendLayout()
        Me.PicEnsyu.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PicSQL.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuData, Me.mnuWindow, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(747, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.ToolStripSeparator4, Me.mnuFileOpen, Me.mnuFileClose, Me.ToolStripSeparator5, Me.印刷PToolStripMenuItem, Me.ToolStripSeparator6, Me.終了QToolStripMenuItem})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuFile.Size = New System.Drawing.Size(67, 20)
        Me.mnuFile.Text = "ファイル(&F)"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(275, 22)
        Me.mnuFileNew.Text = "データベースの新規作成（N)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(272, 6)
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(275, 22)
        Me.mnuFileOpen.Text = "データベースを開く(O)..."
        '
        'mnuFileClose
        '
        Me.mnuFileClose.Name = "mnuFileClose"
        Me.mnuFileClose.Size = New System.Drawing.Size(275, 22)
        Me.mnuFileClose.Text = "データベースを閉じる(C)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(272, 6)
        Me.ToolStripSeparator5.Visible = False
        '
        '印刷PToolStripMenuItem
        '
        Me.印刷PToolStripMenuItem.Name = "印刷PToolStripMenuItem"
        Me.印刷PToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.印刷PToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.印刷PToolStripMenuItem.Text = "印刷(P)..."
        Me.印刷PToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(272, 6)
        '
        '終了QToolStripMenuItem
        '
        Me.終了QToolStripMenuItem.Name = "終了QToolStripMenuItem"
        Me.終了QToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.終了QToolStripMenuItem.Size = New System.Drawing.Size(275, 22)
        Me.終了QToolStripMenuItem.Text = "終了(Q)"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditCut, Me.mnuEditCopy, Me.mnuEditPaste})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.mnuEdit.Size = New System.Drawing.Size(57, 20)
        Me.mnuEdit.Text = "編集(&E)"
        '
        'mnuEditCut
        '
        Me.mnuEditCut.Name = "mnuEditCut"
        Me.mnuEditCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEditCut.Size = New System.Drawing.Size(170, 22)
        Me.mnuEditCut.Text = "切り取り(&X)"
        '
        'mnuEditCopy
        '
        Me.mnuEditCopy.Name = "mnuEditCopy"
        Me.mnuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEditCopy.Size = New System.Drawing.Size(170, 22)
        Me.mnuEditCopy.Text = "コピー(&C)"
        '
        'mnuEditPaste
        '
        Me.mnuEditPaste.Name = "mnuEditPaste"
        Me.mnuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEditPaste.Size = New System.Drawing.Size(170, 22)
        Me.mnuEditPaste.Text = "貼り付け(&P)"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuViewSQL, Me.mnuTable, Me.mnuViewToolbar, Me.mnuViewStatusBar})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuView.Size = New System.Drawing.Size(58, 20)
        Me.mnuView.Text = "表示(&V)"
        '
        'mnuViewSQL
        '
        Me.mnuViewSQL.Name = "mnuViewSQL"
        Me.mnuViewSQL.Size = New System.Drawing.Size(163, 22)
        Me.mnuViewSQL.Text = "SQLウインドウ表示"
        Me.mnuViewSQL.Visible = False
        '
        'mnuTable
        '
        Me.mnuTable.Name = "mnuTable"
        Me.mnuTable.Size = New System.Drawing.Size(163, 22)
        Me.mnuTable.Text = "テーブル表示"
        '
        'mnuViewToolbar
        '
        Me.mnuViewToolbar.Checked = True
        Me.mnuViewToolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewToolbar.Name = "mnuViewToolbar"
        Me.mnuViewToolbar.Size = New System.Drawing.Size(163, 22)
        Me.mnuViewToolbar.Text = "ツールバー"
        Me.mnuViewToolbar.Visible = False
        '
        'mnuViewStatusBar
        '
        Me.mnuViewStatusBar.Checked = True
        Me.mnuViewStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewStatusBar.Name = "mnuViewStatusBar"
        Me.mnuViewStatusBar.Size = New System.Drawing.Size(163, 22)
        Me.mnuViewStatusBar.Text = "ステータスバー"
        Me.mnuViewStatusBar.Visible = False
        '
        'mnuData
        '
        Me.mnuData.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEnsyu, Me.ToolStripSeparator7, Me.mnuMondai, Me.mnuMondaiEdit, Me.mnuAngoSaiten})
        Me.mnuData.Name = "mnuData"
        Me.mnuData.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuData.Size = New System.Drawing.Size(86, 20)
        Me.mnuData.Text = "演習ツール(&D)"
        '
        'mnuEnsyu
        '
        Me.mnuEnsyu.Name = "mnuEnsyu"
        Me.mnuEnsyu.Size = New System.Drawing.Size(238, 22)
        Me.mnuEnsyu.Text = "演習を行う"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(235, 6)
        '
        'mnuMondai
        '
        Me.mnuMondai.Name = "mnuMondai"
        Me.mnuMondai.Size = New System.Drawing.Size(238, 22)
        Me.mnuMondai.Text = "問題作成をする"
        '
        'mnuMondaiEdit
        '
        Me.mnuMondaiEdit.Name = "mnuMondaiEdit"
        Me.mnuMondaiEdit.Size = New System.Drawing.Size(238, 22)
        Me.mnuMondaiEdit.Text = "問題編集をする"
        Me.mnuMondaiEdit.Visible = False
        '
        'mnuAngoSaiten
        '
        Me.mnuAngoSaiten.Name = "mnuAngoSaiten"
        Me.mnuAngoSaiten.Size = New System.Drawing.Size(238, 22)
        Me.mnuAngoSaiten.Text = "暗号化された採点結果を確認する"
        Me.mnuAngoSaiten.Visible = False
        '
        'mnuWindow
        '
        Me.mnuWindow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuWindowCascade, Me.mnuWindowTileVertical, Me.mnuWindowTileHorizontal})
        Me.mnuWindow.Name = "mnuWindow"
        Me.mnuWindow.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuWindow.Size = New System.Drawing.Size(82, 20)
        Me.mnuWindow.Text = "ウインドウ(&W)"
        '
        'mnuWindowCascade
        '
        Me.mnuWindowCascade.Name = "mnuWindowCascade"
        Me.mnuWindowCascade.Size = New System.Drawing.Size(186, 22)
        Me.mnuWindowCascade.Text = "重ねて表示(&C)"
        '
        'mnuWindowTileVertical
        '
        Me.mnuWindowTileVertical.Name = "mnuWindowTileVertical"
        Me.mnuWindowTileVertical.Size = New System.Drawing.Size(186, 22)
        Me.mnuWindowTileVertical.Text = "左右に並べて表示（&V)"
        '
        'mnuWindowTileHorizontal
        '
        Me.mnuWindowTileHorizontal.Name = "mnuWindowTileHorizontal"
        Me.mnuWindowTileHorizontal.Size = New System.Drawing.Size(186, 22)
        Me.mnuWindowTileHorizontal.Text = "上下にならべて表示(&H)"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelpContents, Me.mnuHelpAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.mnuHelp.Size = New System.Drawing.Size(65, 20)
        Me.mnuHelp.Text = "ヘルプ(&H)"
        '
        'mnuHelpContents
        '
        Me.mnuHelpContents.Name = "mnuHelpContents"
        Me.mnuHelpContents.Size = New System.Drawing.Size(158, 22)
        Me.mnuHelpContents.Text = "使い方(&C)"
        '
        'mnuHelpAbout
        '
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(158, 22)
        Me.mnuHelpAbout.Text = "バージョン情報(&A)"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripSeparator3, Me.ToolStripButton6})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(747, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        Me.ToolStrip1.Visible = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "ToolStripButton3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "ToolStripButton4"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "ToolStripButton5"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "ToolStripButton6"
        '
        'sbStatusBar
        '
        Me.sbStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.sbStatusBar.Location = New System.Drawing.Point(0, 492)
        Me.sbStatusBar.Name = "sbStatusBar"
        Me.sbStatusBar.Size = New System.Drawing.Size(747, 22)
        Me.sbStatusBar.TabIndex = 4
        Me.sbStatusBar.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(701, 17)
        Me.ToolStripStatusLabel2.Spring = True
        Me.ToolStripStatusLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PicEnsyu
        '
        Me.PicEnsyu.Controls.Add(Me.LabelMsg)
        Me.PicEnsyu.Controls.Add(Me.Check1)
        Me.PicEnsyu.Controls.Add(Me.Panel1)
        Me.PicEnsyu.Controls.Add(Me.LbNo)
        Me.PicEnsyu.Controls.Add(Me.LbMon)
        Me.PicEnsyu.Controls.Add(Me.CmdTouroku)
        Me.PicEnsyu.Controls.Add(Me.LbMonNo)
        Me.PicEnsyu.Controls.Add(Me.CmdSyuryo)
        Me.PicEnsyu.Controls.Add(Me.TbNo)
        Me.PicEnsyu.Dock = System.Windows.Forms.DockStyle.Top
        Me.PicEnsyu.Location = New System.Drawing.Point(0, 24)
        Me.PicEnsyu.Name = "PicEnsyu"
        Me.PicEnsyu.Padding = New System.Windows.Forms.Padding(5)
        Me.PicEnsyu.Size = New System.Drawing.Size(747, 153)
        Me.PicEnsyu.TabIndex = 19
        Me.PicEnsyu.Visible = False
        '
        'LabelMsg
        '
        Me.LabelMsg.AutoSize = True
        Me.LabelMsg.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LabelMsg.Location = New System.Drawing.Point(12, 7)
        Me.LabelMsg.Name = "LabelMsg"
        Me.LabelMsg.Size = New System.Drawing.Size(575, 16)
        Me.LabelMsg.TabIndex = 14
        Me.LabelMsg.Text = "問題文を入力した後，SQL文を実行し登録してください。（問題文に""""や@を使わないこと）"
        '
        'Check1
        '
        Me.Check1.AutoSize = True
        Me.Check1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Check1.Location = New System.Drawing.Point(303, 30)
        Me.Check1.Name = "Check1"
        Me.Check1.Size = New System.Drawing.Size(310, 20)
        Me.Check1.TabIndex = 13
        Me.Check1.Text = "←検定モード設定(パスワードを設定すること）"
        Me.Check1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TbMondai)
        Me.Panel1.Controls.Add(Me.CmdNext)
        Me.Panel1.Controls.Add(Me.CmdPrv)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(5, 80)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(614, 68)
        Me.Panel1.TabIndex = 12
        '
        'TbMondai
        '
        Me.TbMondai.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TbMondai.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TbMondai.Location = New System.Drawing.Point(36, 0)
        Me.TbMondai.Multiline = True
        Me.TbMondai.Name = "TbMondai"
        Me.TbMondai.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TbMondai.Size = New System.Drawing.Size(541, 68)
        Me.TbMondai.TabIndex = 0
        Me.TbMondai.WordWrap = False
        '
        'CmdNext
        '
        Me.CmdNext.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdNext.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdNext.Location = New System.Drawing.Point(577, 0)
        Me.CmdNext.Name = "CmdNext"
        Me.CmdNext.Size = New System.Drawing.Size(37, 68)
        Me.CmdNext.TabIndex = 11
        Me.CmdNext.Text = "＞次問"
        Me.CmdNext.UseVisualStyleBackColor = True
        '
        'CmdPrv
        '
        Me.CmdPrv.Dock = System.Windows.Forms.DockStyle.Left
        Me.CmdPrv.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdPrv.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdPrv.Location = New System.Drawing.Point(0, 0)
        Me.CmdPrv.Name = "CmdPrv"
        Me.CmdPrv.Size = New System.Drawing.Size(36, 68)
        Me.CmdPrv.TabIndex = 4
        Me.CmdPrv.Text = "＜前問"
        Me.CmdPrv.UseVisualStyleBackColor = True
        '
        'LbNo
        '
        Me.LbNo.AutoSize = True
        Me.LbNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbNo.Location = New System.Drawing.Point(12, 31)
        Me.LbNo.Name = "LbNo"
        Me.LbNo.Size = New System.Drawing.Size(72, 16)
        Me.LbNo.TabIndex = 10
        Me.LbNo.Text = "受検番号"
        '
        'LbMon
        '
        Me.LbMon.AutoSize = True
        Me.LbMon.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbMon.Location = New System.Drawing.Point(12, 54)
        Me.LbMon.Name = "LbMon"
        Me.LbMon.Size = New System.Drawing.Size(40, 16)
        Me.LbMon.TabIndex = 9
        Me.LbMon.Text = "問題"
        '
        'CmdTouroku
        '
        Me.CmdTouroku.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdTouroku.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdTouroku.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdTouroku.Location = New System.Drawing.Point(619, 5)
        Me.CmdTouroku.Name = "CmdTouroku"
        Me.CmdTouroku.Size = New System.Drawing.Size(71, 143)
        Me.CmdTouroku.TabIndex = 6
        Me.CmdTouroku.Text = "登録" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "変更"
        Me.CmdTouroku.UseVisualStyleBackColor = True
        '
        'LbMonNo
        '
        Me.LbMonNo.AutoSize = True
        Me.LbMonNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LbMonNo.Location = New System.Drawing.Point(56, 54)
        Me.LbMonNo.Name = "LbMonNo"
        Me.LbMonNo.Size = New System.Drawing.Size(16, 16)
        Me.LbMonNo.TabIndex = 8
        Me.LbMonNo.Text = "1"
        '
        'CmdSyuryo
        '
        Me.CmdSyuryo.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdSyuryo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdSyuryo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSyuryo.Location = New System.Drawing.Point(690, 5)
        Me.CmdSyuryo.Name = "CmdSyuryo"
        Me.CmdSyuryo.Size = New System.Drawing.Size(52, 143)
        Me.CmdSyuryo.TabIndex = 7
        Me.CmdSyuryo.Text = "終了" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "採点"
        Me.CmdSyuryo.UseVisualStyleBackColor = True
        '
        'TbNo
        '
        Me.TbNo.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TbNo.Location = New System.Drawing.Point(103, 27)
        Me.TbNo.Name = "TbNo"
        Me.TbNo.Size = New System.Drawing.Size(90, 23)
        Me.TbNo.TabIndex = 5
        '
        'PicSQL
        '
        Me.PicSQL.Controls.Add(Me.lblPlaceholder)
        Me.PicSQL.Controls.Add(Me.CmdSQLExe)
        Me.PicSQL.Controls.Add(Me.TbSQL)
        Me.PicSQL.Controls.Add(Me.CmdSQLClr)
        Me.PicSQL.Dock = System.Windows.Forms.DockStyle.Top
        Me.PicSQL.Location = New System.Drawing.Point(0, 177)
        Me.PicSQL.Margin = New System.Windows.Forms.Padding(5)
        Me.PicSQL.Name = "PicSQL"
        Me.PicSQL.Padding = New System.Windows.Forms.Padding(5)
        Me.PicSQL.Size = New System.Drawing.Size(747, 90)
        Me.PicSQL.TabIndex = 20
        Me.PicSQL.Visible = False
        '
        'lblPlaceholder
        '
        Me.lblPlaceholder.AutoSize = True
        Me.lblPlaceholder.BackColor = System.Drawing.Color.White
        Me.lblPlaceholder.ForeColor = System.Drawing.Color.DimGray
        Me.lblPlaceholder.Location = New System.Drawing.Point(28, 16)
        Me.lblPlaceholder.Name = "lblPlaceholder"
        Me.lblPlaceholder.Size = New System.Drawing.Size(130, 12)
        Me.lblPlaceholder.TabIndex = 4
        Me.lblPlaceholder.Text = "SQL文を入力してください。"
        '
        'CmdSQLExe
        '
        Me.CmdSQLExe.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdSQLExe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdSQLExe.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSQLExe.Location = New System.Drawing.Point(619, 5)
        Me.CmdSQLExe.Name = "CmdSQLExe"
        Me.CmdSQLExe.Size = New System.Drawing.Size(71, 80)
        Me.CmdSQLExe.TabIndex = 1
        Me.CmdSQLExe.Text = "SQL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "実行"
        Me.CmdSQLExe.UseVisualStyleBackColor = True
        '
        'TbSQL
        '
        Me.TbSQL.Dock = System.Windows.Forms.DockStyle.Left
        Me.TbSQL.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TbSQL.Location = New System.Drawing.Point(5, 5)
        Me.TbSQL.Multiline = True
        Me.TbSQL.Name = "TbSQL"
        Me.TbSQL.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TbSQL.Size = New System.Drawing.Size(614, 80)
        Me.TbSQL.TabIndex = 3
        Me.TbSQL.WordWrap = False
        '
        'CmdSQLClr
        '
        Me.CmdSQLClr.Dock = System.Windows.Forms.DockStyle.Right
        Me.CmdSQLClr.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdSQLClr.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CmdSQLClr.Location = New System.Drawing.Point(690, 5)
        Me.CmdSQLClr.Name = "CmdSQLClr"
        Me.CmdSQLClr.Size = New System.Drawing.Size(52, 80)
        Me.CmdSQLClr.TabIndex = 2
        Me.CmdSQLClr.Text = "SQL" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "クリア"
        Me.CmdSQLClr.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 514)
        Me.Controls.Add(Me.PicSQL)
        Me.Controls.Add(Me.PicEnsyu)
        Me.Controls.Add(Me.sbStatusBar)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(640, 400)
        Me.Name = "frmMain"
        Me.Text = "ZenSQL"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.sbStatusBar.ResumeLayout(False)
        Me.sbStatusBar.PerformLayout()
        Me.PicEnsyu.ResumeLayout(False)
        Me.PicEnsyu.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PicSQL.ResumeLayout(False)
        Me.PicSQL.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuFileClose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 印刷PToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了QToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEnsyu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuMondai As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowCascade As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowTileVertical As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sbStatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents PicEnsyu As System.Windows.Forms.Panel
    Friend WithEvents CmdNext As System.Windows.Forms.Button
    Friend WithEvents LbNo As System.Windows.Forms.Label
    Friend WithEvents TbMondai As System.Windows.Forms.TextBox
    Friend WithEvents LbMon As System.Windows.Forms.Label
    Friend WithEvents CmdTouroku As System.Windows.Forms.Button
    Friend WithEvents LbMonNo As System.Windows.Forms.Label
    Friend WithEvents CmdSyuryo As System.Windows.Forms.Button
    Friend WithEvents TbNo As System.Windows.Forms.TextBox
    Friend WithEvents CmdPrv As System.Windows.Forms.Button
    Friend WithEvents PicSQL As System.Windows.Forms.Panel
    Friend WithEvents TbSQL As System.Windows.Forms.TextBox
    Friend WithEvents CmdSQLClr As System.Windows.Forms.Button
    Friend WithEvents CmdSQLExe As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblPlaceholder As System.Windows.Forms.Label
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelMsg As System.Windows.Forms.Label
    Friend WithEvents mnuMondaiEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAngoSaiten As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewSQL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTable As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewStatusBar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewToolbar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuWindowTileHorizontal As System.Windows.Forms.ToolStripMenuItem

End Class
