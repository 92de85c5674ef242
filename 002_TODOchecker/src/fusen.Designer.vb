<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fusen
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fusen))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Cfu2_Create_fusen = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu2_sch = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu2_todo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu2_memo = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu2_day = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu2_week = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu2_month = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Cfu_removecheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu_check = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu_kiroku = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu_remove = New System.Windows.Forms.ToolStripMenuItem()
        Me.Cfu_dvalue = New System.Windows.Forms.ToolStripMenuItem()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Location = New System.Drawing.Point(0, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(368, 81)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(0, 20)
        Me.TextBox1.MaxLength = 512
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(366, 81)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cfu2_Create_fusen, Me.ToolStripSeparator1, Me.Cfu_removecheck, Me.Cfu_check, Me.Cfu_kiroku, Me.Cfu_remove, Me.Cfu_dvalue})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(319, 142)
        '
        'Cfu2_Create_fusen
        '
        Me.Cfu2_Create_fusen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Cfu2_sch, Me.Cfu2_todo, Me.Cfu2_memo, Me.Cfu2_day, Me.Cfu2_week, Me.Cfu2_month})
        Me.Cfu2_Create_fusen.Name = "Cfu2_Create_fusen"
        Me.Cfu2_Create_fusen.Size = New System.Drawing.Size(318, 22)
        Me.Cfu2_Create_fusen.Text = "付箋の新規作成"
        '
        'Cfu2_sch
        '
        Me.Cfu2_sch.Image = CType(resources.GetObject("Cfu2_sch.Image"), System.Drawing.Image)
        Me.Cfu2_sch.Name = "Cfu2_sch"
        Me.Cfu2_sch.Size = New System.Drawing.Size(112, 22)
        Me.Cfu2_sch.Text = "予定"
        '
        'Cfu2_todo
        '
        Me.Cfu2_todo.Image = CType(resources.GetObject("Cfu2_todo.Image"), System.Drawing.Image)
        Me.Cfu2_todo.Name = "Cfu2_todo"
        Me.Cfu2_todo.Size = New System.Drawing.Size(112, 22)
        Me.Cfu2_todo.Text = "TODO"
        '
        'Cfu2_memo
        '
        Me.Cfu2_memo.Image = CType(resources.GetObject("Cfu2_memo.Image"), System.Drawing.Image)
        Me.Cfu2_memo.Name = "Cfu2_memo"
        Me.Cfu2_memo.Size = New System.Drawing.Size(112, 22)
        Me.Cfu2_memo.Text = "メモ"
        '
        'Cfu2_day
        '
        Me.Cfu2_day.Image = CType(resources.GetObject("Cfu2_day.Image"), System.Drawing.Image)
        Me.Cfu2_day.Name = "Cfu2_day"
        Me.Cfu2_day.Size = New System.Drawing.Size(112, 22)
        Me.Cfu2_day.Text = "日次"
        '
        'Cfu2_week
        '
        Me.Cfu2_week.Image = CType(resources.GetObject("Cfu2_week.Image"), System.Drawing.Image)
        Me.Cfu2_week.Name = "Cfu2_week"
        Me.Cfu2_week.Size = New System.Drawing.Size(112, 22)
        Me.Cfu2_week.Text = "週次"
        '
        'Cfu2_month
        '
        Me.Cfu2_month.Image = CType(resources.GetObject("Cfu2_month.Image"), System.Drawing.Image)
        Me.Cfu2_month.Name = "Cfu2_month"
        Me.Cfu2_month.Size = New System.Drawing.Size(112, 22)
        Me.Cfu2_month.Text = "月次"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(315, 6)
        '
        'Cfu_removecheck
        '
        Me.Cfu_removecheck.Name = "Cfu_removecheck"
        Me.Cfu_removecheck.Size = New System.Drawing.Size(318, 22)
        Me.Cfu_removecheck.Text = "済みにしてはがす"
        '
        'Cfu_check
        '
        Me.Cfu_check.Name = "Cfu_check"
        Me.Cfu_check.Size = New System.Drawing.Size(318, 22)
        Me.Cfu_check.Text = "済にする(日付が変わり未実施に戻ると再表示)"
        '
        'Cfu_kiroku
        '
        Me.Cfu_kiroku.Name = "Cfu_kiroku"
        Me.Cfu_kiroku.Size = New System.Drawing.Size(318, 22)
        Me.Cfu_kiroku.Text = "実施記録を編集する"
        '
        'Cfu_remove
        '
        Me.Cfu_remove.Name = "Cfu_remove"
        Me.Cfu_remove.Size = New System.Drawing.Size(318, 22)
        Me.Cfu_remove.Text = "はがす"
        '
        'Cfu_dvalue
        '
        Me.Cfu_dvalue.Name = "Cfu_dvalue"
        Me.Cfu_dvalue.Size = New System.Drawing.Size(318, 22)
        Me.Cfu_dvalue.Text = "規定値の大きさにする"
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(0, 20)
        Me.TextBox2.MaxLength = 512
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(366, 81)
        Me.TextBox2.TabIndex = 2
        Me.TextBox2.Visible = False
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(341, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(24, 19)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "裏"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(253, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 19)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "済"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(319, 0)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(24, 19)
        Me.Button3.TabIndex = 7
        Me.Button3.Text = "色"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(297, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(24, 19)
        Me.Button4.TabIndex = 6
        Me.Button4.Text = "ク"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.Location = New System.Drawing.Point(275, 0)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(24, 19)
        Me.Button5.TabIndex = 5
        Me.Button5.Text = "起"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(368, 20)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Label2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'fusen
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(365, 62)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ControlBox = False
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "fusen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.TopMost = True
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents Cfu_check As ToolStripMenuItem
    Friend WithEvents Cfu_remove As ToolStripMenuItem
    Friend WithEvents Cfu_kiroku As ToolStripMenuItem
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Cfu_removecheck As ToolStripMenuItem
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents Cfu2_Create_fusen As ToolStripMenuItem
    Friend WithEvents Cfu2_sch As ToolStripMenuItem
    Friend WithEvents Cfu2_todo As ToolStripMenuItem
    Friend WithEvents Cfu2_memo As ToolStripMenuItem
    Friend WithEvents Cfu2_day As ToolStripMenuItem
    Friend WithEvents Cfu2_week As ToolStripMenuItem
    Friend WithEvents Cfu2_month As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Cfu_dvalue As ToolStripMenuItem
End Class
