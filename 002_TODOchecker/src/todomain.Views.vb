Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    '項目クローズ管理
    'カレンダー太字切り替え

    Private Sub l_down_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles l_down.Click, Tl_down.Click, Cl_down.Click
        Tl_up.Enabled = False
        Tl_down.Enabled = False
        Dim moto As Integer
        Dim ixi As Integer
        Dim iyi As Integer
        ' The swap is always between the row of the first selected cell (ixi) and the row directly
        ' below it (ixi + 1), and the code reads that next row without a bounds check.
        ixi = DataGridView1.SelectedCells.Item(0).RowIndex
        iyi = DataGridView1.SelectedCells.Item(0).ColumnIndex
        DataGridView1.Focus()
        DG_CVC()
        ' Both rows must pass Check_item_code before anything is written. If either fails, the
        ' message is shown and List_refreshD reloads the list with the selection kept, and no
        ' database change has been made.
        If Check_item_code(DataGridView1.Rows(ixi).Tag) = False Then
            MsgBox(MSG.MSG4, MsgBoxStyle.Exclamation, MSG.Info)
            List_refreshD()
            Exit Sub
        End If
        If Check_item_code(DataGridView1.Rows(ixi + 1).Tag) = False Then
            MsgBox(MSG.MSG4, MsgBoxStyle.Exclamation, MSG.Info)
            List_refreshD()
            Exit Sub
        End If
        ' moto keeps the upper row's item_sort so it can be given to the lower row after the first
        ' update overwrites the upper row.
        sql = "select item_sort from todo_item where item_code=" & DataGridView1.Rows(ixi).Tag
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        rs.Read()
        moto = CInt(rs(0))
        rs.Close()

        sql = "select item_sort from todo_item where item_code=" & DataGridView1.Rows(ixi + 1).Tag
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        rs.Read()
        Dim hante As Object
        ' The upper row takes the lower row's sort value and the lower row takes moto. For
        ' example, sorts 3 and 4 become 4 and 3. Both updates are limited to the selected tree
        ' node's key, formatted by text_cheng.Cheng.
        hante = "update todo_item set item_sort=" & Rs(0) & " where item_code=" & DataGridView1.Rows(ixi).Tag & " and tree_key="

        Dim hante2 As String
        hante2 = text_cheng.Cheng(Me.TreeView1.SelectedNode.Name)
        sql2 = hante & hante2
        ' This update runs on cm2 while rs, opened from cm, is still open. rs is closed only after
        ' the update, and cm is used again only after that.
        cm2.CommandText = sql2
        cm2.ExecuteNonQuery()
        rs.Close()
        Dim hante3 As Object
        hante3 = "update todo_item set item_sort=" & moto & " where item_code=" & DataGridView1.Rows(ixi + 1).Tag & " and tree_key="
        Dim hante4 As String
        hante4 = text_cheng.Cheng(Me.TreeView1.SelectedNode.Name)
        sql = hante3 & hante4
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        Dim gazo As Image
        Dim gazou As Image
        Dim chk As Boolean
        Dim chku As Boolean
        Dim c1 As String
        Dim c1u As String
        Dim c2 As String
        Dim c2u As String
        Dim c3 As String
        Dim c3u As String
        Dim c4 As String
        Dim c4u As String
        Dim item As Integer
        Dim itemu As Integer

        ' The grid is not reloaded. Cells 0 to 5 and the row Tag (the item code) of both rows are
        ' copied out so they can be written back crosswise.
        gazo = DataGridView1.Item(0, ixi).Value
        chk = DataGridView1.Item(1, ixi).Value
        c1 = DataGridView1.Item(2, ixi).Value
        c2 = DataGridView1.Item(3, ixi).Value
        c3 = DataGridView1.Item(4, ixi).Value
        item = DataGridView1.Rows(ixi).Tag
        c4 = DataGridView1.Item(5, ixi).Value

        gazou = DataGridView1.Item(0, ixi + 1).Value
        chku = DataGridView1.Item(1, ixi + 1).Value
        c1u = DataGridView1.Item(2, ixi + 1).Value
        c2u = DataGridView1.Item(3, ixi + 1).Value
        c3u = DataGridView1.Item(4, ixi + 1).Value
        itemu = DataGridView1.Rows(ixi + 1).Tag
        c4u = DataGridView1.Item(5, ixi + 1).Value

        ' DGCignore_flg is True only while the cells are rewritten, which lets code that checks it
        ' tell these writes apart from edits.
        DGCignore_flg = True
        DataGridView1.Item(0, ixi + 1).Value = gazo
        DataGridView1.Item(1, ixi + 1).Value = chk
        DataGridView1.Item(2, ixi + 1).Value = c1
        DataGridView1.Item(3, ixi + 1).Value = c2
        DataGridView1.Item(4, ixi + 1).Value = c3
        DataGridView1.Rows(ixi + 1).Tag = item
        DataGridView1.Item(5, ixi + 1).Value = c4
        DataGridView1.Item(0, ixi).Value = gazou
        DataGridView1.Item(1, ixi).Value = chku
        DataGridView1.Item(2, ixi).Value = c1u
        DataGridView1.Item(3, ixi).Value = c2u
        DataGridView1.Item(4, ixi).Value = c3u
        DataGridView1.Rows(ixi).Tag = itemu
        DataGridView1.Item(5, ixi).Value = c4u
        DGCignore_flg = False

        ' Cell back and fore colours are swapped column by column, so the styling moves with its
        ' item.
        For c_l = 0 To 5
            Dim arib As Color
            Dim arif As Color
            arib = DataGridView1.Item(c_l, ixi).Style.BackColor
            arif = DataGridView1.Item(c_l, ixi).Style.ForeColor
            DataGridView1.Item(c_l, ixi).Style.BackColor = DataGridView1.Item(c_l, ixi + 1).Style.BackColor
            DataGridView1.Item(c_l, ixi).Style.ForeColor = DataGridView1.Item(c_l, ixi + 1).Style.ForeColor
            DataGridView1.Item(c_l, ixi + 1).Style.BackColor = arib
            DataGridView1.Item(c_l, ixi + 1).Style.ForeColor = arif
        Next
        ' The selection follows the moved item into the same column one row down.
        DataGridView1.Item(iyi, ixi + 1).Selected = True
    End Sub
    Private Sub MonthCalendar1_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        Dim NEXT_DATE As Date

        ' A DateChanged that reports the date already held in SelectDay does nothing.
        If SelectDay = e.Start Then
            Exit Sub
        End If
        ' A selection start of exactly 23:59:59 is ignored.
        If e.Start.Hour = 23 And e.Start.Minute = 59 And e.Start.Second = 59 Then
            Exit Sub
        End If

        ' Bolds are rebuilt only when the year or month changes. For example, going from March 15
        ' to April 2 clears all bolds, starts NEXT_DATE at April 1 and calls Bold_test for April 1
        ' through April 30, stopping when NEXT_DATE reaches May 1.
        If SelectDay.Year <> e.Start.Year Or SelectDay.Month <> e.Start.Month Then
            SelectDay = e.Start
            MonthCalendar1.RemoveAllBoldedDates()
            NEXT_DATE = CDate(SelectDay.Year & "." & SelectDay.Month & ".1")
            ' MCBcheng_flg is cleared before the day loop, so SetBoldDate updates the calendar
            ' only if something sets it again during these Bold_test calls.
            MCBcheng_flg = False
            Do Until SelectDay.Month <> NEXT_DATE.Month
                Bold_test(NEXT_DATE)
                NEXT_DATE = DateAdd(DateInterval.Day, 1, NEXT_DATE)
            Loop
        End If
        SelectDay = e.Start
        ' The list is reloaded only in modes 2 to 5. Mode 5 also refreshes the range label: one
        ' day shows "4/2", a week shows "4/2-4/8" (start + 6 days), and otherwise a month shows
        ' "4/2-5/2".
        If Select_B = 2 Or Select_B = 3 Or Select_B = 4 Or Select_B = 5 Then
            List_refreshD()
            If Select_B = 5 Then
                If Tb_oneday.Checked = True Then
                    ToolStripStatusLabel2.Text = (MonthCalendar1.SelectionStart.Month & "/" & MonthCalendar1.SelectionStart.Day)
                Else
                    If Tb_weekday.Checked = True Then
                        Dim dt As Date
                        dt = (DateAdd("d", 6, MonthCalendar1.SelectionStart))
                        ToolStripStatusLabel2.Text = (MonthCalendar1.SelectionStart.Month & "/" & MonthCalendar1.SelectionStart.Day & "-" & dt.Month & "/" & dt.Day)
                    Else
                        Dim dt As Date
                        dt = (DateAdd("m", 1, MonthCalendar1.SelectionStart))
                        ToolStripStatusLabel2.Text = (MonthCalendar1.SelectionStart.Month & "/" & MonthCalendar1.SelectionStart.Day & "-" & dt.Month & "/" & dt.Day)
                    End If
                End If
            End If
        End If
        ' The bold update is deferred until the message queue is idle. SetBoldDate detaches itself
        ' first, so each DateChanged leads to at most one run.
        AddHandler Application.Idle, AddressOf SetBoldDate
    End Sub

    'カレンダー太字のセッティング
    Private Sub SetBoldDate(ByVal sender As Object, ByVal e As EventArgs)
        ' Detaching first keeps the handler from firing on every later idle pass.
        RemoveHandler Application.Idle, AddressOf SetBoldDate
        If MCBcheng_flg = True Then
            MonthCalendar1.UpdateBoldedDates()
            MCBcheng_flg = False
        End If

    End Sub
    ''' <summary>
    ''' Hit selects which mode's tree rows to load. The same codes 0 to 5 that
    ''' ToolStrip1_ItemClicked stores in Select_B are passed in here.
    ''' </summary>
    Private Sub Re_Start(ByRef Hit As Integer)
        TreeView1.Nodes.Clear()

        sql = "select * from todo_tree" & " where tree1_code=" & Hit & " order by tree_code"
        Dim tree_key As String
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        Dim tree1_code As Integer
        ' Column 3 holds the parent key, and "0" marks a root. A child is attached to the first
        ' node anywhere in the tree whose key matches, so its parent must already have been added.
        ' The order by tree_code is what provides that.
        Do While rs.Read()
            tree1_code = rs(1)
            tree_key = rs(2)
            Dim ptree_key As String
            ptree_key = rs(3)
            Dim tree_nam As String
            tree_nam = rs(4)
            If rs(3) = "0" Then
                NodX = TreeView1.Nodes.Add(tree_key, tree_nam)
                NodX.Tag = tree1_code
            Else
                On Error GoTo L0
                ' If no node has the parent key, indexing the empty Find result raises an error
                ' and control jumps to L0.
                NodX = TreeView1.Nodes.Find(ptree_key, True)(0).Nodes.Add(tree_key, tree_nam)
                NodX.Tag = tree1_code
                On Error GoTo 0
            End If
        Loop
        rs.Close()
        Exit Sub
L0:
        On Error Resume Next
        rs.Close()
        sql = "delete from todo_tree where tree_key=" & text_cheng.Cheng(tree_key)
        cm.CommandText = sql
        cm.ExecuteNonQuery()
    End Sub
    Private Sub f_start_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f_start.Click
        Dim msg1 As Integer
        msg1 = MsgBox(MSG.MSG14, MsgBoxStyle.OkCancel, MSG.Yesno)
        ' Choosing Cancel leaves all data untouched.
        If msg1 = vbCancel Then Exit Sub
        APT_close()
        APH_Initialize()

        sql = "delete from todo_record"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "delete from todo_item"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "delete from todo_tree"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "delete from todo_fusen"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "delete from todo_status"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        Create_allNewstatus()
        Create_Newstatus()
        Dim msge As Integer
        msge = MsgBox(MSG.MSG73, MsgBoxStyle.YesNo, MSG.Yesno)
        If msge = vbYes Then
            Create_Tutorial()
        End If
        '再起動
        Form_Start()
        Form_Start2()
    End Sub
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' During startup (Start_F True), DG_CVC and Status_Save are skipped. Status_Load still
        ' runs after each mode switch.
        If Start_F = False Then DG_CVC()
        ' TB_push_flg is True only while a mode switch is being applied.
        TB_push_flg = True
        Select Case e.ClickedItem.Name
            Case "Tb_sch"
                If Start_F = False Then Status_Save()
                ' Grid column 2 and ToolStrip6 are shown only in the sch mode.
                DataGridView1.Columns.Item(2).Visible = True
                Tb_memo.Checked = False
                Tb_sch.Checked = True
                Tb_todo.Checked = False
                Tb_day.Checked = False
                Tb_week.Checked = False
                Tb_month.Checked = False
                DataGridView1.Columns.Item(3).HeaderText = MSG.MSG52
                ToolStripStatusLabel4.Text = MSG.MSG56 & "/" & MSG.MSG58
                ToolStripStatusLabel2.Image = ImageList1.Images(15)
                ToolStrip6.Visible = True
                If Tb_oneday.Checked = True Then
                    ToolStripStatusLabel2.Text = (MonthCalendar1.SelectionStart.Month & "/" & MonthCalendar1.SelectionStart.Day)
                Else
                    If Tb_weekday.Checked = True Then
                        Dim dt As Date
                        dt = (DateAdd("d", 6, MonthCalendar1.SelectionStart))
                        ToolStripStatusLabel2.Text = (MonthCalendar1.SelectionStart.Month & "/" & MonthCalendar1.SelectionStart.Day & "-" & dt.Month & "/" & dt.Day)
                    Else
                        Dim dt As Date
                        dt = (DateAdd("m", 1, MonthCalendar1.SelectionStart))
                        ToolStripStatusLabel2.Text = (MonthCalendar1.SelectionStart.Month & "/" & MonthCalendar1.SelectionStart.Day & "-" & dt.Month & "/" & dt.Day)
                    End If
                End If
                TreeView1.ImageIndex = 6
                TreeView1.SelectedImageIndex = 7
                Select_B = 5
                Re_Start(5)
                Status_Load()
                ' RunWorkerAsync raises an error if the worker is already busy. Resume Next lets
                ' the switch finish in that case.
                On Error Resume Next
                BackgroundWorker1.RunWorkerAsync()
            Case "Tb_todo"
                If Start_F = False Then Status_Save()
                DataGridView1.Columns.Item(2).Visible = False
                Tb_memo.Checked = False
                Tb_sch.Checked = False
                Tb_todo.Checked = True
                Tb_day.Checked = False
                Tb_week.Checked = False
                Tb_month.Checked = False
                DataGridView1.Columns.Item(3).HeaderText = MSG.MSG53
                ToolStripStatusLabel4.Text = MSG.MSG55 & "/" & MSG.MSG58
                ToolStripStatusLabel2.Image = ImageList1.Images(16)
                ToolStrip6.Visible = False
                ToolStripStatusLabel2.Text = MSG.MSG54
                TreeView1.ImageIndex = 0
                TreeView1.SelectedImageIndex = 1
                Select_B = 1
                Re_Start(1)
                Status_Load()
            Case "Tb_memo"
                If Start_F = False Then Status_Save()
                DataGridView1.Columns.Item(2).Visible = False
                Tb_memo.Checked = True
                Tb_sch.Checked = False
                Tb_todo.Checked = False
                Tb_day.Checked = False
                Tb_week.Checked = False
                Tb_month.Checked = False
                DataGridView1.Columns.Item(3).HeaderText = MSG.MSG53
                ToolStripStatusLabel4.Text = MSG.MSG55
                ToolStripStatusLabel2.Image = ImageList1.Images(14)
                ToolStrip6.Visible = False
                ToolStripStatusLabel2.Text = MSG.MSG54
                TreeView1.ImageIndex = 4
                TreeView1.SelectedImageIndex = 5
                Select_B = 0
                Re_Start(0)
                Status_Load()
            Case "Tb_day"
                If Start_F = False Then Status_Save()
                DataGridView1.Columns.Item(2).Visible = False
                Tb_memo.Checked = False
                Tb_sch.Checked = False
                Tb_todo.Checked = False
                Tb_day.Checked = True
                Tb_week.Checked = False
                Tb_month.Checked = False
                DataGridView1.Columns.Item(3).HeaderText = MSG.MSG52
                ToolStripStatusLabel4.Text = MSG.MSG56 & "/" & MSG.MSG57
                ToolStripStatusLabel2.Image = ImageList1.Images(17)
                ToolStrip6.Visible = False
                ToolStripStatusLabel2.Text = MSG.MSG54
                TreeView1.ImageIndex = 8
                TreeView1.SelectedImageIndex = 9
                Select_B = 2
                Re_Start(2)
                Status_Load()
            Case "Tb_week"
                If Start_F = False Then Status_Save()
                DataGridView1.Columns.Item(2).Visible = False
                Tb_memo.Checked = False
                Tb_sch.Checked = False
                Tb_todo.Checked = False
                Tb_day.Checked = False
                Tb_week.Checked = True
                Tb_month.Checked = False
                DataGridView1.Columns.Item(3).HeaderText = MSG.MSG53
                ToolStripStatusLabel4.Text = MSG.MSG56 & "/" & MSG.MSG57
                ToolStripStatusLabel2.Image = ImageList1.Images(18)
                ToolStrip6.Visible = False
                ToolStripStatusLabel2.Text = MSG.MSG54
                TreeView1.ImageIndex = 10
                TreeView1.SelectedImageIndex = 11
                Select_B = 3
                Re_Start(3)
                Status_Load()
            Case "Tb_month"
                If Start_F = False Then Status_Save()
                DataGridView1.Columns.Item(2).Visible = False
                Tb_memo.Checked = False
                Tb_sch.Checked = False
                Tb_todo.Checked = False
                Tb_day.Checked = False
                Tb_week.Checked = False
                Tb_month.Checked = True
                DataGridView1.Columns.Item(3).HeaderText = MSG.MSG53
                ToolStripStatusLabel4.Text = MSG.MSG56 & "/" & MSG.MSG55
                ToolStripStatusLabel2.Image = ImageList1.Images(19)
                ToolStrip6.Visible = False
                ToolStripStatusLabel2.Text = MSG.MSG54
                TreeView1.ImageIndex = 12
                TreeView1.SelectedImageIndex = 13
                Select_B = 4
                Re_Start(4)
                Status_Load()
        End Select
        TB_push_flg = False
    End Sub


    Private Sub Tl_cflg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tl_cflg.Click
        ' The flag flips on each click. RemoveF is True only while the list is rebuilt with the
        ' new setting.
        If Close_flg = False Then
            Close_flg = True
        Else
            Close_flg = False
        End If
        RemoveF = True
        List_refresh()
        RemoveF = False

    End Sub

    Private Sub Tl_sort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tl_sort.Click
        ' Works the same way as Tl_cflg_Click, but toggles Sort_flg.
        If Sort_flg = False Then
            Sort_flg = True
        Else
            Sort_flg = False
        End If
        RemoveF = True
        List_refresh()
        RemoveF = False
    End Sub

    ''' <summary>
    ''' Tree, sticky notes and users are refreshed in that order, and then the form is brought to
    ''' the front.
    ''' </summary>
    Public Sub Tf_refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tf_refresh.Click
        Tree_refresh()
        Fusen_refresh()
        User_refresh()
        Me.Activate()
    End Sub
    Sub Tree_refresh()
        Dim C_SYOKI As Integer
        Dim R_SYOKI As Integer

        ' Row and column of the current cell are saved. With no selection the reads fail silently
        ' and both stay 0.
        On Error Resume Next
        C_SYOKI = Me.DataGridView1.SelectedCells.Item(0).RowIndex
        On Error Resume Next
        R_SYOKI = Me.DataGridView1.SelectedCells.Item(0).ColumnIndex
        ' Select_B is mapped back to the matching button name so the mode switch can be replayed.
        ' A value outside 0 to 5 leaves Select_BK unchanged.
        Select Case Select_B
            Case 0
                Select_BK = "Tb_memo"
            Case 1
                Select_BK = "Tb_todo"
            Case 2
                Select_BK = "Tb_day"
            Case 3
                Select_BK = "Tb_week"
            Case 4
                Select_BK = "Tb_month"
            Case 5
                Select_BK = "Tb_sch"
        End Select
        ToolStrip1_ItemClicked(ToolStrip1, New ToolStripItemClickedEventArgs(ToolStrip1.Items(Select_BK)))
        On Error Resume Next
        ' The saved cell is reselected after the reload. Item takes the column first, so R_SYOKI
        ' holds the column and C_SYOKI holds the row.
        Me.DataGridView1.Item(R_SYOKI, C_SYOKI).Selected = True
        ' All bolds are cleared and drawn, then rebuilt for the whole calendar by Bold_alltest.
        MonthCalendar1.RemoveAllBoldedDates()
        MonthCalendar1.UpdateBoldedDates()
        Bold_alltest()

    End Sub
    Sub Fusen_refresh()
        ' Sticky notes are always unloaded, and they are reloaded only when start.C_fusen is
        ' checked.
        If start.C_fusen.Checked = False Then
            fusen_unload()
        Else
            fusen_unload()
            fusen_load()
        End If

    End Sub
    Private Sub List_refresh()
        ' The list is rebuilt by running the node-click handler again on the selected node, with
        ' no mouse button, zero clicks and zero coordinates.
        TreeView1_NodeClick(Me.TreeView1, New System.Windows.Forms.TreeNodeMouseClickEventArgs(Me.TreeView1.SelectedNode, System.Windows.Forms.MouseButtons.None, 0, 0, 0))
    End Sub
    Sub List_refreshD()
        Dim C_SYOKI As Integer
        Dim R_SYOKI As Integer

        On Error Resume Next
        ' Same saving and restoring of the selection as Tree_refresh, wrapped around List_refresh,
        ' followed by DataGridView1_menu_contorol.
        C_SYOKI = Me.DataGridView1.SelectedCells.Item(0).RowIndex
        On Error Resume Next
        R_SYOKI = Me.DataGridView1.SelectedCells.Item(0).ColumnIndex
        List_refresh()
        On Error Resume Next
        Me.DataGridView1.Item(R_SYOKI, C_SYOKI).Selected = True
        DataGridView1_menu_contorol()
    End Sub
End Class
