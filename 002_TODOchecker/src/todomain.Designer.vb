Partial Class todomain
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(todomain))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.file = New System.Windows.Forms.ToolStripMenuItem()
        Me.f_new = New System.Windows.Forms.ToolStripMenuItem()
        Me.f_open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.f_save = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.f_start = New System.Windows.Forms.ToolStripMenuItem()
        Me.f_fefreshcopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.f_close = New System.Windows.Forms.ToolStripMenuItem()
        Me.task_select = New System.Windows.Forms.ToolStripMenuItem()
        Me.t_before = New System.Windows.Forms.ToolStripMenuItem()
        Me.t_next = New System.Windows.Forms.ToolStripMenuItem()
        Me.tree_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.t_add = New System.Windows.Forms.ToolStripMenuItem()
        Me.t_nam = New System.Windows.Forms.ToolStripMenuItem()
        Me.t_dell = New System.Windows.Forms.ToolStripMenuItem()
        Me.t_csv = New System.Windows.Forms.ToolStripMenuItem()
        Me.list_menu = New System.Windows.Forms.ToolStripMenuItem()
        Me.l_add = New System.Windows.Forms.ToolStripMenuItem()
        Me.l_nam = New System.Windows.Forms.ToolStripMenuItem()
        Me.l_clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.l_dell = New System.Windows.Forms.ToolStripMenuItem()
        Me.l_up = New System.Windows.Forms.ToolStripMenuItem()
        Me.l_down = New System.Windows.Forms.ToolStripMenuItem()
        Me.l_line = New System.Windows.Forms.ToolStripMenuItem()
        Me.l_copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.l_fusen = New System.Windows.Forms.ToolStripMenuItem()
        Me.day_select = New System.Windows.Forms.ToolStripMenuItem()
        Me.d_before = New System.Windows.Forms.ToolStripMenuItem()
        Me.d_today = New System.Windows.Forms.ToolStripMenuItem()
        Me.d_next = New System.Windows.Forms.ToolStripMenuItem()
        Me.bookmark = New System.Windows.Forms.ToolStripMenuItem()
        Me.b_add = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.b_dell = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.b_select = New System.Windows.Forms.ToolStripMenuItem()
        Me.option_help = New System.Windows.Forms.ToolStripMenuItem()
        Me.edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.S_help = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.ver = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Tb_sch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_todo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_memo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_day = New System.Windows.Forms.ToolStripButton()
        Me.Tb_week = New System.Windows.Forms.ToolStripButton()
        Me.Tb_month = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.Tbl_fusen = New System.Windows.Forms.ToolStripButton()
        Me.Tbl_fusenT = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tbl_fusenORG = New System.Windows.Forms.ToolStripButton()
        Me.Tbl_fusenRU = New System.Windows.Forms.ToolStripButton()
        Me.Tbl_fusenRD = New System.Windows.Forms.ToolStripButton()
        Me.Tbl_fusenLD = New System.Windows.Forms.ToolStripButton()
        Me.Tbl_fusenLU = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tbl_fusenSP = New System.Windows.Forms.ToolStripButton()
        Me.Tf_refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tf_report = New System.Windows.Forms.ToolStripButton()
        Me.Tf_Lastreport = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip5 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Ct_add = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ct_nam = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ct_dell = New System.Windows.Forms.ToolStripMenuItem()
        Me.Ct_csv = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.MonthCalendar1 = New System.Windows.Forms.MonthCalendar()
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip()
        Me.Tb_before = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_now = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_next = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip4 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New TODOchecker.DataGridView()
        Me.C1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.C2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.C6 = New TODOchecker.CalendarColumn()
        Me.C4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Cl_add = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cl_nam = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cl_clear = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cl_dell = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cl_up = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cl_down = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cl_line = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cl_copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cl_fusen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton18 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton19 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton20 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.Tl_add = New System.Windows.Forms.ToolStripButton()
        Me.Tl_nam = New System.Windows.Forms.ToolStripButton()
        Me.Tl_clear = New System.Windows.Forms.ToolStripButton()
        Me.Tl_dell = New System.Windows.Forms.ToolStripButton()
        Me.Tl_up = New System.Windows.Forms.ToolStripButton()
        Me.Tl_down = New System.Windows.Forms.ToolStripButton()
        Me.Tl_line = New System.Windows.Forms.ToolStripButton()
        Me.Tl_copy = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tl_cflg = New System.Windows.Forms.ToolStripButton()
        Me.Tl_sort = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tl_fusen = New System.Windows.Forms.ToolStripButton()
        Me.Tl_start = New System.Windows.Forms.ToolStripButton()
        Me.Tl_clip = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tl_print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tl_alltodaywork = New System.Windows.Forms.ToolStripButton()
        Me.Tl_gotodo = New System.Windows.Forms.ToolStripButton()
        Me.Tl_todaywork = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip3 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CalendarColumn1 = New TODOchecker.CalendarColumn()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ToolStrip6 = New System.Windows.Forms.ToolStrip()
        Me.Tb_oneday = New System.Windows.Forms.ToolStripButton()
        Me.Tb_weekday = New System.Windows.Forms.ToolStripButton()
        Me.Tb_monthday = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_limit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tb_Stask = New System.Windows.Forms.ToolStripButton()
        Me.Tb_soonlimit = New System.Windows.Forms.ToolStripButton()
        Me.Tb_Dtask = New System.Windows.Forms.ToolStripButton()
        Me.Tb_Wtask = New System.Windows.Forms.ToolStripButton()
        Me.Tb_Mtask = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tl_checkS = New System.Windows.Forms.ToolStripLabel()
        Me.Tl_mcheckS = New System.Windows.Forms.ToolStripLabel()
        Me.Tl_checkT = New System.Windows.Forms.ToolStripLabel()
        Me.Tl_mcheckT = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.Tt_add = New System.Windows.Forms.ToolStripButton()
        Me.Tt_nam = New System.Windows.Forms.ToolStripButton()
        Me.Tt_dell = New System.Windows.Forms.ToolStripButton()
        Me.Tt_csv = New System.Windows.Forms.ToolStripButton()
        Me.Tt_input_csv = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip2 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.StatusStrip6 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainMenu1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        Me.StatusStrip5.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.ToolStrip8.SuspendLayout()
        Me.StatusStrip4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.ToolStrip5.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.StatusStrip3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.StatusStrip2.SuspendLayout()
        Me.StatusStrip6.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.file, Me.task_select, Me.tree_menu, Me.list_menu, Me.day_select, Me.bookmark, Me.option_help})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1058, 25)
        Me.MainMenu1.TabIndex = 14
        '
        'file
        '
        Me.file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.f_new, Me.f_open, Me.ToolStripSeparator10, Me.f_save, Me.ToolStripSeparator11, Me.f_start, Me.f_fefreshcopy, Me.ToolStripSeparator12, Me.f_close})
        Me.file.Name = "file"
        Me.file.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.file.Size = New System.Drawing.Size(71, 21)
        Me.file.Text = "ファイル(&F)"
        '
        'f_new
        '
        Me.f_new.Image = CType(resources.GetObject("f_new.Image"), System.Drawing.Image)
        Me.f_new.Name = "f_new"
        Me.f_new.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.f_new.Size = New System.Drawing.Size(235, 22)
        Me.f_new.Text = "データファイル作成"
        '
        'f_open
        '
        Me.f_open.Image = CType(resources.GetObject("f_open.Image"), System.Drawing.Image)
        Me.f_open.Name = "f_open"
        Me.f_open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.f_open.Size = New System.Drawing.Size(235, 22)
        Me.f_open.Text = "データファイルにログイン"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(232, 6)
        '
        'f_save
        '
        Me.f_save.Image = CType(resources.GetObject("f_save.Image"), System.Drawing.Image)
        Me.f_save.Name = "f_save"
        Me.f_save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.f_save.Size = New System.Drawing.Size(235, 22)
        Me.f_save.Text = "名前を付けて保存"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(232, 6)
        '
        'f_start
        '
        Me.f_start.Image = CType(resources.GetObject("f_start.Image"), System.Drawing.Image)
        Me.f_start.Name = "f_start"
        Me.f_start.Size = New System.Drawing.Size(235, 22)
        Me.f_start.Text = "データファイル初期化"
        '
        'f_fefreshcopy
        '
        Me.f_fefreshcopy.Image = CType(resources.GetObject("f_fefreshcopy.Image"), System.Drawing.Image)
        Me.f_fefreshcopy.Name = "f_fefreshcopy"
        Me.f_fefreshcopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.f_fefreshcopy.Size = New System.Drawing.Size(235, 22)
        Me.f_fefreshcopy.Text = "バックアップと最適化"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(232, 6)
        '
        'f_close
        '
        Me.f_close.Image = CType(resources.GetObject("f_close.Image"), System.Drawing.Image)
        Me.f_close.Name = "f_close"
        Me.f_close.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.f_close.Size = New System.Drawing.Size(235, 22)
        Me.f_close.Text = "ログアウト"
        '
        'task_select
        '
        Me.task_select.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.t_before, Me.t_next})
        Me.task_select.Name = "task_select"
        Me.task_select.Size = New System.Drawing.Size(87, 21)
        Me.task_select.Text = "種別選択(&T)"
        '
        't_before
        '
        Me.t_before.Image = CType(resources.GetObject("t_before.Image"), System.Drawing.Image)
        Me.t_before.Name = "t_before"
        Me.t_before.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.t_before.Size = New System.Drawing.Size(229, 22)
        Me.t_before.Text = "前のタスク種別へ"
        '
        't_next
        '
        Me.t_next.Image = CType(resources.GetObject("t_next.Image"), System.Drawing.Image)
        Me.t_next.Name = "t_next"
        Me.t_next.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.t_next.Size = New System.Drawing.Size(229, 22)
        Me.t_next.Text = "次のタスク種別へ"
        '
        'tree_menu
        '
        Me.tree_menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.t_add, Me.t_nam, Me.t_dell, Me.t_csv})
        Me.tree_menu.Name = "tree_menu"
        Me.tree_menu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.tree_menu.Size = New System.Drawing.Size(108, 21)
        Me.tree_menu.Text = "カテゴリー編集(&C)"
        '
        't_add
        '
        Me.t_add.Image = CType(resources.GetObject("t_add.Image"), System.Drawing.Image)
        Me.t_add.Name = "t_add"
        Me.t_add.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.t_add.Size = New System.Drawing.Size(202, 22)
        Me.t_add.Text = "下の階層に追加"
        '
        't_nam
        '
        Me.t_nam.Image = CType(resources.GetObject("t_nam.Image"), System.Drawing.Image)
        Me.t_nam.Name = "t_nam"
        Me.t_nam.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.t_nam.Size = New System.Drawing.Size(202, 22)
        Me.t_nam.Text = "名称の変更"
        '
        't_dell
        '
        Me.t_dell.Image = CType(resources.GetObject("t_dell.Image"), System.Drawing.Image)
        Me.t_dell.Name = "t_dell"
        Me.t_dell.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.t_dell.Size = New System.Drawing.Size(202, 22)
        Me.t_dell.Text = "ツリーの削除"
        '
        't_csv
        '
        Me.t_csv.Image = CType(resources.GetObject("t_csv.Image"), System.Drawing.Image)
        Me.t_csv.Name = "t_csv"
        Me.t_csv.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.t_csv.Size = New System.Drawing.Size(202, 22)
        Me.t_csv.Text = "データ出力"
        '
        'list_menu
        '
        Me.list_menu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.l_add, Me.l_nam, Me.l_clear, Me.l_dell, Me.l_up, Me.l_down, Me.l_line, Me.l_copy, Me.l_fusen})
        Me.list_menu.Name = "list_menu"
        Me.list_menu.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.list_menu.Size = New System.Drawing.Size(116, 21)
        Me.list_menu.Text = "項目編集・記録(&I)"
        '
        'l_add
        '
        Me.l_add.Image = CType(resources.GetObject("l_add.Image"), System.Drawing.Image)
        Me.l_add.Name = "l_add"
        Me.l_add.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.l_add.Size = New System.Drawing.Size(228, 22)
        Me.l_add.Text = "項目の追加"
        '
        'l_nam
        '
        Me.l_nam.Image = CType(resources.GetObject("l_nam.Image"), System.Drawing.Image)
        Me.l_nam.Name = "l_nam"
        Me.l_nam.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.l_nam.Size = New System.Drawing.Size(228, 22)
        Me.l_nam.Text = "名称の変更"
        '
        'l_clear
        '
        Me.l_clear.Image = CType(resources.GetObject("l_clear.Image"), System.Drawing.Image)
        Me.l_clear.Name = "l_clear"
        Me.l_clear.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.l_clear.Size = New System.Drawing.Size(228, 22)
        Me.l_clear.Text = "名称のクリア"
        '
        'l_dell
        '
        Me.l_dell.Image = CType(resources.GetObject("l_dell.Image"), System.Drawing.Image)
        Me.l_dell.Name = "l_dell"
        Me.l_dell.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.l_dell.Size = New System.Drawing.Size(228, 22)
        Me.l_dell.Text = "項目の削除"
        '
        'l_up
        '
        Me.l_up.Image = CType(resources.GetObject("l_up.Image"), System.Drawing.Image)
        Me.l_up.Name = "l_up"
        Me.l_up.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.l_up.Size = New System.Drawing.Size(228, 22)
        Me.l_up.Text = "上へ移動"
        '
        'l_down
        '
        Me.l_down.Image = CType(resources.GetObject("l_down.Image"), System.Drawing.Image)
        Me.l_down.Name = "l_down"
        Me.l_down.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.l_down.Size = New System.Drawing.Size(228, 22)
        Me.l_down.Text = "下へ移動"
        '
        'l_line
        '
        Me.l_line.Image = CType(resources.GetObject("l_line.Image"), System.Drawing.Image)
        Me.l_line.Name = "l_line"
        Me.l_line.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.l_line.Size = New System.Drawing.Size(228, 22)
        Me.l_line.Text = "区切り線追加"
        '
        'l_copy
        '
        Me.l_copy.Image = CType(resources.GetObject("l_copy.Image"), System.Drawing.Image)
        Me.l_copy.Name = "l_copy"
        Me.l_copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.l_copy.Size = New System.Drawing.Size(228, 22)
        Me.l_copy.Text = "項目の複製"
        '
        'l_fusen
        '
        Me.l_fusen.Image = CType(resources.GetObject("l_fusen.Image"), System.Drawing.Image)
        Me.l_fusen.Name = "l_fusen"
        Me.l_fusen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.l_fusen.Size = New System.Drawing.Size(228, 22)
        Me.l_fusen.Text = "付箋として貼り付ける"
        '
        'day_select
        '
        Me.day_select.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.d_before, Me.d_today, Me.d_next})
        Me.day_select.Name = "day_select"
        Me.day_select.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.day_select.Size = New System.Drawing.Size(89, 21)
        Me.day_select.Text = "日付選択(&D)"
        '
        'd_before
        '
        Me.d_before.Image = CType(resources.GetObject("d_before.Image"), System.Drawing.Image)
        Me.d_before.Name = "d_before"
        Me.d_before.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.d_before.Size = New System.Drawing.Size(204, 22)
        Me.d_before.Text = "前の日付へ"
        '
        'd_today
        '
        Me.d_today.Image = CType(resources.GetObject("d_today.Image"), System.Drawing.Image)
        Me.d_today.Name = "d_today"
        Me.d_today.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.d_today.Size = New System.Drawing.Size(204, 22)
        Me.d_today.Text = "今日へ"
        '
        'd_next
        '
        Me.d_next.Image = CType(resources.GetObject("d_next.Image"), System.Drawing.Image)
        Me.d_next.Name = "d_next"
        Me.d_next.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.d_next.Size = New System.Drawing.Size(204, 22)
        Me.d_next.Text = "次の日付へ"
        '
        'bookmark
        '
        Me.bookmark.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.b_add, Me.ToolStripSeparator5, Me.b_dell, Me.ToolStripSeparator6, Me.b_select})
        Me.bookmark.Name = "bookmark"
        Me.bookmark.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.bookmark.Size = New System.Drawing.Size(90, 21)
        Me.bookmark.Text = "お気に入り(&B)"
        '
        'b_add
        '
        Me.b_add.Image = CType(resources.GetObject("b_add.Image"), System.Drawing.Image)
        Me.b_add.Name = "b_add"
        Me.b_add.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.b_add.Size = New System.Drawing.Size(257, 22)
        Me.b_add.Text = "お気に入りに追加"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(254, 6)
        '
        'b_dell
        '
        Me.b_dell.Image = CType(resources.GetObject("b_dell.Image"), System.Drawing.Image)
        Me.b_dell.Name = "b_dell"
        Me.b_dell.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.b_dell.Size = New System.Drawing.Size(257, 22)
        Me.b_dell.Text = "お気に入りから削除"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(254, 6)
        '
        'b_select
        '
        Me.b_select.Image = CType(resources.GetObject("b_select.Image"), System.Drawing.Image)
        Me.b_select.Name = "b_select"
        Me.b_select.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.b_select.Size = New System.Drawing.Size(257, 22)
        Me.b_select.Text = "お気に入りを選択"
        '
        'option_help
        '
        Me.option_help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.edit, Me.ToolStripSeparator8, Me.S_help, Me.ToolStripSeparator16, Me.ver})
        Me.option_help.Name = "option_help"
        Me.option_help.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.option_help.Size = New System.Drawing.Size(85, 21)
        Me.option_help.Text = "オプション(&O)"
        '
        'edit
        '
        Me.edit.Image = CType(resources.GetObject("edit.Image"), System.Drawing.Image)
        Me.edit.Name = "edit"
        Me.edit.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.edit.Size = New System.Drawing.Size(259, 22)
        Me.edit.Text = "マスタ設定"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(256, 6)
        '
        'S_help
        '
        Me.S_help.Image = CType(resources.GetObject("S_help.Image"), System.Drawing.Image)
        Me.S_help.Name = "S_help"
        Me.S_help.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.S_help.Size = New System.Drawing.Size(259, 22)
        Me.S_help.Text = "紹介動画・バージョンアップ確認"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(256, 6)
        '
        'ver
        '
        Me.ver.Image = CType(resources.GetObject("ver.Image"), System.Drawing.Image)
        Me.ver.Name = "ver"
        Me.ver.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.ver.Size = New System.Drawing.Size(259, 22)
        Me.ver.Text = "バージョン情報・寄付のお願い"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.StatusStrip1)
        Me.Panel1.Location = New System.Drawing.Point(0, 24)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(310, 63)
        Me.Panel1.TabIndex = 15
        '
        'ToolStrip1
        '
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tb_sch, Me.ToolStripSeparator2, Me.Tb_todo, Me.ToolStripSeparator3, Me.Tb_memo, Me.ToolStripSeparator4, Me.Tb_day, Me.Tb_week, Me.Tb_month})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 22)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(310, 40)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'Tb_sch
        '
        Me.Tb_sch.Image = CType(resources.GetObject("Tb_sch.Image"), System.Drawing.Image)
        Me.Tb_sch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_sch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_sch.Name = "Tb_sch"
        Me.Tb_sch.Size = New System.Drawing.Size(51, 37)
        Me.Tb_sch.Text = "予定帳"
        Me.Tb_sch.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 40)
        '
        'Tb_todo
        '
        Me.Tb_todo.Image = CType(resources.GetObject("Tb_todo.Image"), System.Drawing.Image)
        Me.Tb_todo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_todo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_todo.Name = "Tb_todo"
        Me.Tb_todo.Size = New System.Drawing.Size(48, 37)
        Me.Tb_todo.Text = "TODO"
        Me.Tb_todo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 40)
        '
        'Tb_memo
        '
        Me.Tb_memo.Image = CType(resources.GetObject("Tb_memo.Image"), System.Drawing.Image)
        Me.Tb_memo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_memo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_memo.Name = "Tb_memo"
        Me.Tb_memo.Size = New System.Drawing.Size(44, 37)
        Me.Tb_memo.Text = "メモ帳"
        Me.Tb_memo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 40)
        '
        'Tb_day
        '
        Me.Tb_day.Image = CType(resources.GetObject("Tb_day.Image"), System.Drawing.Image)
        Me.Tb_day.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_day.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_day.Name = "Tb_day"
        Me.Tb_day.Size = New System.Drawing.Size(38, 37)
        Me.Tb_day.Text = "日報"
        Me.Tb_day.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tb_week
        '
        Me.Tb_week.Image = CType(resources.GetObject("Tb_week.Image"), System.Drawing.Image)
        Me.Tb_week.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_week.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_week.Name = "Tb_week"
        Me.Tb_week.Size = New System.Drawing.Size(38, 37)
        Me.Tb_week.Text = "週報"
        Me.Tb_week.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tb_month
        '
        Me.Tb_month.Image = CType(resources.GetObject("Tb_month.Image"), System.Drawing.Image)
        Me.Tb_month.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tb_month.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_month.Name = "Tb_month"
        Me.Tb_month.Size = New System.Drawing.Size(38, 37)
        Me.Tb_month.Text = "月報"
        Me.Tb_month.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(310, 22)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(105, 17)
        Me.ToolStripStatusLabel1.Text = "タスク種別選択"
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.Controls.Add(Me.ToolStrip4)
        Me.Panel5.Controls.Add(Me.StatusStrip5)
        Me.Panel5.Location = New System.Drawing.Point(306, 24)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(752, 63)
        Me.Panel5.TabIndex = 17
        '
        'ToolStrip4
        '
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tbl_fusen, Me.Tbl_fusenT, Me.ToolStripSeparator17, Me.Tbl_fusenORG, Me.Tbl_fusenRU, Me.Tbl_fusenRD, Me.Tbl_fusenLD, Me.Tbl_fusenLU, Me.ToolStripSeparator23, Me.Tbl_fusenSP, Me.Tf_refresh, Me.ToolStripSeparator1, Me.Tf_report, Me.Tf_Lastreport})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 22)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(752, 40)
        Me.ToolStrip4.TabIndex = 31
        Me.ToolStrip4.Text = "ToolStrip2"
        '
        'Tbl_fusen
        '
        Me.Tbl_fusen.Image = CType(resources.GetObject("Tbl_fusen.Image"), System.Drawing.Image)
        Me.Tbl_fusen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_fusen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tbl_fusen.Name = "Tbl_fusen"
        Me.Tbl_fusen.Size = New System.Drawing.Size(51, 37)
        Me.Tbl_fusen.Text = "全表示"
        Me.Tbl_fusen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tbl_fusenT
        '
        Me.Tbl_fusenT.Image = CType(resources.GetObject("Tbl_fusenT.Image"), System.Drawing.Image)
        Me.Tbl_fusenT.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_fusenT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tbl_fusenT.Name = "Tbl_fusenT"
        Me.Tbl_fusenT.Size = New System.Drawing.Size(51, 37)
        Me.Tbl_fusenT.Text = "最前面"
        Me.Tbl_fusenT.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 40)
        '
        'Tbl_fusenORG
        '
        Me.Tbl_fusenORG.Checked = True
        Me.Tbl_fusenORG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tbl_fusenORG.Image = CType(resources.GetObject("Tbl_fusenORG.Image"), System.Drawing.Image)
        Me.Tbl_fusenORG.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_fusenORG.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tbl_fusenORG.Name = "Tbl_fusenORG"
        Me.Tbl_fusenORG.Size = New System.Drawing.Size(38, 37)
        Me.Tbl_fusenORG.Text = "指定"
        Me.Tbl_fusenORG.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tbl_fusenRU
        '
        Me.Tbl_fusenRU.Image = CType(resources.GetObject("Tbl_fusenRU.Image"), System.Drawing.Image)
        Me.Tbl_fusenRU.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_fusenRU.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tbl_fusenRU.Name = "Tbl_fusenRU"
        Me.Tbl_fusenRU.Size = New System.Drawing.Size(38, 37)
        Me.Tbl_fusenRU.Text = "右上"
        Me.Tbl_fusenRU.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tbl_fusenRD
        '
        Me.Tbl_fusenRD.Image = CType(resources.GetObject("Tbl_fusenRD.Image"), System.Drawing.Image)
        Me.Tbl_fusenRD.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_fusenRD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tbl_fusenRD.Name = "Tbl_fusenRD"
        Me.Tbl_fusenRD.Size = New System.Drawing.Size(38, 37)
        Me.Tbl_fusenRD.Text = "右下"
        Me.Tbl_fusenRD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tbl_fusenLD
        '
        Me.Tbl_fusenLD.Image = CType(resources.GetObject("Tbl_fusenLD.Image"), System.Drawing.Image)
        Me.Tbl_fusenLD.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_fusenLD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tbl_fusenLD.Name = "Tbl_fusenLD"
        Me.Tbl_fusenLD.Size = New System.Drawing.Size(38, 37)
        Me.Tbl_fusenLD.Text = "左下"
        Me.Tbl_fusenLD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tbl_fusenLU
        '
        Me.Tbl_fusenLU.Image = CType(resources.GetObject("Tbl_fusenLU.Image"), System.Drawing.Image)
        Me.Tbl_fusenLU.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_fusenLU.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tbl_fusenLU.Name = "Tbl_fusenLU"
        Me.Tbl_fusenLU.Size = New System.Drawing.Size(38, 37)
        Me.Tbl_fusenLU.Text = "左上"
        Me.Tbl_fusenLU.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(6, 40)
        '
        'Tbl_fusenSP
        '
        Me.Tbl_fusenSP.Image = CType(resources.GetObject("Tbl_fusenSP.Image"), System.Drawing.Image)
        Me.Tbl_fusenSP.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tbl_fusenSP.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tbl_fusenSP.Name = "Tbl_fusenSP"
        Me.Tbl_fusenSP.Size = New System.Drawing.Size(38, 37)
        Me.Tbl_fusenSP.Text = "受信"
        Me.Tbl_fusenSP.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tf_refresh
        '
        Me.Tf_refresh.Image = CType(resources.GetObject("Tf_refresh.Image"), System.Drawing.Image)
        Me.Tf_refresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tf_refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tf_refresh.Name = "Tf_refresh"
        Me.Tf_refresh.Size = New System.Drawing.Size(38, 37)
        Me.Tf_refresh.Text = "更新"
        Me.Tf_refresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 40)
        '
        'Tf_report
        '
        Me.Tf_report.Image = CType(resources.GetObject("Tf_report.Image"), System.Drawing.Image)
        Me.Tf_report.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tf_report.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tf_report.Name = "Tf_report"
        Me.Tf_report.Size = New System.Drawing.Size(49, 37)
        Me.Tf_report.Text = "レポート"
        Me.Tf_report.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tf_Lastreport
        '
        Me.Tf_Lastreport.Image = CType(resources.GetObject("Tf_Lastreport.Image"), System.Drawing.Image)
        Me.Tf_Lastreport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tf_Lastreport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tf_Lastreport.Name = "Tf_Lastreport"
        Me.Tf_Lastreport.Size = New System.Drawing.Size(73, 37)
        Me.Tf_Lastreport.Text = "去年と比較"
        Me.Tf_Lastreport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip5
        '
        Me.StatusStrip5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StatusStrip5.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel5})
        Me.StatusStrip5.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip5.Name = "StatusStrip5"
        Me.StatusStrip5.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip5.Size = New System.Drawing.Size(752, 22)
        Me.StatusStrip5.TabIndex = 30
        Me.StatusStrip5.Text = "StatusStrip6"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(226, 17)
        Me.ToolStripStatusLabel5.Text = "付箋設定／受信・更新／レポート"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "fol_cl_g.ico")
        Me.ImageList1.Images.SetKeyName(1, "fol_text_g.ico")
        Me.ImageList1.Images.SetKeyName(2, "person_g.ico")
        Me.ImageList1.Images.SetKeyName(3, "person_w.ico")
        Me.ImageList1.Images.SetKeyName(4, "fol_cl_r.ico")
        Me.ImageList1.Images.SetKeyName(5, "fol_text_r.ico")
        Me.ImageList1.Images.SetKeyName(6, "fol_cl_y.ico")
        Me.ImageList1.Images.SetKeyName(7, "fol_text_yb.ico")
        Me.ImageList1.Images.SetKeyName(8, "fol_cl_p.ico")
        Me.ImageList1.Images.SetKeyName(9, "fol_text_p.ico")
        Me.ImageList1.Images.SetKeyName(10, "fol_cl_b.ico")
        Me.ImageList1.Images.SetKeyName(11, "fol_text_b.ico")
        Me.ImageList1.Images.SetKeyName(12, "fol_cl_d.ico")
        Me.ImageList1.Images.SetKeyName(13, "fol_text_d.ico")
        Me.ImageList1.Images.SetKeyName(14, "book_open_r.ico")
        Me.ImageList1.Images.SetKeyName(15, "book_open_y.ico")
        Me.ImageList1.Images.SetKeyName(16, "book_open_g.ico")
        Me.ImageList1.Images.SetKeyName(17, "book_open_p.ico")
        Me.ImageList1.Images.SetKeyName(18, "book_open_b.ico")
        Me.ImageList1.Images.SetKeyName(19, "book_open_w.ico")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Ct_add, Me.Ct_nam, Me.Ct_dell, Me.Ct_csv})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(163, 92)
        '
        'Ct_add
        '
        Me.Ct_add.Image = CType(resources.GetObject("Ct_add.Image"), System.Drawing.Image)
        Me.Ct_add.Name = "Ct_add"
        Me.Ct_add.Size = New System.Drawing.Size(162, 22)
        Me.Ct_add.Text = "下の階層に追加"
        '
        'Ct_nam
        '
        Me.Ct_nam.Image = CType(resources.GetObject("Ct_nam.Image"), System.Drawing.Image)
        Me.Ct_nam.Name = "Ct_nam"
        Me.Ct_nam.Size = New System.Drawing.Size(162, 22)
        Me.Ct_nam.Text = "名称の変更"
        '
        'Ct_dell
        '
        Me.Ct_dell.Image = CType(resources.GetObject("Ct_dell.Image"), System.Drawing.Image)
        Me.Ct_dell.Name = "Ct_dell"
        Me.Ct_dell.Size = New System.Drawing.Size(162, 22)
        Me.Ct_dell.Text = "ツリーの削除"
        '
        'Ct_csv
        '
        Me.Ct_csv.Image = CType(resources.GetObject("Ct_csv.Image"), System.Drawing.Image)
        Me.Ct_csv.Name = "Ct_csv"
        Me.Ct_csv.Size = New System.Drawing.Size(162, 22)
        Me.Ct_csv.Text = "データ出力"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.SystemColors.Control
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel4.Controls.Add(Me.MonthCalendar1)
        Me.Panel4.Controls.Add(Me.ToolStrip8)
        Me.Panel4.Controls.Add(Me.StatusStrip4)
        Me.Panel4.Location = New System.Drawing.Point(0, 389)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(212, 215)
        Me.Panel4.TabIndex = 32
        '
        'MonthCalendar1
        '
        Me.MonthCalendar1.AllowDrop = True
        Me.MonthCalendar1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MonthCalendar1.Location = New System.Drawing.Point(-2, 47)
        Me.MonthCalendar1.MaxSelectionCount = 1
        Me.MonthCalendar1.Name = "MonthCalendar1"
        Me.MonthCalendar1.TabIndex = 5
        Me.MonthCalendar1.TitleBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MonthCalendar1.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        '
        'ToolStrip8
        '
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tb_before, Me.ToolStripSeparator14, Me.Tb_now, Me.ToolStripSeparator15, Me.Tb_next})
        Me.ToolStrip8.Location = New System.Drawing.Point(0, 22)
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.Size = New System.Drawing.Size(208, 25)
        Me.ToolStrip8.TabIndex = 4
        Me.ToolStrip8.Text = "ToolStrip8"
        '
        'Tb_before
        '
        Me.Tb_before.Image = CType(resources.GetObject("Tb_before.Image"), System.Drawing.Image)
        Me.Tb_before.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_before.Name = "Tb_before"
        Me.Tb_before.Size = New System.Drawing.Size(52, 22)
        Me.Tb_before.Text = "前へ"
        Me.Tb_before.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'Tb_now
        '
        Me.Tb_now.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_now.Name = "Tb_now"
        Me.Tb_now.Size = New System.Drawing.Size(49, 22)
        Me.Tb_now.Text = "今日へ"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'Tb_next
        '
        Me.Tb_next.Image = CType(resources.GetObject("Tb_next.Image"), System.Drawing.Image)
        Me.Tb_next.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_next.Name = "Tb_next"
        Me.Tb_next.Size = New System.Drawing.Size(52, 22)
        Me.Tb_next.Text = "次へ"
        '
        'StatusStrip4
        '
        Me.StatusStrip4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StatusStrip4.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel4})
        Me.StatusStrip4.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip4.Name = "StatusStrip4"
        Me.StatusStrip4.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip4.Size = New System.Drawing.Size(208, 22)
        Me.StatusStrip4.TabIndex = 0
        Me.StatusStrip4.Text = "StatusStrip4"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(144, 17)
        Me.ToolStripStatusLabel4.Text = "日付選択・期限指定"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel3.Controls.Add(Me.DataGridView1)
        Me.Panel3.Controls.Add(Me.ToolStrip5)
        Me.Panel3.Controls.Add(Me.ToolStrip3)
        Me.Panel3.Controls.Add(Me.StatusStrip3)
        Me.Panel3.Location = New System.Drawing.Point(211, 83)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(847, 517)
        Me.Panel3.TabIndex = 33
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.SystemColors.Window
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.C1, Me.C2, Me.C6, Me.C4, Me.C3, Me.C5, Me.C7})
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip2
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.GridColor = System.Drawing.Color.Silver
        Me.DataGridView1.Location = New System.Drawing.Point(24, 62)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(819, 451)
        Me.DataGridView1.TabIndex = 2
        '
        'C1
        '
        Me.C1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.C1.DefaultCellStyle = DataGridViewCellStyle3
        Me.C1.HeaderText = "ﾏｰｸ"
        Me.C1.Name = "C1"
        Me.C1.ReadOnly = True
        Me.C1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.C1.Width = 40
        '
        'C2
        '
        Me.C2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        Me.C2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.C2.HeaderText = "実施"
        Me.C2.Name = "C2"
        Me.C2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.C2.Width = 35
        '
        'C6
        '
        Me.C6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.C6.FillWeight = 90.0!
        Me.C6.HeaderText = "日付"
        Me.C6.Name = "C6"
        Me.C6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.C6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.C6.Width = 90
        '
        'C4
        '
        Me.C4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.C4.FillWeight = 70.0!
        Me.C4.HeaderText = "期限"
        Me.C4.Name = "C4"
        Me.C4.ReadOnly = True
        Me.C4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.C4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.C4.Width = 70
        '
        'C3
        '
        Me.C3.FillWeight = 140.3509!
        Me.C3.HeaderText = "項目名"
        Me.C3.MaxInputLength = 512
        Me.C3.Name = "C3"
        Me.C3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C5
        '
        Me.C5.FillWeight = 59.64912!
        Me.C5.HeaderText = "記録"
        Me.C5.MaxInputLength = 512
        Me.C5.Name = "C5"
        Me.C5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.C5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C7
        '
        Me.C7.HeaderText = "ソート順"
        Me.C7.Name = "C7"
        Me.C7.ReadOnly = True
        Me.C7.Visible = False
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cl_add, Me.Cl_nam, Me.Cl_clear, Me.Cl_dell, Me.Cl_up, Me.Cl_down, Me.Cl_line, Me.Cl_copy, Me.Cl_fusen})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(186, 202)
        '
        'Cl_add
        '
        Me.Cl_add.Image = CType(resources.GetObject("Cl_add.Image"), System.Drawing.Image)
        Me.Cl_add.Name = "Cl_add"
        Me.Cl_add.Size = New System.Drawing.Size(185, 22)
        Me.Cl_add.Text = "項目の追加"
        '
        'Cl_nam
        '
        Me.Cl_nam.Image = CType(resources.GetObject("Cl_nam.Image"), System.Drawing.Image)
        Me.Cl_nam.Name = "Cl_nam"
        Me.Cl_nam.Size = New System.Drawing.Size(185, 22)
        Me.Cl_nam.Text = "名称の変更"
        '
        'Cl_clear
        '
        Me.Cl_clear.Image = CType(resources.GetObject("Cl_clear.Image"), System.Drawing.Image)
        Me.Cl_clear.Name = "Cl_clear"
        Me.Cl_clear.Size = New System.Drawing.Size(185, 22)
        Me.Cl_clear.Text = "名称のクリア"
        '
        'Cl_dell
        '
        Me.Cl_dell.Image = CType(resources.GetObject("Cl_dell.Image"), System.Drawing.Image)
        Me.Cl_dell.Name = "Cl_dell"
        Me.Cl_dell.Size = New System.Drawing.Size(185, 22)
        Me.Cl_dell.Text = "項目の削除"
        '
        'Cl_up
        '
        Me.Cl_up.Image = CType(resources.GetObject("Cl_up.Image"), System.Drawing.Image)
        Me.Cl_up.Name = "Cl_up"
        Me.Cl_up.Size = New System.Drawing.Size(185, 22)
        Me.Cl_up.Text = "上へ移動"
        '
        'Cl_down
        '
        Me.Cl_down.Image = CType(resources.GetObject("Cl_down.Image"), System.Drawing.Image)
        Me.Cl_down.Name = "Cl_down"
        Me.Cl_down.Size = New System.Drawing.Size(185, 22)
        Me.Cl_down.Text = "下へ移動"
        '
        'Cl_line
        '
        Me.Cl_line.Image = CType(resources.GetObject("Cl_line.Image"), System.Drawing.Image)
        Me.Cl_line.Name = "Cl_line"
        Me.Cl_line.Size = New System.Drawing.Size(185, 22)
        Me.Cl_line.Text = "区切り線追加"
        '
        'Cl_copy
        '
        Me.Cl_copy.Image = CType(resources.GetObject("Cl_copy.Image"), System.Drawing.Image)
        Me.Cl_copy.Name = "Cl_copy"
        Me.Cl_copy.Size = New System.Drawing.Size(185, 22)
        Me.Cl_copy.Text = "項目の複製"
        '
        'Cl_fusen
        '
        Me.Cl_fusen.Image = CType(resources.GetObject("Cl_fusen.Image"), System.Drawing.Image)
        Me.Cl_fusen.Name = "Cl_fusen"
        Me.Cl_fusen.Size = New System.Drawing.Size(185, 22)
        Me.Cl_fusen.Text = "付箋として貼り付ける"
        '
        'ToolStrip5
        '
        Me.ToolStrip5.AllowDrop = True
        Me.ToolStrip5.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip5.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton6, Me.ToolStripButton7, Me.ToolStripButton8, Me.ToolStripButton9, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripButton14, Me.ToolStripButton15, Me.ToolStripButton16, Me.ToolStripButton17, Me.ToolStripButton18, Me.ToolStripButton19, Me.ToolStripButton20})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 62)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(24, 451)
        Me.ToolStrip5.TabIndex = 22
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton1.Tag = "1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton2.Tag = "2"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton3.Tag = "3"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton4.Tag = "4"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton5.Tag = "5"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton6.Tag = "6"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton7.Tag = "7"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton8.Tag = "8"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton9.Tag = "9"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton10.Tag = "10"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton11.Tag = "11"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton12.Tag = "12"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton13.Tag = "13"
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton14.Tag = "14"
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton15.Tag = "15"
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton16.Tag = "16"
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton17.Tag = "17"
        '
        'ToolStripButton18
        '
        Me.ToolStripButton18.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton18.Image = CType(resources.GetObject("ToolStripButton18.Image"), System.Drawing.Image)
        Me.ToolStripButton18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton18.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton18.Name = "ToolStripButton18"
        Me.ToolStripButton18.Size = New System.Drawing.Size(21, 20)
        Me.ToolStripButton18.Tag = "18"
        '
        'ToolStripButton19
        '
        Me.ToolStripButton19.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton19.Image = CType(resources.GetObject("ToolStripButton19.Image"), System.Drawing.Image)
        Me.ToolStripButton19.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton19.Name = "ToolStripButton19"
        Me.ToolStripButton19.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton19.Tag = "19"
        Me.ToolStripButton19.Text = "ToolStripButton19"
        '
        'ToolStripButton20
        '
        Me.ToolStripButton20.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton20.Image = CType(resources.GetObject("ToolStripButton20.Image"), System.Drawing.Image)
        Me.ToolStripButton20.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton20.Name = "ToolStripButton20"
        Me.ToolStripButton20.Size = New System.Drawing.Size(23, 20)
        Me.ToolStripButton20.Tag = "20"
        Me.ToolStripButton20.Text = "ToolStripButton20"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tl_add, Me.Tl_nam, Me.Tl_clear, Me.Tl_dell, Me.Tl_up, Me.Tl_down, Me.Tl_line, Me.Tl_copy, Me.ToolStripSeparator7, Me.Tl_cflg, Me.Tl_sort, Me.ToolStripSeparator21, Me.Tl_fusen, Me.Tl_start, Me.Tl_clip, Me.ToolStripSeparator22, Me.Tl_print, Me.ToolStripSeparator13, Me.Tl_alltodaywork, Me.Tl_gotodo, Me.Tl_todaywork})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 22)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(843, 40)
        Me.ToolStrip3.TabIndex = 21
        Me.ToolStrip3.Text = "ToolStrip2"
        '
        'Tl_add
        '
        Me.Tl_add.Image = CType(resources.GetObject("Tl_add.Image"), System.Drawing.Image)
        Me.Tl_add.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_add.Name = "Tl_add"
        Me.Tl_add.Size = New System.Drawing.Size(38, 37)
        Me.Tl_add.Text = "追加"
        Me.Tl_add.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_nam
        '
        Me.Tl_nam.Image = CType(resources.GetObject("Tl_nam.Image"), System.Drawing.Image)
        Me.Tl_nam.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_nam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_nam.Name = "Tl_nam"
        Me.Tl_nam.Size = New System.Drawing.Size(38, 37)
        Me.Tl_nam.Text = "変更"
        Me.Tl_nam.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_clear
        '
        Me.Tl_clear.Image = CType(resources.GetObject("Tl_clear.Image"), System.Drawing.Image)
        Me.Tl_clear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_clear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_clear.Name = "Tl_clear"
        Me.Tl_clear.Size = New System.Drawing.Size(41, 37)
        Me.Tl_clear.Text = "クリア"
        Me.Tl_clear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_dell
        '
        Me.Tl_dell.Image = CType(resources.GetObject("Tl_dell.Image"), System.Drawing.Image)
        Me.Tl_dell.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_dell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_dell.Name = "Tl_dell"
        Me.Tl_dell.Size = New System.Drawing.Size(38, 37)
        Me.Tl_dell.Text = "削除"
        Me.Tl_dell.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_up
        '
        Me.Tl_up.Image = CType(resources.GetObject("Tl_up.Image"), System.Drawing.Image)
        Me.Tl_up.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_up.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_up.Name = "Tl_up"
        Me.Tl_up.Size = New System.Drawing.Size(36, 37)
        Me.Tl_up.Text = "上へ"
        Me.Tl_up.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_down
        '
        Me.Tl_down.Image = CType(resources.GetObject("Tl_down.Image"), System.Drawing.Image)
        Me.Tl_down.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_down.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_down.Name = "Tl_down"
        Me.Tl_down.Size = New System.Drawing.Size(36, 37)
        Me.Tl_down.Text = "下へ"
        Me.Tl_down.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_line
        '
        Me.Tl_line.Image = CType(resources.GetObject("Tl_line.Image"), System.Drawing.Image)
        Me.Tl_line.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_line.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_line.Name = "Tl_line"
        Me.Tl_line.Size = New System.Drawing.Size(47, 37)
        Me.Tl_line.Text = "区切り"
        Me.Tl_line.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_copy
        '
        Me.Tl_copy.Image = CType(resources.GetObject("Tl_copy.Image"), System.Drawing.Image)
        Me.Tl_copy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_copy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_copy.Name = "Tl_copy"
        Me.Tl_copy.Size = New System.Drawing.Size(38, 37)
        Me.Tl_copy.Text = "複製"
        Me.Tl_copy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 40)
        '
        'Tl_cflg
        '
        Me.Tl_cflg.CheckOnClick = True
        Me.Tl_cflg.Image = CType(resources.GetObject("Tl_cflg.Image"), System.Drawing.Image)
        Me.Tl_cflg.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_cflg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_cflg.Name = "Tl_cflg"
        Me.Tl_cflg.Size = New System.Drawing.Size(51, 37)
        Me.Tl_cflg.Text = "済表示"
        Me.Tl_cflg.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_sort
        '
        Me.Tl_sort.CheckOnClick = True
        Me.Tl_sort.Image = CType(resources.GetObject("Tl_sort.Image"), System.Drawing.Image)
        Me.Tl_sort.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_sort.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_sort.Name = "Tl_sort"
        Me.Tl_sort.Size = New System.Drawing.Size(51, 37)
        Me.Tl_sort.Text = "期限順"
        Me.Tl_sort.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 40)
        '
        'Tl_fusen
        '
        Me.Tl_fusen.BackColor = System.Drawing.SystemColors.Control
        Me.Tl_fusen.Checked = True
        Me.Tl_fusen.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tl_fusen.Font = New System.Drawing.Font("Yu Gothic UI", 9.75!)
        Me.Tl_fusen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Tl_fusen.Image = CType(resources.GetObject("Tl_fusen.Image"), System.Drawing.Image)
        Me.Tl_fusen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_fusen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_fusen.Name = "Tl_fusen"
        Me.Tl_fusen.Size = New System.Drawing.Size(38, 37)
        Me.Tl_fusen.Text = "付箋"
        Me.Tl_fusen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_start
        '
        Me.Tl_start.Image = CType(resources.GetObject("Tl_start.Image"), System.Drawing.Image)
        Me.Tl_start.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_start.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_start.Name = "Tl_start"
        Me.Tl_start.Size = New System.Drawing.Size(38, 37)
        Me.Tl_start.Text = "起動"
        Me.Tl_start.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_clip
        '
        Me.Tl_clip.Image = CType(resources.GetObject("Tl_clip.Image"), System.Drawing.Image)
        Me.Tl_clip.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_clip.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_clip.Name = "Tl_clip"
        Me.Tl_clip.Size = New System.Drawing.Size(77, 37)
        Me.Tl_clip.Text = "クリップボード"
        Me.Tl_clip.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 40)
        '
        'Tl_print
        '
        Me.Tl_print.Image = CType(resources.GetObject("Tl_print.Image"), System.Drawing.Image)
        Me.Tl_print.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_print.Name = "Tl_print"
        Me.Tl_print.Size = New System.Drawing.Size(38, 37)
        Me.Tl_print.Text = "印刷"
        Me.Tl_print.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 40)
        '
        'Tl_alltodaywork
        '
        Me.Tl_alltodaywork.Image = CType(resources.GetObject("Tl_alltodaywork.Image"), System.Drawing.Image)
        Me.Tl_alltodaywork.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_alltodaywork.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_alltodaywork.Name = "Tl_alltodaywork"
        Me.Tl_alltodaywork.Size = New System.Drawing.Size(72, 37)
        Me.Tl_alltodaywork.Text = "全て今日へ"
        Me.Tl_alltodaywork.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_gotodo
        '
        Me.Tl_gotodo.Image = CType(resources.GetObject("Tl_gotodo.Image"), System.Drawing.Image)
        Me.Tl_gotodo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_gotodo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_gotodo.Name = "Tl_gotodo"
        Me.Tl_gotodo.Size = New System.Drawing.Size(59, 37)
        Me.Tl_gotodo.Text = "TODOへ"
        Me.Tl_gotodo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tl_todaywork
        '
        Me.Tl_todaywork.Image = CType(resources.GetObject("Tl_todaywork.Image"), System.Drawing.Image)
        Me.Tl_todaywork.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tl_todaywork.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tl_todaywork.Name = "Tl_todaywork"
        Me.Tl_todaywork.Size = New System.Drawing.Size(86, 37)
        Me.Tl_todaywork.Text = "今日の予定へ"
        Me.Tl_todaywork.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip3
        '
        Me.StatusStrip3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StatusStrip3.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel3})
        Me.StatusStrip3.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip3.Name = "StatusStrip3"
        Me.StatusStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip3.Size = New System.Drawing.Size(843, 22)
        Me.StatusStrip3.TabIndex = 20
        Me.StatusStrip3.Text = "StatusStrip5"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(259, 17)
        Me.ToolStripStatusLabel3.Text = "項目編集・記録 (改行はShift+Enter)"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "OMI (*.omi)|*.omi"
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "OMI (*.omi)|*.omi"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "noimage.ico")
        Me.ImageList2.Images.SetKeyName(1, "!_red.ico")
        Me.ImageList2.Images.SetKeyName(2, "!_yellow.ico")
        Me.ImageList2.Images.SetKeyName(3, "!_green.ico")
        Me.ImageList2.Images.SetKeyName(4, "!_blue.ico")
        Me.ImageList2.Images.SetKeyName(5, "!_black.ico")
        Me.ImageList2.Images.SetKeyName(6, "mark_heart.ico")
        Me.ImageList2.Images.SetKeyName(7, "mark_check.ico")
        Me.ImageList2.Images.SetKeyName(8, "mark_start.ico")
        Me.ImageList2.Images.SetKeyName(9, "mark_o.ico")
        Me.ImageList2.Images.SetKeyName(10, "mark_x.ico")
        Me.ImageList2.Images.SetKeyName(11, "white_1.ico")
        Me.ImageList2.Images.SetKeyName(12, "white_2.ico")
        Me.ImageList2.Images.SetKeyName(13, "white_3.ico")
        Me.ImageList2.Images.SetKeyName(14, "white_4.ico")
        Me.ImageList2.Images.SetKeyName(15, "white_5.ico")
        Me.ImageList2.Images.SetKeyName(16, "man_red.ico")
        Me.ImageList2.Images.SetKeyName(17, "man_yellow.ico")
        Me.ImageList2.Images.SetKeyName(18, "man_green.ico")
        Me.ImageList2.Images.SetKeyName(19, "man_blue.ico")
        Me.ImageList2.Images.SetKeyName(20, "man_black.ico")
        '
        'PrintDocument1
        '
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'BackgroundWorker1
        '
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.FillWeight = 140.3509!
        Me.DataGridViewTextBoxColumn1.HeaderText = "項目名"
        Me.DataGridViewTextBoxColumn1.MaxInputLength = 512
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 241
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn2.FillWeight = 70.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = "期限"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.FillWeight = 59.64912!
        Me.DataGridViewTextBoxColumn3.HeaderText = "記録"
        Me.DataGridViewTextBoxColumn3.MaxInputLength = 512
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn3.Width = 102
        '
        'CalendarColumn1
        '
        Me.CalendarColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CalendarColumn1.FillWeight = 70.0!
        Me.CalendarColumn1.HeaderText = "日付"
        Me.CalendarColumn1.Name = "CalendarColumn1"
        Me.CalendarColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CalendarColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Programmatic
        Me.CalendarColumn1.Width = 70
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 83)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.StatusStrip2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListView1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.StatusStrip6)
        Me.SplitContainer1.Size = New System.Drawing.Size(211, 306)
        Me.SplitContainer1.SplitterDistance = 279
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 34
        '
        'ToolStrip6
        '
        Me.ToolStrip6.AllowDrop = True
        Me.ToolStrip6.AutoSize = False
        Me.ToolStrip6.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip6.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip6.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tb_oneday, Me.Tb_weekday, Me.Tb_monthday, Me.ToolStripSeparator20, Me.Tb_limit, Me.ToolStripSeparator9, Me.Tb_Stask, Me.Tb_soonlimit, Me.Tb_Dtask, Me.Tb_Wtask, Me.Tb_Mtask, Me.ToolStripSeparator19, Me.Tl_checkS, Me.Tl_mcheckS, Me.Tl_checkT, Me.Tl_mcheckT})
        Me.ToolStrip6.Location = New System.Drawing.Point(0, 62)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Size = New System.Drawing.Size(212, 213)
        Me.ToolStrip6.TabIndex = 28
        Me.ToolStrip6.Text = "ToolStrip7"
        '
        'Tb_oneday
        '
        Me.Tb_oneday.Checked = True
        Me.Tb_oneday.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tb_oneday.Image = CType(resources.GetObject("Tb_oneday.Image"), System.Drawing.Image)
        Me.Tb_oneday.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tb_oneday.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_oneday.Name = "Tb_oneday"
        Me.Tb_oneday.Size = New System.Drawing.Size(210, 21)
        Me.Tb_oneday.Text = "一日の予定"
        '
        'Tb_weekday
        '
        Me.Tb_weekday.Image = CType(resources.GetObject("Tb_weekday.Image"), System.Drawing.Image)
        Me.Tb_weekday.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tb_weekday.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_weekday.Name = "Tb_weekday"
        Me.Tb_weekday.Size = New System.Drawing.Size(210, 21)
        Me.Tb_weekday.Text = "一週間の予定"
        '
        'Tb_monthday
        '
        Me.Tb_monthday.Image = CType(resources.GetObject("Tb_monthday.Image"), System.Drawing.Image)
        Me.Tb_monthday.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tb_monthday.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_monthday.Name = "Tb_monthday"
        Me.Tb_monthday.Size = New System.Drawing.Size(210, 21)
        Me.Tb_monthday.Text = "一ヶ月の予定"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(210, 6)
        '
        'Tb_limit
        '
        Me.Tb_limit.Image = CType(resources.GetObject("Tb_limit.Image"), System.Drawing.Image)
        Me.Tb_limit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tb_limit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_limit.Name = "Tb_limit"
        Me.Tb_limit.Size = New System.Drawing.Size(210, 21)
        Me.Tb_limit.Tag = "4"
        Me.Tb_limit.Text = "期限切れタスク"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(210, 6)
        '
        'Tb_Stask
        '
        Me.Tb_Stask.Image = CType(resources.GetObject("Tb_Stask.Image"), System.Drawing.Image)
        Me.Tb_Stask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tb_Stask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_Stask.Name = "Tb_Stask"
        Me.Tb_Stask.Size = New System.Drawing.Size(210, 21)
        Me.Tb_Stask.Text = "今日の予定"
        '
        'Tb_soonlimit
        '
        Me.Tb_soonlimit.Image = CType(resources.GetObject("Tb_soonlimit.Image"), System.Drawing.Image)
        Me.Tb_soonlimit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tb_soonlimit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_soonlimit.Name = "Tb_soonlimit"
        Me.Tb_soonlimit.Size = New System.Drawing.Size(210, 21)
        Me.Tb_soonlimit.Tag = "5"
        Me.Tb_soonlimit.Text = "期限間近TODO"
        '
        'Tb_Dtask
        '
        Me.Tb_Dtask.Image = CType(resources.GetObject("Tb_Dtask.Image"), System.Drawing.Image)
        Me.Tb_Dtask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tb_Dtask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_Dtask.Name = "Tb_Dtask"
        Me.Tb_Dtask.Size = New System.Drawing.Size(210, 21)
        Me.Tb_Dtask.Tag = "6"
        Me.Tb_Dtask.Text = "未処理の日次タスク"
        '
        'Tb_Wtask
        '
        Me.Tb_Wtask.Image = CType(resources.GetObject("Tb_Wtask.Image"), System.Drawing.Image)
        Me.Tb_Wtask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tb_Wtask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_Wtask.Name = "Tb_Wtask"
        Me.Tb_Wtask.Size = New System.Drawing.Size(134, 21)
        Me.Tb_Wtask.Tag = "7"
        Me.Tb_Wtask.Text = "未処理の週次タスク"
        '
        'Tb_Mtask
        '
        Me.Tb_Mtask.Image = CType(resources.GetObject("Tb_Mtask.Image"), System.Drawing.Image)
        Me.Tb_Mtask.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tb_Mtask.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tb_Mtask.Name = "Tb_Mtask"
        Me.Tb_Mtask.Size = New System.Drawing.Size(134, 21)
        Me.Tb_Mtask.Tag = "8"
        Me.Tb_Mtask.Text = "未処理の月次タスク"
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(6, 23)
        '
        'Tl_checkS
        '
        Me.Tl_checkS.ForeColor = System.Drawing.Color.Gray
        Me.Tl_checkS.Image = CType(resources.GetObject("Tl_checkS.Image"), System.Drawing.Image)
        Me.Tl_checkS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tl_checkS.Name = "Tl_checkS"
        Me.Tl_checkS.Size = New System.Drawing.Size(100, 17)
        Me.Tl_checkS.Text = "チェック済予定"
        '
        'Tl_mcheckS
        '
        Me.Tl_mcheckS.ForeColor = System.Drawing.Color.Gray
        Me.Tl_mcheckS.Image = CType(resources.GetObject("Tl_mcheckS.Image"), System.Drawing.Image)
        Me.Tl_mcheckS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tl_mcheckS.Name = "Tl_mcheckS"
        Me.Tl_mcheckS.Size = New System.Drawing.Size(100, 17)
        Me.Tl_mcheckS.Text = "未チェック予定"
        '
        'Tl_checkT
        '
        Me.Tl_checkT.ForeColor = System.Drawing.Color.Gray
        Me.Tl_checkT.Image = CType(resources.GetObject("Tl_checkT.Image"), System.Drawing.Image)
        Me.Tl_checkT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tl_checkT.Name = "Tl_checkT"
        Me.Tl_checkT.Size = New System.Drawing.Size(110, 17)
        Me.Tl_checkT.Text = "チェック済TODO"
        '
        'Tl_mcheckT
        '
        Me.Tl_mcheckT.ForeColor = System.Drawing.Color.Gray
        Me.Tl_mcheckT.Image = CType(resources.GetObject("Tl_mcheckT.Image"), System.Drawing.Image)
        Me.Tl_mcheckT.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Tl_mcheckT.Name = "Tl_mcheckT"
        Me.Tl_mcheckT.Size = New System.Drawing.Size(110, 17)
        Me.Tl_mcheckT.Text = "未チェックTODO"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(36, 36)
        Me.ToolStrip2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tt_add, Me.Tt_nam, Me.Tt_dell, Me.Tt_csv, Me.Tt_input_csv})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 22)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(207, 40)
        Me.ToolStrip2.TabIndex = 25
        Me.ToolStrip2.Text = "ToolStrip3"
        '
        'Tt_add
        '
        Me.Tt_add.Image = CType(resources.GetObject("Tt_add.Image"), System.Drawing.Image)
        Me.Tt_add.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tt_add.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tt_add.Name = "Tt_add"
        Me.Tt_add.Size = New System.Drawing.Size(38, 37)
        Me.Tt_add.Text = "追加"
        Me.Tt_add.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tt_nam
        '
        Me.Tt_nam.Image = CType(resources.GetObject("Tt_nam.Image"), System.Drawing.Image)
        Me.Tt_nam.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tt_nam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tt_nam.Name = "Tt_nam"
        Me.Tt_nam.Size = New System.Drawing.Size(38, 37)
        Me.Tt_nam.Text = "変更"
        Me.Tt_nam.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tt_dell
        '
        Me.Tt_dell.Image = CType(resources.GetObject("Tt_dell.Image"), System.Drawing.Image)
        Me.Tt_dell.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tt_dell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tt_dell.Name = "Tt_dell"
        Me.Tt_dell.Size = New System.Drawing.Size(38, 37)
        Me.Tt_dell.Text = "削除"
        Me.Tt_dell.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tt_csv
        '
        Me.Tt_csv.Image = CType(resources.GetObject("Tt_csv.Image"), System.Drawing.Image)
        Me.Tt_csv.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tt_csv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tt_csv.Name = "Tt_csv"
        Me.Tt_csv.Size = New System.Drawing.Size(35, 37)
        Me.Tt_csv.Text = "出カ"
        Me.Tt_csv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Tt_input_csv
        '
        Me.Tt_input_csv.Image = CType(resources.GetObject("Tt_input_csv.Image"), System.Drawing.Image)
        Me.Tt_input_csv.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Tt_input_csv.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Tt_input_csv.Name = "Tt_input_csv"
        Me.Tt_input_csv.Size = New System.Drawing.Size(35, 37)
        Me.Tt_input_csv.Text = "入カ"
        Me.Tt_input_csv.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'StatusStrip2
        '
        Me.StatusStrip2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StatusStrip2.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2})
        Me.StatusStrip2.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip2.Name = "StatusStrip2"
        Me.StatusStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip2.Size = New System.Drawing.Size(207, 22)
        Me.StatusStrip2.TabIndex = 24
        Me.StatusStrip2.Text = "StatusStrip3"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(99, 17)
        Me.ToolStripStatusLabel2.Text = "カテゴリー選択"
        '
        'TreeView1
        '
        Me.TreeView1.AllowDrop = True
        Me.TreeView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView1.CausesValidation = False
        Me.TreeView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.TreeView1.HideSelection = False
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Indent = 4
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(0, 60)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 1
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(207, 244)
        Me.TreeView1.TabIndex = 29
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(0, 23)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(209, 45)
        Me.ListView1.TabIndex = 26
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 133
        '
        'StatusStrip6
        '
        Me.StatusStrip6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StatusStrip6.Dock = System.Windows.Forms.DockStyle.Top
        Me.StatusStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel6})
        Me.StatusStrip6.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip6.Name = "StatusStrip6"
        Me.StatusStrip6.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip6.Size = New System.Drawing.Size(207, 22)
        Me.StatusStrip6.TabIndex = 25
        Me.StatusStrip6.Text = "StatusStrip3"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(103, 17)
        Me.ToolStripStatusLabel6.Text = "付箋送信対象"
        '
        'todomain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1058, 602)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "todomain"
        Me.Opacity = 0R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "働き方改革応援アプリTodoChecker"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        Me.StatusStrip5.ResumeLayout(False)
        Me.StatusStrip5.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.StatusStrip4.ResumeLayout(False)
        Me.StatusStrip4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.StatusStrip3.ResumeLayout(False)
        Me.StatusStrip3.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.StatusStrip2.ResumeLayout(False)
        Me.StatusStrip2.PerformLayout()
        Me.StatusStrip6.ResumeLayout(False)
        Me.StatusStrip6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents file As ToolStripMenuItem
    Friend WithEvents f_new As ToolStripMenuItem
    Friend WithEvents f_open As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents f_save As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents f_start As ToolStripMenuItem
    Friend WithEvents f_fefreshcopy As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents f_close As ToolStripMenuItem
    Friend WithEvents task_select As ToolStripMenuItem
    Friend WithEvents day_select As ToolStripMenuItem
    Friend WithEvents bookmark As ToolStripMenuItem
    Friend WithEvents Panel1 As Panel
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents Tb_sch As ToolStripButton
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents Tb_todo As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents Tb_memo As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents Tb_day As ToolStripButton
    Friend WithEvents Tb_week As ToolStripButton
    Friend WithEvents Tb_month As ToolStripButton
    Friend WithEvents Panel5 As Panel
    Friend WithEvents ListView1 As ListView
    Friend WithEvents ColumnHeader1 As ColumnHeader
    Friend WithEvents ColumnHeader2 As ColumnHeader
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents Ct_add As ToolStripMenuItem
    Friend WithEvents Ct_nam As ToolStripMenuItem
    Friend WithEvents Ct_dell As ToolStripMenuItem
    Friend WithEvents Ct_csv As ToolStripMenuItem
    Friend WithEvents Panel4 As Panel
    Friend WithEvents MonthCalendar1 As MonthCalendar
    Friend WithEvents ToolStrip8 As ToolStrip
    Friend WithEvents Tb_before As ToolStripButton
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents Tb_now As ToolStripButton
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents Tb_next As ToolStripButton
    Friend WithEvents Panel3 As Panel
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents C1 As DataGridViewImageColumn
    Friend WithEvents C2 As DataGridViewCheckBoxColumn
    Friend WithEvents C6 As CalendarColumn
    Friend WithEvents C4 As DataGridViewTextBoxColumn
    Friend WithEvents C3 As DataGridViewTextBoxColumn
    Friend WithEvents C5 As DataGridViewTextBoxColumn
    Friend WithEvents C7 As DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
    Friend WithEvents Cl_add As ToolStripMenuItem
    Friend WithEvents Cl_nam As ToolStripMenuItem
    Friend WithEvents Cl_clear As ToolStripMenuItem
    Friend WithEvents Cl_dell As ToolStripMenuItem
    Friend WithEvents Cl_up As ToolStripMenuItem
    Friend WithEvents Cl_down As ToolStripMenuItem
    Friend WithEvents Cl_line As ToolStripMenuItem
    Friend WithEvents Cl_copy As ToolStripMenuItem
    Friend WithEvents Cl_fusen As ToolStripMenuItem
    Friend WithEvents ToolStrip5 As ToolStrip
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents ToolStripButton6 As ToolStripButton
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents ToolStripButton9 As ToolStripButton
    Friend WithEvents ToolStripButton10 As ToolStripButton
    Friend WithEvents ToolStripButton11 As ToolStripButton
    Friend WithEvents ToolStripButton12 As ToolStripButton
    Friend WithEvents ToolStripButton13 As ToolStripButton
    Friend WithEvents ToolStripButton14 As ToolStripButton
    Friend WithEvents ToolStripButton15 As ToolStripButton
    Friend WithEvents ToolStripButton16 As ToolStripButton
    Friend WithEvents ToolStripButton17 As ToolStripButton
    Friend WithEvents ToolStripButton18 As ToolStripButton
    Friend WithEvents ToolStripButton19 As ToolStripButton
    Friend WithEvents ToolStripButton20 As ToolStripButton
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents Tl_add As ToolStripButton
    Friend WithEvents Tl_nam As ToolStripButton
    Friend WithEvents Tl_clear As ToolStripButton
    Friend WithEvents Tl_dell As ToolStripButton
    Friend WithEvents Tl_up As ToolStripButton
    Friend WithEvents Tl_down As ToolStripButton
    Friend WithEvents Tl_line As ToolStripButton
    Friend WithEvents Tl_copy As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents Tl_cflg As ToolStripButton
    Friend WithEvents Tl_sort As ToolStripButton
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents Tl_fusen As ToolStripButton
    Friend WithEvents Tl_start As ToolStripButton
    Friend WithEvents Tl_clip As ToolStripButton
    Friend WithEvents ToolStripSeparator22 As ToolStripSeparator
    Friend WithEvents Tl_print As ToolStripButton
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents Tl_alltodaywork As ToolStripButton
    Friend WithEvents Tl_gotodo As ToolStripButton
    Friend WithEvents Tl_todaywork As ToolStripButton
    Friend WithEvents StatusStrip3 As StatusStrip
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents CalendarColumn1 As CalendarColumn
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents ToolStrip6 As ToolStrip
    Friend WithEvents Tb_oneday As ToolStripButton
    Friend WithEvents Tb_weekday As ToolStripButton
    Friend WithEvents Tb_monthday As ToolStripButton
    Friend WithEvents ToolStripSeparator20 As ToolStripSeparator
    Friend WithEvents Tb_limit As ToolStripButton
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents Tb_Stask As ToolStripButton
    Friend WithEvents Tb_soonlimit As ToolStripButton
    Friend WithEvents Tb_Dtask As ToolStripButton
    Friend WithEvents Tb_Wtask As ToolStripButton
    Friend WithEvents Tb_Mtask As ToolStripButton
    Friend WithEvents ToolStripSeparator19 As ToolStripSeparator
    Friend WithEvents Tl_checkS As ToolStripLabel
    Friend WithEvents Tl_mcheckS As ToolStripLabel
    Friend WithEvents Tl_checkT As ToolStripLabel
    Friend WithEvents Tl_mcheckT As ToolStripLabel
    Friend WithEvents ToolStrip2 As ToolStrip
    Friend WithEvents Tt_add As ToolStripButton
    Friend WithEvents Tt_nam As ToolStripButton
    Friend WithEvents Tt_dell As ToolStripButton
    Friend WithEvents Tt_csv As ToolStripButton
    Friend WithEvents Tt_input_csv As ToolStripButton
    Friend WithEvents StatusStrip2 As StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents StatusStrip5 As StatusStrip
    Friend WithEvents ToolStripStatusLabel5 As ToolStripStatusLabel
    Friend WithEvents StatusStrip4 As StatusStrip
    Friend WithEvents ToolStripStatusLabel4 As ToolStripStatusLabel
    Friend WithEvents StatusStrip6 As StatusStrip
    Friend WithEvents ToolStripStatusLabel6 As ToolStripStatusLabel
    Friend WithEvents ToolStrip4 As ToolStrip
    Friend WithEvents Tbl_fusen As ToolStripButton
    Friend WithEvents Tbl_fusenT As ToolStripButton
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents Tbl_fusenORG As ToolStripButton
    Friend WithEvents Tbl_fusenRU As ToolStripButton
    Friend WithEvents Tbl_fusenRD As ToolStripButton
    Friend WithEvents Tbl_fusenLD As ToolStripButton
    Friend WithEvents Tbl_fusenLU As ToolStripButton
    Friend WithEvents ToolStripSeparator23 As ToolStripSeparator
    Friend WithEvents Tbl_fusenSP As ToolStripButton
    Friend WithEvents Tf_refresh As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Tf_report As ToolStripButton
    Friend WithEvents Tf_Lastreport As ToolStripButton
End Class
