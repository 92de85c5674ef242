<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class start
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(start))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Cfu_Create_fusen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu_sch = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu_todo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu_memo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu_day = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu_week = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu_month = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.C_help = New System.Windows.Forms.ToolStripMenuItem()
        Me.C_ver = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.C_limit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.C_Stask = New System.Windows.Forms.ToolStripMenuItem()
        Me.C_soonlimit = New System.Windows.Forms.ToolStripMenuItem()
        Me.C_Dtask = New System.Windows.Forms.ToolStripMenuItem()
        Me.C_Wtask = New System.Windows.Forms.ToolStripMenuItem()
        Me.C_Mtask = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.C_fusen = New System.Windows.Forms.ToolStripMenuItem()
        Me.C_fusenT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.C_close = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cfu_Create_fusen, Me.ToolStripSeparator2, Me.C_help, Me.C_ver, Me.ToolStripSeparator1, Me.C_limit, Me.ToolStripSeparator6, Me.C_Stask, Me.C_soonlimit, Me.C_Dtask, Me.C_Wtask, Me.C_Mtask, Me.ToolStripSeparator4, Me.C_fusen, Me.C_fusenT, Me.ToolStripSeparator5, Me.C_close})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowCheckMargin = True
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(220, 320)
        '
        'Cfu_Create_fusen
        '
        Me.Cfu_Create_fusen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cfu_sch, Me.Cfu_todo, Me.Cfu_memo, Me.Cfu_day, Me.Cfu_week, Me.Cfu_month})
        Me.Cfu_Create_fusen.Image = CType(resources.GetObject("Cfu_Create_fusen.Image"), System.Drawing.Image)
        Me.Cfu_Create_fusen.Name = "Cfu_Create_fusen"
        Me.Cfu_Create_fusen.Size = New System.Drawing.Size(219, 22)
        Me.Cfu_Create_fusen.Text = "付箋の新規作成"
        '
        'Cfu_sch
        '
        Me.Cfu_sch.Image = CType(resources.GetObject("Cfu_sch.Image"), System.Drawing.Image)
        Me.Cfu_sch.Name = "Cfu_sch"
        Me.Cfu_sch.Size = New System.Drawing.Size(106, 22)
        Me.Cfu_sch.Text = "予定"
        '
        'Cfu_todo
        '
        Me.Cfu_todo.Image = CType(resources.GetObject("Cfu_todo.Image"), System.Drawing.Image)
        Me.Cfu_todo.Name = "Cfu_todo"
        Me.Cfu_todo.Size = New System.Drawing.Size(106, 22)
        Me.Cfu_todo.Text = "TODO"
        '
        'Cfu_memo
        '
        Me.Cfu_memo.Image = CType(resources.GetObject("Cfu_memo.Image"), System.Drawing.Image)
        Me.Cfu_memo.Name = "Cfu_memo"
        Me.Cfu_memo.Size = New System.Drawing.Size(106, 22)
        Me.Cfu_memo.Text = "メモ"
        '
        'Cfu_day
        '
        Me.Cfu_day.Image = CType(resources.GetObject("Cfu_day.Image"), System.Drawing.Image)
        Me.Cfu_day.Name = "Cfu_day"
        Me.Cfu_day.Size = New System.Drawing.Size(106, 22)
        Me.Cfu_day.Text = "日次"
        '
        'Cfu_week
        '
        Me.Cfu_week.Image = CType(resources.GetObject("Cfu_week.Image"), System.Drawing.Image)
        Me.Cfu_week.Name = "Cfu_week"
        Me.Cfu_week.Size = New System.Drawing.Size(106, 22)
        Me.Cfu_week.Text = "週次"
        '
        'Cfu_month
        '
        Me.Cfu_month.Image = CType(resources.GetObject("Cfu_month.Image"), System.Drawing.Image)
        Me.Cfu_month.Name = "Cfu_month"
        Me.Cfu_month.Size = New System.Drawing.Size(106, 22)
        Me.Cfu_month.Text = "月次"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(216, 6)
        '
        'C_help
        '
        Me.C_help.Image = CType(resources.GetObject("C_help.Image"), System.Drawing.Image)
        Me.C_help.Name = "C_help"
        Me.C_help.Size = New System.Drawing.Size(219, 22)
        Me.C_help.Text = "オンラインヘルプ"
        '
        'C_ver
        '
        Me.C_ver.Image = CType(resources.GetObject("C_ver.Image"), System.Drawing.Image)
        Me.C_ver.Name = "C_ver"
        Me.C_ver.Size = New System.Drawing.Size(219, 22)
        Me.C_ver.Text = "バージョン・ライセンス情報"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(216, 6)
        '
        'C_limit
        '
        Me.C_limit.Image = CType(resources.GetObject("C_limit.Image"), System.Drawing.Image)
        Me.C_limit.Name = "C_limit"
        Me.C_limit.Size = New System.Drawing.Size(219, 22)
        Me.C_limit.Text = "期限切れタスク"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(216, 6)
        '
        'C_Stask
        '
        Me.C_Stask.Image = CType(resources.GetObject("C_Stask.Image"), System.Drawing.Image)
        Me.C_Stask.Name = "C_Stask"
        Me.C_Stask.Size = New System.Drawing.Size(219, 22)
        Me.C_Stask.Text = "今日の予定"
        '
        'C_soonlimit
        '
        Me.C_soonlimit.Image = CType(resources.GetObject("C_soonlimit.Image"), System.Drawing.Image)
        Me.C_soonlimit.Name = "C_soonlimit"
        Me.C_soonlimit.Size = New System.Drawing.Size(219, 22)
        Me.C_soonlimit.Text = "期限間近TODO"
        '
        'C_Dtask
        '
        Me.C_Dtask.Image = CType(resources.GetObject("C_Dtask.Image"), System.Drawing.Image)
        Me.C_Dtask.Name = "C_Dtask"
        Me.C_Dtask.Size = New System.Drawing.Size(219, 22)
        Me.C_Dtask.Text = "未処理の日次タスク"
        '
        'C_Wtask
        '
        Me.C_Wtask.Image = CType(resources.GetObject("C_Wtask.Image"), System.Drawing.Image)
        Me.C_Wtask.Name = "C_Wtask"
        Me.C_Wtask.Size = New System.Drawing.Size(219, 22)
        Me.C_Wtask.Text = "未処理の週次タスク"
        '
        'C_Mtask
        '
        Me.C_Mtask.Image = CType(resources.GetObject("C_Mtask.Image"), System.Drawing.Image)
        Me.C_Mtask.Name = "C_Mtask"
        Me.C_Mtask.Size = New System.Drawing.Size(219, 22)
        Me.C_Mtask.Text = "未処理の月次タスク"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(216, 6)
        '
        'C_fusen
        '
        Me.C_fusen.Image = CType(resources.GetObject("C_fusen.Image"), System.Drawing.Image)
        Me.C_fusen.Name = "C_fusen"
        Me.C_fusen.Size = New System.Drawing.Size(219, 22)
        Me.C_fusen.Text = "全ての付箋を表示する"
        '
        'C_fusenT
        '
        Me.C_fusenT.Image = CType(resources.GetObject("C_fusenT.Image"), System.Drawing.Image)
        Me.C_fusenT.Name = "C_fusenT"
        Me.C_fusenT.Size = New System.Drawing.Size(219, 22)
        Me.C_fusenT.Text = "付箋を常に最前面に表示"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(216, 6)
        '
        'C_close
        '
        Me.C_close.Image = CType(resources.GetObject("C_close.Image"), System.Drawing.Image)
        Me.C_close.Name = "C_close"
        Me.C_close.Size = New System.Drawing.Size(219, 22)
        Me.C_close.Text = "ログアウト"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "E:\開発PJ\VS2005\todochecker_help.chm"
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipText = "働き方改革応援アプリ：TodoChecker"
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "働き方改革応援アプリ：TodoChecker"
        Me.NotifyIcon1.Visible = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'start
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(413, 341)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "start"
        Me.HelpProvider1.SetShowHelp(Me, False)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "start"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents C_help As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C_ver As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C_limit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C_soonlimit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C_close As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents C_Dtask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C_Wtask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C_Mtask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C_Stask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents C_fusen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents C_fusenT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Cfu_Create_fusen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cfu_sch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cfu_todo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cfu_memo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cfu_day As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cfu_week As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cfu_month As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
End Class
