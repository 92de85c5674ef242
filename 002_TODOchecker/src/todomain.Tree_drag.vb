Option Explicit On

Imports System.Threading ' スレッド処理を使う
Imports System.Runtime.InteropServices
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic
Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the current colours into define as OLE colour strings so the kanri dialog starts from
    ''' them. Once the modal ShowDialog returns, whatever the dialog left in define is converted
    ''' back with FromOle and applied to this form and to the export, kanri and var forms. If the
    ''' dialog changes nothing, the same colours are simply reapplied.
    ''' </summary>
    Private Sub edit_Click(eventSender As Object, eventArgs As EventArgs) Handles edit.Click
        define.B_color = ColorTranslator.ToOle(TreeView1.BackColor).ToString
        define.F_color = ColorTranslator.ToOle(TreeView1.ForeColor).ToString
        define.TB_color = ColorTranslator.ToOle(ToolStripStatusLabel1.BackColor).ToString
        define.TF_color = ColorTranslator.ToOle(ToolStripStatusLabel1.ForeColor).ToString
        kanri.ShowDialog()
        ' B_color is the background of the tree, grid, calendar and list, and F_color is their
        ' text. TB_color covers status strips, status labels and calendar titles, and TF_color is
        ' the text on those labels and titles.
        TreeView1.BackColor = ColorTranslator.FromOle(define.B_color)
        DataGridView1.BackgroundColor = ColorTranslator.FromOle(define.B_color)
        DataGridView1.DefaultCellStyle.BackColor = ColorTranslator.FromOle(define.B_color)
        MonthCalendar1.BackColor = ColorTranslator.FromOle(define.B_color)
        ListView1.BackColor = ColorTranslator.FromOle(define.B_color)
        TreeView1.ForeColor = ColorTranslator.FromOle(define.F_color)
        DataGridView1.ForeColor = ColorTranslator.FromOle(define.F_color)
        MonthCalendar1.ForeColor = ColorTranslator.FromOle(define.F_color)
        ListView1.ForeColor = ColorTranslator.FromOle(define.F_color)
        StatusStrip1.BackColor = ColorTranslator.FromOle(define.TB_color)
        StatusStrip2.BackColor = ColorTranslator.FromOle(define.TB_color)
        StatusStrip3.BackColor = ColorTranslator.FromOle(define.TB_color)
        StatusStrip4.BackColor = ColorTranslator.FromOle(define.TB_color)
        StatusStrip5.BackColor = ColorTranslator.FromOle(define.TB_color)
        StatusStrip6.BackColor = ColorTranslator.FromOle(define.TB_color)
        ToolStripStatusLabel1.BackColor = ColorTranslator.FromOle(define.TB_color)
        ToolStripStatusLabel2.BackColor = ColorTranslator.FromOle(define.TB_color)
        ToolStripStatusLabel3.BackColor = ColorTranslator.FromOle(define.TB_color)
        ToolStripStatusLabel4.BackColor = ColorTranslator.FromOle(define.TB_color)
        ToolStripStatusLabel5.BackColor = ColorTranslator.FromOle(define.TB_color)
        ToolStripStatusLabel6.BackColor = ColorTranslator.FromOle(define.TB_color)
        MonthCalendar1.TitleBackColor = ColorTranslator.FromOle(define.TB_color)
        export.StatusStrip1.BackColor = ColorTranslator.FromOle(define.TB_color)
        export.StatusStrip2.BackColor = ColorTranslator.FromOle(define.TB_color)
        export.ToolStripStatusLabel1.BackColor = ColorTranslator.FromOle(define.TB_color)
        export.ToolStripStatusLabel2.BackColor = ColorTranslator.FromOle(define.TB_color)
        export.MonthCalendar1.TitleBackColor = ColorTranslator.FromOle(define.TB_color)
        export.MonthCalendar2.TitleBackColor = ColorTranslator.FromOle(define.TB_color)
        kanri.StatusStrip1.BackColor = ColorTranslator.FromOle(define.TB_color)
        kanri.StatusStrip2.BackColor = ColorTranslator.FromOle(define.TB_color)
        kanri.StatusStrip3.BackColor = ColorTranslator.FromOle(define.TB_color)
        kanri.StatusStrip4.BackColor = ColorTranslator.FromOle(define.TB_color)
        kanri.StatusStrip5.BackColor = ColorTranslator.FromOle(define.TB_color)
        kanri.ToolStripStatusLabel1.BackColor = ColorTranslator.FromOle(define.TB_color)
        kanri.ToolStripStatusLabel2.BackColor = ColorTranslator.FromOle(define.TB_color)
        kanri.ToolStripStatusLabel3.BackColor = ColorTranslator.FromOle(define.TB_color)
        kanri.ToolStripStatusLabel4.BackColor = ColorTranslator.FromOle(define.TB_color)
        kanri.ToolStripStatusLabel5.BackColor = ColorTranslator.FromOle(define.TB_color)
        var.StatusStrip1.BackColor = ColorTranslator.FromOle(define.TB_color)
        var.StatusStrip2.BackColor = ColorTranslator.FromOle(define.TB_color)
        var.StatusStrip3.BackColor = ColorTranslator.FromOle(define.TB_color)
        var.ToolStripStatusLabel1.BackColor = ColorTranslator.FromOle(define.TB_color)
        var.ToolStripStatusLabel2.BackColor = ColorTranslator.FromOle(define.TB_color)
        var.ToolStripStatusLabel3.BackColor = ColorTranslator.FromOle(define.TB_color)
        ToolStripStatusLabel1.ForeColor = ColorTranslator.FromOle(define.TF_color)
        ToolStripStatusLabel2.ForeColor = ColorTranslator.FromOle(define.TF_color)
        ToolStripStatusLabel3.ForeColor = ColorTranslator.FromOle(define.TF_color)
        ToolStripStatusLabel4.ForeColor = ColorTranslator.FromOle(define.TF_color)
        ToolStripStatusLabel5.ForeColor = ColorTranslator.FromOle(define.TF_color)
        ToolStripStatusLabel6.ForeColor = ColorTranslator.FromOle(define.TF_color)
        MonthCalendar1.TitleForeColor = ColorTranslator.FromOle(define.TF_color)
        export.ToolStripStatusLabel1.ForeColor = ColorTranslator.FromOle(define.TF_color)
        export.ToolStripStatusLabel2.ForeColor = ColorTranslator.FromOle(define.TF_color)
        export.MonthCalendar1.TitleForeColor = ColorTranslator.FromOle(define.TF_color)
        export.MonthCalendar2.TitleForeColor = ColorTranslator.FromOle(define.TF_color)
        kanri.ToolStripStatusLabel1.ForeColor = ColorTranslator.FromOle(define.TF_color)
        kanri.ToolStripStatusLabel2.ForeColor = ColorTranslator.FromOle(define.TF_color)
        kanri.ToolStripStatusLabel3.ForeColor = ColorTranslator.FromOle(define.TF_color)
        kanri.ToolStripStatusLabel4.ForeColor = ColorTranslator.FromOle(define.TF_color)
        kanri.ToolStripStatusLabel5.ForeColor = ColorTranslator.FromOle(define.TF_color)
        var.ToolStripStatusLabel1.ForeColor = ColorTranslator.FromOle(define.TF_color)
        var.ToolStripStatusLabel2.ForeColor = ColorTranslator.FromOle(define.TF_color)
        var.ToolStripStatusLabel3.ForeColor = ColorTranslator.FromOle(define.TF_color)
        ' Only grid columns 4 and 5 (cells and headers) and the tree take the configured size; the
        ' font face follows the language flag.
        If define.Japan_flg Then
            DataGridView1.Columns(4).DefaultCellStyle.Font = New Font("Yu Gothic UI", CSng(define.Font_Size))
            DataGridView1.Columns(5).DefaultCellStyle.Font = New Font("Yu Gothic UI", CSng(define.Font_Size))
            DataGridView1.Columns(4).HeaderCell.Style.Font = New Font("Yu Gothic UI", CSng(define.Font_Size))
            DataGridView1.Columns(5).HeaderCell.Style.Font = New Font("Yu Gothic UI", CSng(define.Font_Size))
            TreeView1.Font = New Font("Yu Gothic UI", CSng(define.Font_Size))
        Else
            DataGridView1.Columns(4).DefaultCellStyle.Font = New Font("Arial", CSng(define.Font_Size))
            DataGridView1.Columns(5).DefaultCellStyle.Font = New Font("Arial", CSng(define.Font_Size))
            DataGridView1.Columns(4).HeaderCell.Style.Font = New Font("Arial", CSng(define.Font_Size))
            DataGridView1.Columns(5).HeaderCell.Style.Font = New Font("Arial", CSng(define.Font_Size))
            TreeView1.Font = New Font("Arial", CSng(define.Font_Size))
        End If
        If define.Japan_flg = True Then
            MSG.Menu_japanese()
            ' OSMV below 9 picks Meiryo UI and above 9 picks Yu Gothic UI. A value of exactly 9
            ' matches neither case, so Panel3 keeps its font, which SplitContainer1 then copies.
            Select Case define.OSMV 'windows version
                Case Is < 9
                    Panel3.Font = New Font("Meiryo UI", 9)
                Case Is > 9
                    Panel3.Font = New Font("Yu Gothic UI", 9)
            End Select
        ElseIf define.Japan_flg = False Then
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("ja-JP")
            MSG.Menu_english()
            Panel3.Font = New Font("Arial", 9)
        End If
        SplitContainer1.Font = Panel3.Font
        ' DDD1_flg False gives the toolstrips the ToolStripManager renderer and True gives them
        ' the system look; DDD2_flg makes the same kind of choice for the style of C2.
        If define.DDD1_flg = False Then
            ToolStrip1.RenderMode = ToolStripRenderMode.ManagerRenderMode
            ToolStrip2.RenderMode = ToolStripRenderMode.ManagerRenderMode
            ToolStrip3.RenderMode = ToolStripRenderMode.ManagerRenderMode
            ToolStrip4.RenderMode = ToolStripRenderMode.ManagerRenderMode
            ToolStrip5.RenderMode = ToolStripRenderMode.ManagerRenderMode
            ToolStrip6.RenderMode = ToolStripRenderMode.ManagerRenderMode
            ToolStrip8.RenderMode = ToolStripRenderMode.ManagerRenderMode
        Else
            ToolStrip1.RenderMode = ToolStripRenderMode.System
            ToolStrip2.RenderMode = ToolStripRenderMode.System
            ToolStrip3.RenderMode = ToolStripRenderMode.System
            ToolStrip4.RenderMode = ToolStripRenderMode.System
            ToolStrip5.RenderMode = ToolStripRenderMode.System
            ToolStrip6.RenderMode = ToolStripRenderMode.System
            ToolStrip8.RenderMode = ToolStripRenderMode.System
        End If
        If define.DDD2_flg = False Then
            C2.FlatStyle = FlatStyle.Flat
        Else
            C2.FlatStyle = FlatStyle.Standard
        End If
        ' Sticky notes are rebuilt only when the start form has C_fusen enabled, while
        ' List_refreshD runs in every case.
        If start.C_fusen.Enabled = True Then
            Fusen_refresh()
        End If
        List_refreshD()
    End Sub

    ''' <summary>
    ''' Shared by three menu items. The selected node's key is checked first; when Check_tree_key
    ''' rejects it, the tree is reloaded and no export opens. Otherwise the node's Tag, Name and
    ''' Text reach the export dialog through define. SelectedNode is read without a check, so a node
    ''' must be selected.
    ''' </summary>
    Private Sub t_csv_Click(eventSender As Object, eventArgs As EventArgs) Handles Ct_csv.Click, t_csv.Click, Tt_csv.Click
        define.Rep_flg = False
        If Check_tree_key(TreeView1.SelectedNode.Name) = False Then
            MsgBox(MSG.MSG4, MsgBoxStyle.Exclamation, MSG.Info)
            Tree_refresh()
            Exit Sub
        End If
        ' CInt requires the node's Tag to hold a number.
        define.expT = CInt(TreeView1.SelectedNode.Tag)
        define.expTK = TreeView1.SelectedNode.Name
        define.expTT = TreeView1.SelectedNode.Text
        export.ShowDialog()
    End Sub

    Public Sub S_help_Click(eventSender As Object, eventArgs As EventArgs) Handles S_help.Click
        ' Passing Nothing as the parent opens the help URL from MSG without tying it to a control.
        Help.ShowHelp(Nothing, MSG.URL_help)
    End Sub

    Public Sub ver_Click(eventSender As Object, eventArgs As EventArgs) Handles ver.Click
        var.ShowDialog()
    End Sub

    ''' <summary>
    ''' Starts a drag from the grid on a single left click over a cell that is not being edited.
    ''' Columns 0, 4 and 3 set D_flg to 4, 2 and 3. Columns 4 and 3 also store the row's item code
    ''' (its Tag), the current SelectDay and the column 2 value in the Move_ fields. DoDragDrop
    ''' blocks until the drop or cancel ends, so D_flg goes back to 0 right after it.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseDown
        Dim ii As Integer
        ' Clicks on the header row (RowIndex -1) are ignored.
        If e.RowIndex > -1 Then
            If DataGridView1.SelectedCells(0).IsInEditMode = False Then
                Select Case e.ColumnIndex
                    Case 0
                        If e.Button = MouseButtons.Left And e.Clicks < 2 Then
                            D_flg = 4
                            DataGridView1(e.ColumnIndex, e.RowIndex).Selected = True
                            draggedNode = TreeView1.SelectedNode
                            ' The drag data is an empty string; drop targets act on D_flg and the
                            ' stored fields, not on the data.
                            DataGridView1.DoDragDrop("", DragDropEffects.Move)
                            D_flg = 0
                        End If
                    Case 4
                        If e.Button = MouseButtons.Left And e.Clicks < 2 Then
                            D_flg = 2
                            DataGridView1(e.ColumnIndex, e.RowIndex).Selected = True
                            draggedNode = TreeView1.SelectedNode
                            ' The cell was selected just above, so ii is the clicked row.
                            ii = DataGridView1.SelectedCells(0).RowIndex
                            Move_itemcode = DataGridView1.Rows(ii).Tag
                            Move_beforeday = SelectDay
                            Move_etc = DataGridView1(2, ii).Value
                            DataGridView1.DoDragDrop("", DragDropEffects.Move)
                            D_flg = 0
                        End If
                    Case 3
                        If e.Button = MouseButtons.Left And e.Clicks < 2 Then
                            D_flg = 3
                            DataGridView1(e.ColumnIndex, e.RowIndex).Selected = True
                            draggedNode = TreeView1.SelectedNode
                            ii = DataGridView1.SelectedCells(0).RowIndex
                            Move_itemcode = DataGridView1.Rows(ii).Tag
                            Move_beforeday = SelectDay
                            Move_etc = DataGridView1(2, ii).Value
                            DataGridView1.DoDragDrop("", DragDropEffects.Move) 'ドラッグ＆ドロップ操作を開始
                            D_flg = 0
                        End If
                End Select
                ' DGCell holds the one selected cell, or Nothing when several are selected, before
                ' the context menu state is updated.
                If DataGridView1.SelectedCells.Count = 1 Then
                    DGCell = DataGridView1.SelectedCells(0)
                    DGCellflg = True
                Else
                    DGCell = Nothing
                    DGCellflg = False
                End If
                DataGridView1_menu_contorol()
            Else
                ' While a cell is in edit mode no drag starts; only a click in column 1 refreshes
                ' DGCell and the menu.
                If e.ColumnIndex = 1 Then
                    If DataGridView1.SelectedCells.Count = 1 Then
                        DGCell = DataGridView1.SelectedCells(0)
                        DGCellflg = True
                    Else
                        DGCell = Nothing
                        DGCellflg = False
                    End If
                    DataGridView1_menu_contorol()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs the node-click handler on the dragged node first, so the drag source is also the
    ''' selected node and draggedNode records it. The form itself starts the drag with the node as
    ''' data. D_flg 1 marks it as a tree drag until DoDragDrop returns.
    ''' </summary>
    Private Sub TreeView1_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles TreeView1.ItemDrag

        If e.Button = MouseButtons.Left Then
            D_flg = 1
            TreeView1_NodeClick(TreeView1, New TreeNodeMouseClickEventArgs(e.Item, MouseButtons.None, 0, 0, 0))
            draggedNode = TreeView1.SelectedNode
            DoDragDrop(e.Item, DragDropEffects.Move) 'ドラッグ＆ドロップ操作を開始
            D_flg = 0
        End If

    End Sub
    'ドラッグ中のマウスカーソルが、ＴreeViewコントロール上に来たときに発生
    Private Sub TreeView1_DragEnter1(sender As Object, e As DragEventArgs) Handles TreeView1.DragEnter
        ' Only tree drags (1) and grid column 4 drags (2) may drop on the tree; drags from grid
        ' columns 0 and 3 are refused. D_flg 0 means the drag was not started by these handlers,
        ' so the current selection is saved in draggedNode for DragLeave to restore.
        If D_flg = 1 Or D_flg = 2 Then
            e.Effect = e.AllowedEffect 'ドロップされる場所を示す（ドロップを許可するマウスカーソルを表示）
        Else
            e.Effect = DragDropEffects.None
            If D_flg = 0 Then
                draggedNode = TreeView1.SelectedNode
            End If
        End If
    End Sub
    'ドラッグ中のマウスカーソルが、ＴreeViewコントロールから離れたときに発生
    Private Sub TreeView1_DragLeave(sender As Object, e As EventArgs) Handles TreeView1.DragLeave

        ' DragOver moves the selection with the cursor, so leaving the tree puts the selection
        ' back on the node that was selected when the drag began.
        TreeView1.SelectedNode = draggedNode
    End Sub

    'ドラッグ中のマウスカーソルが、ＴreeViewコントロール上に来たときに発生
    Private Sub TreeView1_DragOver1(sender As Object, e As DragEventArgs) Handles TreeView1.DragOver
        'TreeView上の位置を取得する
        Dim targetPoint As Point = TreeView1.PointToClient(New Point(e.X, e.Y))
        ' ドラッグしたデータがあるNodeにカーソルがあっているとき、 そのNodeを選択 しておく 
        TreeView1.SelectedNode = TreeView1.GetNodeAt(targetPoint)
    End Sub

    'ドラッグ中のマウスカーソルが、ＴreeViewコントロール上にドロップされたときに発生
    Private Sub TreeView1_DragDrop(sender As Object, e As DragEventArgs) Handles TreeView1.DragDrop
        'TreeView上の位置を取得する
        Dim targetPoint As Point = TreeView1.PointToClient(New Point(e.X, e.Y))
        ' GetNodeAt returns Nothing over empty tree space, and the drop below then only restores
        ' the selection.
        Dim targetNode As TreeNode = TreeView1.GetNodeAt(targetPoint)

        If targetNode Is Nothing Or D_flg = 3 Then
            D_flg = 0
            TreeView1.SelectedNode = draggedNode
            Exit Sub
        End If
        Dim wf, ii As Integer
        If D_flg = 2 Then
            D_flg = 0
            ii = DataGridView1.SelectedCells(0).RowIndex
            wf = 5
            wf = CountN(wf)
            define.sql = "update todo_item set item_sort=" & wf & ",tree_key=" & Cheng(targetNode.Name) _
                        & " where item_code=" & DataGridView1.Rows(ii).Tag & " and tree_key=" & Cheng(draggedNode.Name)
            define.cm.CommandText = define.sql
            define.cm.ExecuteNonQuery()
            define.sql = "update todo_record set tree_key=" & Cheng(targetNode.Name) & ",tree_nam=" & Cheng((targetNode.Text)) _
                        & " where item_code=" & DataGridView1.Rows(ii).Tag & " and tree_key=" & Cheng(draggedNode.Name)
            define.cm.CommandText = define.sql
            define.cm.ExecuteNonQuery()
            TreeView1_NodeClick(TreeView1, New TreeNodeMouseClickEventArgs(targetNode, MouseButtons.None, 0, 0, 0))
        ElseIf D_flg = 1 Then
            D_flg = 0
            ' A node dropped on itself or on one of its own descendants would become its own
            ' ancestor. Such drops change nothing except reselecting the dragged node.
            If draggedNode.Equals(targetNode) OrElse ContainsNode(draggedNode, targetNode) Then
            Else
                wf = 1
                ' The new parent and a tree_code from CountN(1) are stored first, then re_number
                ' rewrites the codes of the whole subtree before the node moves in memory. Remove
                ' must come before Add because a TreeNode can belong to only one collection.
                define.sql = "update todo_tree set tree_code=" & CountN(wf) & ",ptree_key=" & Cheng(targetNode.Name) _
                        & " where tree_key=" & Cheng(draggedNode.Name)
                define.cm.CommandText = define.sql
                define.cm.ExecuteNonQuery()
                re_number(draggedNode.Name)
                draggedNode.Remove()
                targetNode.Nodes.Add(draggedNode)
                targetNode.Expand()
            End If
            TreeView1.SelectedNode = draggedNode
        Else
            ' Drags from grid column 0 (4) and drags with D_flg 0 only clear the flag.
            D_flg = 0
        End If
    End Sub

    ''' <summary>
    ''' Returns True when node1 is a proper ancestor of node2, found by walking node2's parents up
    ''' to the root. With A &gt; B &gt; C, ContainsNode(A, C) checks C's parent B, then B's parent
    ''' A, and returns True. ContainsNode(C, A) returns False at once because A has no parent.
    ''' </summary>
    Private Function ContainsNode(node1 As TreeNode, node2 As TreeNode) As Boolean
        'If node Is direct parent return true
        If node2.Parent Is Nothing Then Return False
        If node2.Parent.Equals(node1) Then Return True
        'look for node1 in parent
        Return ContainsNode(node1, node2.Parent)
    End Function

    ''' <summary>
    ''' Walks the subtree under key x depth first. Each child, read in its current tree_code order,
    ''' gets a fresh tree_code from CountN, and its own children are renumbered before the next
    ''' sibling. Reads use a new command on cn while updates go through cm2, so the outer reader
    ''' stays open during the nested calls. Each level closes its own reader, and a key with no
    ''' children reads no rows and returns.
    ''' </summary>
    Private Sub re_number(x As String)
        Dim myReader3 As OleDbDataReader
        Dim cmd3 As New OleDbCommand()
        Dim ii As Integer
        Dim key As String
        cmd3 = cn.CreateCommand()
        sql = "select tree_key from todo_tree where ptree_key=" & Cheng(x) & _
                " order by tree_code"
        cmd3.CommandText = sql
        myReader3 = cmd3.ExecuteReader()
        Do While myReader3.Read()
            key = myReader3.Item(0)
            ' ii is set to 1 again before every CountN call.
            ii = 1
            sql = "update todo_tree set tree_code=" & CountN(ii) & _
                " where tree_key=" & Cheng(key)
            cm2.CommandText = sql
            cm2.ExecuteNonQuery()
            re_number(myReader3.Item(0))
        Loop
        myReader3.Close()
    End Sub
    ''' <summary>
    ''' Gives live feedback while a grid drag hovers the calendar. HitTest reports the area under
    ''' the cursor: 7 is a date of the shown month, and 8 and 9 are the trailing dates of the next
    ''' and previous month. M_Cheng counts DragOver events over those trailing dates. From 0 it
    ''' climbs to 30, then the next event shifts the selection by one month and resets it to 0, so
    ''' the cursor must rest there before the calendar scrolls.
    ''' </summary>
    Private Sub MonthCalendar1_DragOver(sender As Object, e As DragEventArgs) Handles MonthCalendar1.DragOver
        Dim daystr As String
        Dim hitArea As Integer
        Dim Wdat As Date
        Dim targetPoint As Point = MonthCalendar1.PointToClient(New Point(e.X, e.Y))
        Dim MC_c As MonthCalendar.HitTestInfo = MonthCalendar1.HitTest(targetPoint)
        Wdat = MC_c.Time
        hitArea = MC_c.HitArea
        ' Column 3 drags write into the dragged cell according to Select_B and blank it whenever
        ' the cursor is off a current-month date. The cell therefore ends with whatever was last
        ' hovered.
        If D_flg = 3 Then
            Select Case Select_B
                ' Select_B 0 or 1 writes the short date, and only these two modes scroll the
                ' calendar.
                Case 0, 1
                    If hitArea < 7 Or hitArea > 7 Then
                        DataGridView1.SelectedCells(0).Value = ""
                        Select Case hitArea
                            Case 8
                                If M_Cheng = 30 Then
                                    MonthCalendar1.SelectionStart = DateAdd(DateInterval.Month, 1, MonthCalendar1.SelectionStart)
                                    M_Cheng = 0
                                Else
                                    M_Cheng = M_Cheng + 1
                                End If
                            Case 9
                                If M_Cheng = 30 Then
                                    MonthCalendar1.SelectionStart = DateAdd(DateInterval.Month, -1, MonthCalendar1.SelectionStart)
                                    M_Cheng = 0
                                Else
                                    M_Cheng = M_Cheng + 1
                                End If
                        End Select
                    Else
                        DataGridView1.SelectedCells(0).Value = FormatDateTime(Wdat, DateFormat.ShortDate)
                    End If
                Case 2, 5
                    If hitArea < 7 Or hitArea > 7 Then
                        DataGridView1.SelectedCells(0).Value = ""
                    Else
                        ' The day of month stands for an hour capped at 24, so hovering the 9th
                        ' gives 09:00 and the 28th gives 24:00.
                        daystr = DatePart("d", Wdat, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                        If CInt(daystr) > 24 Then daystr = "24"
                        DataGridView1.SelectedCells(0).Value = Format(CInt(daystr), "00") & ":00"
                    End If
                Case 3
                    If hitArea < 7 Or hitArea > 7 Then
                        DataGridView1.SelectedCells(0).Value = ""
                    Else
                        ' Writes the weekday number with Sunday as 1, followed by Dayweek of that
                        ' number; a Wednesday gives 4 followed by Dayweek(4).
                        DataGridView1.SelectedCells(0).Value = DatePart("w", Wdat, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) & _
                                                Dayweek(DatePart("w", Wdat, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1))
                    End If
                Case 4
                    If hitArea < 7 Or hitArea > 7 Then
                        DataGridView1.SelectedCells(0).Value = ""
                    Else
                        ' Writes the two-digit day of month followed by MSG38, so the 5th gives 05
                        ' then MSG38.
                        DataGridView1.SelectedCells(0).Value = Format(DatePart("d", Wdat, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), "00") & _
                                                MSG.MSG38
                    End If
            End Select
        ElseIf D_flg = 2 And (TreeView1.SelectedNode.Tag = 5 Or TreeView1.SelectedNode.Tag = 1) Then
            ' Column 4 drags never edit the cell here. When the selected node's Tag is 5 or 1,
            ' they can only scroll the calendar with the same M_Cheng count.
            Select Case hitArea
                Case 8
                    If M_Cheng = 30 Then
                        MonthCalendar1.SelectionStart = DateAdd(DateInterval.Month, 1, MonthCalendar1.SelectionStart)
                        M_Cheng = 0
                    Else
                        M_Cheng = M_Cheng + 1
                    End If
                Case 9
                    If M_Cheng = 30 Then
                        MonthCalendar1.SelectionStart = DateAdd(DateInterval.Month, -1, MonthCalendar1.SelectionStart)
                        M_Cheng = 0
                    Else
                        M_Cheng = M_Cheng + 1
                    End If
            End Select
        End If
    End Sub

End Class
