Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Data
Imports System.Drawing.Bitmap

Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because of On Error GoTo, any failing step jumps to ErrHandle, for example a missing
    ''' settings row or a database error. The remaining steps are skipped, erflg3 is set and the
    ''' form closes.
    ''' </summary>
    Private Sub Form_Start()
        On Error GoTo ErrHandle
        MonthCalendar1.SetDate(Today)
        TodayDay = CDate(Today)
        ' Packs the current time as hours*100+minutes, so 14:05 gives 1405.
        NowT = (Hour(TimeOfDay) * 100) + Minute(TimeOfDay)
        SelectDay = CDate(Today)
        sql = "Select count(*) from todo_status where user_nam=" & Cheng(User_N)
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()

        ' rs(0) is this user's settings row count. With 0 rows the set is created; with 1 to 9
        ' rows the partial set is deleted through cm2 and recreated; with 10 or more it is kept.
        ' Every branch closes rs before the next query.
        If rs(0) = 0 Then
            rs.Close()
            Create_Newstatus()
        Else
            If 0 < rs(0) And rs(0) < 10 Then
                sql2 = "delete from todo_status where user_nam=" & Cheng(User_N)
                cm2.CommandText = sql2
                cm2.ExecuteNonQuery()
                rs.Close()
                Create_Newstatus()
            Else
                rs.Close()
            End If
        End If

        ' The status_id=90 row stores a version as subid and value, combined as subid*10+value.
        ' Subid 2 and value 1 give 21. Only the first row returned is read.
        sql = "Select status_subid,status_value from todo_status where user_nam=" & Cheng(User_N) & " And status_id=90"
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()

        Version = rs(0) * 10 + rs(1)

        ' An application at 2.2 gives 22, which is newer than a stored 21. All of this user's
        ' settings rows are then deleted and recreated. Version still holds the old stored number,
        ' so the check below compares against what was read, not the reset rows.
        If My.Application.Info.Version.Major * 10 + My.Application.Info.Version.Minor > Version Then
            MsgBox(MSG.MSG1, MsgBoxStyle.Information, MSG.Info)
            rs.Close()
            sql = "delete from todo_status where user_nam=" & Cheng(User_N)
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            Create_Newstatus()

            If Version < 22 Then
                sql = "drop table todo_fusen"
                cm.CommandText = sql
                cm.ExecuteNonQuery()
                sql = "create table todo_fusen (fusen_num Integer Not null constraint pkey primary key,user_nam varchar,tree1_code Integer,tree_key varchar,item_code Integer,window_top Integer,window_left Integer,window_hight Integer,window_width Integer,yuko_flg logical,etc Integer)"
                cm.CommandText = sql
                cm.ExecuteNonQuery()
            End If

        Else
            rs.Close()
        End If

        ' User_add runs first so the current user's status_id=20 rows exist and are marked before
        ' User_refresh lists the users.
        User_add()
        User_refresh()

        ' Select_B comes from subid 0 and Select_D from subid 20 of status_id=10. Select_D picks
        ' which range button Sch_Range checks.
        sql = "Select status_value from todo_status where user_nam=" & Cheng(User_N) & " And status_id=10 And status_subid=0"
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        Select_B = rs(0)
        rs.Close()

        sql = "Select status_value from todo_status where user_nam=" & Cheng(User_N) & " And status_id=10 And status_subid=20"
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        Select_D = rs(0)
        rs.Close()

        Sch_Range(Select_D)

        Dim vTime As System.DateTime = System.DateTime.Now
        ' The first five characters of todayT.ToString give hh:mm, for example "09:07", which is
        ' stored as the time in the inserted record.
        Dim todayT As System.TimeSpan = vTime.TimeOfDay


        ' cou counts items with the MSG.MSG69 name, and cou2 counts today's records with that
        ' name. A row is inserted only when cou is 1 and cou2 is 0. Reopening the form on the same
        ' day therefore adds no second row, and counts of 0 or 2 or more add nothing.
        sql = "Select count(*) from todo_item where item_nam=" & Cheng(MSG.MSG69)
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        Dim cou As Integer = rs(0)
        rs.Close()

        sql = "Select count(*) from todo_record where item_nam=" & Cheng(MSG.MSG69) & " And rec_day=" & DChengI(Today.ToShortDateString)
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        Dim cou2 As Integer = rs(0)
        rs.Close()


        If cou = 1 And cou2 = 0 Then

            sql = "Select * from todo_item where item_nam=" & Cheng(MSG.MSG69)
            cm.CommandText = sql
            rs = cm.ExecuteReader
            rs.Read()

            ' The insert runs on cm2 while rs is still open on cm. It takes the row number from
            ' CountN(3) and today's date, and uses the item row's first two columns.
            sql2 = "insert into todo_record values(" & CountN(3) & "," & DChengI(CDate(Today.ToShortDateString)) & "," & Cheng(rs(1)) & ",'日次タスク'," & rs(0) & "," & Cheng(MSG.MSG69) & ",0," & Cheng(VB.Left(todayT.ToString, 5)) & "," & Cheng(TodayDay) & ",null)"
            cm2.CommandText = sql2
            cm2.ExecuteNonQuery()
            rs.Close()

        Else
            If cou = 1 And cou2 = 1 Then
            End If
        End If


        ' Start_F tells Form_Start2 to do its one-time restore of the fusen settings, and
        ' Form_Start2 clears it afterwards.
        Start_F = True
        Tree_refresh()

        DataGridView1.Columns(4).Width = H_wide
        On Error GoTo 0
        Exit Sub
ErrHandle:
        MsgBox(MSG.MSG2, MsgBoxStyle.Exclamation, MSG.Warning) ' DB接続エラー
        erflg3 = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Row 0 is always the current user, shown "on". Every other user with a status_id=20, subid 0
    ''' row follows, shown "off" when etc is 0 and "on" otherwise. i follows the row just appended,
    ''' because Items.Add adds at the end.
    ''' </summary>
    Public Sub User_refresh()
        ListView1.Items.Clear()
        sql = "select user_nam,etc from todo_status where status_id=20 and status_subid=0 and user_nam<>" & Cheng(User_N)
        cm.CommandText = sql
        rs = cm.ExecuteReader
        ListView1.Items.Add(User_N)
        ListView1.Items(0).SubItems.Add("on")
        Dim i As Integer = 1
        Do While rs.Read()
            ListView1.Items.Add(rs(0))
            If rs(1) = 0 Then
                ListView1.Items(i).SubItems.Add("off")
            Else
                ListView1.Items(i).SubItems.Add("on")
            End If
            i = i + 1
        Loop
        rs.Close()
        ListView1.Items(0).Selected = True
    End Sub

    ''' <summary>
    ''' Makes sure the current user has status_id=20 rows for subids 0, 1 and 2. A new subid 0 row
    ''' is inserted with a final value of 1, matching the etc=1 set when the row already exists.
    ''' Then every other user's subid 0 and subid 2 rows get status_value=1, and subid 2 gets etc
    ''' set to the current user's name. rs stays open while cm2 runs and is closed afterwards.
    ''' </summary>
    Public Sub User_add()

        sql = "select count(*) from todo_status where status_id=20 and status_subid=0 and user_nam=" & Cheng(User_N)
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()

        If rs(0) = 0 Then
            sql = "insert into todo_status values(" & Cheng(User_N) & ",20,0,0,1)"
            cm2.CommandText = sql
            cm2.ExecuteNonQuery()
            sql = "insert into todo_status values(" & Cheng(User_N) & ",20,1,0,0)"
            cm2.CommandText = sql
            cm2.ExecuteNonQuery()
            sql = "insert into todo_status values(" & Cheng(User_N) & ",20,2,0,0)"
            cm2.CommandText = sql
            cm2.ExecuteNonQuery()
        Else
            sql = "update todo_status set etc=1 where status_id=20 and status_subid=0 and user_nam=" & Cheng(User_N)
            cm2.CommandText = sql
            cm2.ExecuteNonQuery()
        End If
        rs.Close()

        sql = "update todo_status set status_value=1 where status_id=20 and status_subid=0 and user_nam<>" & Cheng(User_N)
        cm2.CommandText = sql
        cm2.ExecuteNonQuery()

        sql = "update todo_status set status_value=1,etc=" & Cheng(User_N) & " where status_id=20 and status_subid=2 and user_nam<>" & Cheng(User_N)
        cm2.CommandText = sql
        cm2.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Values 0, 1 and 2 each check exactly one of the three range buttons. Any other value leaves
    ''' all three buttons as they were.
    ''' </summary>
    Private Sub Sch_Range(ByVal i As Integer)
        Select Case i
            Case 0
                Tb_oneday.Checked = True
                Tb_weekday.Checked = False
                Tb_monthday.Checked = False
            Case 1
                Tb_oneday.Checked = False
                Tb_weekday.Checked = True
                Tb_monthday.Checked = False
            Case 2
                Tb_oneday.Checked = False
                Tb_weekday.Checked = False
                Tb_monthday.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Four rows are read from status_id=40 and assigned in the order the reader returns them. Each
    ''' Read must find a row, otherwise reading rs(0) fails.
    ''' </summary>
    Private Sub Form_Start2()
        If Start_F Then
            sql = "select status_value from todo_status where user_nam=" & Cheng(User_N) & " and status_id=40"
            cm.CommandText = sql
            rs = cm.ExecuteReader
            rs.Read()
            Fusen_vflg = rs(0)
            rs.Read()
            Fusen_tflg = rs(0)
            rs.Read()
            Fusen_visible = rs(0)
            rs.Read()
            Fusen3_flg = rs(0)
            rs.Close()

            If Baloon8_flg Or Mail2_flg Or Fusen2_flg Then '点検終了後表示で未対応のメッセージか？
                ' The balloon, which stays up for 60 seconds, and Mail2_send both run only when
                ' Help_Text differs from MSG.MSG3. Chr(0) is appended to the balloon title and
                ' text.
                If Baloon8_flg Or Fusen2_flg Then
                    start.Baloon_Help(0)
                    If Baloon8_flg Then
                        If Help_Text = MSG.MSG3 Then
                        Else
                            start.NotifyIcon1.BalloonTipIcon = ToolTipIcon.Warning
                            start.NotifyIcon1.BalloonTipTitle = MSG.BMSG1 & B1 & Chr(0)
                            start.NotifyIcon1.BalloonTipText = Help_Text & Chr(0)
                            start.NotifyIcon1.ShowBalloonTip(60000)
                        End If
                    End If
                End If
                If Mail2_flg Then
                    If Help_Text = MSG.MSG3 Then
                    Else
                        Sbaloon.Mail2_send()
                    End If
                End If
            End If

            Tbl_fusenORG.Checked = False
            Tbl_fusenRU.Checked = False
            Tbl_fusenRD.Checked = False
            Tbl_fusenLU.Checked = False
            Tbl_fusenLD.Checked = False

            ' All five position buttons are cleared first, then Fusen3_flg 0 to 4 checks one of
            ' them. Any other value is reset to 1 and checks RU, and this corrected value is not
            ' written back to the database here.
            Select Case Fusen3_flg
                Case 0
                    Tbl_fusenORG.Checked = True
                Case 1
                    Tbl_fusenRU.Checked = True
                Case 2
                    Tbl_fusenRD.Checked = True
                Case 3
                    Tbl_fusenLU.Checked = True
                Case 4
                    Tbl_fusenLD.Checked = True
                Case Else
                    Fusen3_flg = 1
                    Tbl_fusenRU.Checked = True
            End Select

            ' fusen_loadNV runs only when Fusen_vflg is set.
            If Fusen_vflg Then
                start.C_fusen.Checked = True
                Tbl_fusen.Checked = True
                fusen_loadNV()
            Else
                start.C_fusen.Checked = False
                Tbl_fusen.Checked = False
            End If

            If Fusen_tflg Then
                start.C_fusenT.Checked = True
                Tbl_fusenT.Checked = True
            Else
                start.C_fusenT.Checked = False
                Tbl_fusenT.Checked = False
            End If
        End If


        ' These steps run on every call, even when Start_F was already false. The timer is started
        ' and fusen_loadV runs each time.
        Start_F = False

        start.Timer1.Start()
        fusen_loadV()
    End Sub

    Private Sub Menu_contorol()
        TreeView1_menu_contorol()
        DataGridView1_menu_contorol()
    End Sub

    ''' <summary>
    ''' Counts the selected node's children by ptree_key. Tag 5 is checked first and disables all
    ''' nine items. Next, node0 to node5 can be added to and renamed but never deleted. Any other
    ''' node can be deleted only when it has no children. The t_, Tt_ and Ct_ menus always match.
    ''' This needs a selected node.
    ''' </summary>
    Private Sub TreeView1_menu_contorol()

        sql = "select count(*) from todo_tree where ptree_key=" & Cheng(TreeView1.SelectedNode.Name)
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        If TreeView1.SelectedNode.Tag = 5 Then
            t_add.Enabled = False
            t_nam.Enabled = False
            t_dell.Enabled = False
            Tt_add.Enabled = False
            Tt_nam.Enabled = False
            Tt_dell.Enabled = False
            Ct_add.Enabled = False
            Ct_nam.Enabled = False
            Ct_dell.Enabled = False
        ElseIf TreeView1.SelectedNode.Name = "node0" Or TreeView1.SelectedNode.Name = "node1" Or TreeView1.SelectedNode.Name = "node2" Or TreeView1.SelectedNode.Name = "node3" Or TreeView1.SelectedNode.Name = "node4" Or TreeView1.SelectedNode.Name = "node5" Then
            t_add.Enabled = True
            t_nam.Enabled = True
            t_dell.Enabled = False
            Tt_add.Enabled = True
            Tt_nam.Enabled = True
            Tt_dell.Enabled = False
            Ct_add.Enabled = True
            Ct_nam.Enabled = True
            Ct_dell.Enabled = False
        ElseIf rs(0) = 0 Then
            t_add.Enabled = True
            t_nam.Enabled = True
            t_dell.Enabled = True
            Tt_add.Enabled = True
            Tt_nam.Enabled = True
            Tt_dell.Enabled = True
            Ct_add.Enabled = True
            Ct_nam.Enabled = True
            Ct_dell.Enabled = True
        ElseIf rs(0) > 0 Then
            t_add.Enabled = True
            t_nam.Enabled = True
            t_dell.Enabled = False
            Tt_add.Enabled = True
            Tt_nam.Enabled = True
            Tt_dell.Enabled = False
            Ct_add.Enabled = True
            Ct_nam.Enabled = True
            Ct_dell.Enabled = False
        End If
        rs.Close()

        If TreeView1.SelectedNode.Tag = 5 Then
            Tt_input_csv.Enabled = False
        Else
            Tt_input_csv.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' One handler serves all three add items. The new row stores the parent's Tag and key, and the
    ''' node is added with the same key, Tag and default name. Starting the label edit lets
    ''' TreeView1_AfterLabelEdit save the real name.
    ''' </summary>
    Private Sub t_add_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles t_add.Click, Ct_add.Click, Tt_add.Click
        If Check_tree_key(TreeView1.SelectedNode.Name) = False Then ' キーが存在か？
            MsgBox(MSG.MSG4, MsgBoxStyle.Exclamation, MSG.Info)
            Tree_refresh()
        Else


            sql = "insert into todo_tree values(" & CountN(1) & "," & TreeView1.SelectedNode.Tag & "," & Cheng(New_nodeKey) & "," & Cheng(TreeView1.SelectedNode.Name) & "," & Cheng(MSG.MSG34) & "," & "null" & ")"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            NodX = TreeView1.SelectedNode.Nodes.Add(New_nodeKey, MSG.MSG34)
            NodX.Tag = TreeView1.SelectedNode.Tag
            TreeView1.SelectedNode = NodX
            TreeView1.SelectedNode.BeginEdit()
            ' While DGignore_flg is set, handlers that check it can skip work during Rows.Clear.
            ' The flag is cleared straight after.
            DGignore_flg = True
            DataGridView1.Rows.Clear()
            DGignore_flg = False
            Menu_contorol()
        End If

    End Sub

    Private Sub t_nam_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles t_nam.Click, Ct_nam.Click, Tt_nam.Click
        TreeView1.SelectedNode.BeginEdit()
    End Sub

    ''' <summary>
    ''' Deletes by the selected node's key only. This is enough because the menus allow delete only
    ''' on nodes with no child rows. The fusen rows are removed only if some exist, and
    ''' Fusen_refresh runs only when start.C_fusen is enabled.
    ''' </summary>
    Private Sub t_dell_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles t_dell.Click, Ct_dell.Click, Tt_dell.Click
        Dim rtn As Integer
        rtn = MsgBox(MSG.MSG5, MsgBoxStyle.YesNo, MSG.Yesno) ' このフォルダを削除しますか？
        If rtn = MsgBoxResult.Yes Then
            sql = "delete from todo_tree where tree_key =" & Cheng(TreeView1.SelectedNode.Name)
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "delete from todo_item where tree_key =" & Cheng(TreeView1.SelectedNode.Name)
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "delete from todo_record where tree_key =" & Cheng(TreeView1.SelectedNode.Name)
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "select count(*) from todo_fusen where tree_key=" & Cheng(TreeView1.SelectedNode.Name)
            cm.CommandText = sql
            rs = cm.ExecuteReader
            rs.Read()
            If rs(0) > 0 Then
                rs.Close()
                sql = "delete from todo_fusen where tree_key =" & Cheng(TreeView1.SelectedNode.Name)
                cm.CommandText = sql
                cm.ExecuteNonQuery()
                If start.C_fusen.Enabled Then Fusen_refresh()
            Else
                rs.Close()
            End If
            ' The index is saved before selection moves to the parent, because after the move the
            ' node can only be reached as Nodes(num). Bold_alltest runs when that parent has Tag
            ' 5.
            Dim num As Integer
            num = TreeView1.SelectedNode.Index
            TreeView1.SelectedNode = TreeView1.SelectedNode.Parent
            TreeView1.SelectedNode.Nodes(num).Remove()
            List_refresh()
            If TreeView1.SelectedNode.Tag = 5 Then Bold_alltest()
        End If
    End Sub

    Private Sub TreeView1_AfterLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.NodeLabelEditEventArgs) Handles TreeView1.AfterLabelEdit

        Dim mstr As String

        mstr = eventArgs.Label

        ' VB treats Nothing as equal to "". A label edit that ends with no change, where Label is
        ' Nothing, is therefore cancelled too.
        If mstr = "" Then
            eventArgs.CancelEdit = True
        Else
            If InStr(mstr, "'") > 0 Then

            End If
            ' A label longer than 64 characters is refused and editing restarts, so neither table
            ' is updated.
            If Len(mstr) > 64 Then
                MsgBox(MSG.MSG7, MsgBoxStyle.Exclamation, MSG.Warning)
                eventArgs.CancelEdit = True
                TreeView1.SelectedNode.BeginEdit()
                Exit Sub
            End If

            mstr = eventArgs.Label
            sql = "update todo_tree set tree_nam=? where tree_key =?"
            Update_tree_nam(sql, mstr, TreeView1.SelectedNode.Name)

            mstr = eventArgs.Label
            sql = "update todo_record set tree_nam=? where tree_key =?"
            Update_tree_nam(sql, mstr, TreeView1.SelectedNode.Name)
        End If

    End Sub

    ''' <summary>
    ''' OleDb parameters are matched by position, not by name. They must be added in the same order
    ''' as the ? marks: name first, then key. Clearing in Finally leaves no parameters on cm for the
    ''' concatenated queries that reuse it, even if the update fails.
    ''' </summary>
    Private Sub Update_tree_nam(ByVal cmdText As String, ByVal treeNam As String, ByVal treeKey As String)
        cm.CommandText = cmdText
        cm.Parameters.Clear()
        Try
            cm.Parameters.AddWithValue("@tree_nam", treeNam)
            cm.Parameters.AddWithValue("@tree_key", treeKey)
            cm.ExecuteNonQuery()
        Finally
            cm.Parameters.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' DGignore_flg is true while SelectedCells(0) is read. With no cell selected, that read fails
    ''' and ERR1 sees the flag still set, so it disables every grid item. If a later step fails
    ''' while the flag is false, ERR1 changes nothing.
    ''' </summary>
    Public Sub DataGridView1_menu_contorol()
        DGignore_flg = True
        On Error GoTo ERR1
        Dim num As Integer
        num = DataGridView1.SelectedCells(0).ColumnIndex
        DGignore_flg = False
        l_dell.Enabled = True
        Tl_dell.Enabled = True
        Cl_dell.Enabled = True
        l_copy.Enabled = True
        Tl_copy.Enabled = True
        Cl_copy.Enabled = True

        ' Rename is enabled for columns 0, 3, 4 and 5. Clear is enabled only for 0, 3 and 5.
        If num = 0 Or num = 4 Or num = 3 Or num = 5 Then
            l_nam.Enabled = True
            Tl_nam.Enabled = True
            Cl_nam.Enabled = True

        Else
            l_nam.Enabled = False
            Tl_nam.Enabled = False
            Cl_nam.Enabled = False
        End If


        If num = 0 Or num = 3 Or num = 5 Then
            l_clear.Enabled = True
            Tl_clear.Enabled = True
            Cl_clear.Enabled = True

        Else
            l_clear.Enabled = False
            Tl_clear.Enabled = False
            Cl_clear.Enabled = False
        End If

        DGignore_flg = True
        num = DataGridView1.SelectedCells(0).RowIndex
        DGignore_flg = False
        ' And binds tighter than Or, so Sort_flg alone disables both moves. Otherwise row 0 allows
        ' down only, and the last row allows up only; with 3 rows, index 2 allows up only.
        If num = 0 And DataGridView1.RowCount = 1 Or Sort_flg Then
            l_up.Enabled = False
            l_down.Enabled = False
            Tl_up.Enabled = False
            Tl_down.Enabled = False
            Cl_up.Enabled = False
            Cl_down.Enabled = False
        ElseIf num = 0 Then
            l_up.Enabled = False
            l_down.Enabled = True
            Tl_up.Enabled = False
            Tl_down.Enabled = True
            Cl_up.Enabled = False
            Cl_down.Enabled = True
        ElseIf num = (DataGridView1.RowCount - 1) Then
            l_up.Enabled = True
            l_down.Enabled = False
            Tl_up.Enabled = True
            Tl_down.Enabled = False
            Cl_up.Enabled = True
            Cl_down.Enabled = False
        Else
            l_up.Enabled = True
            l_down.Enabled = True
            Tl_up.Enabled = True
            Tl_down.Enabled = True
            Cl_up.Enabled = True
            Cl_down.Enabled = True
        End If

        ' Node Tag 1 enables only Tl_todaywork. Tag 5 enables all three items, and any other Tag
        ' enables none.
        If TreeView1.SelectedNode.Tag = 1 Then
            Tl_todaywork.Enabled = True
            Tl_alltodaywork.Enabled = False
            Tl_gotodo.Enabled = False
        ElseIf TreeView1.SelectedNode.Tag = 5 Then
            Tl_todaywork.Enabled = True
            Tl_alltodaywork.Enabled = True
            Tl_gotodo.Enabled = True
        Else
            Tl_todaywork.Enabled = False
            Tl_alltodaywork.Enabled = False
            Tl_gotodo.Enabled = False
        End If

        ' The fusen item is disabled when column 1 of the selected row is True or column 4 is
        ' empty.
        If DataGridView1(1, DataGridView1.SelectedCells(0).RowIndex).Value = True Or DataGridView1(4, DataGridView1.SelectedCells(0).RowIndex).Value = "" Then
            l_fusen.Enabled = False
            Tl_fusen.Enabled = False
            Cl_fusen.Enabled = False
        Else
            l_fusen.Enabled = True
            Tl_fusen.Enabled = True
            Cl_fusen.Enabled = True
        End If

        Tl_start.Enabled = True
        Tl_clip.Enabled = True
        ToolStrip5.Enabled = True
        Exit Sub
ERR1:
        If DGignore_flg Then
            l_dell.Enabled = False
            l_nam.Enabled = False
            l_clear.Enabled = False
            l_up.Enabled = False
            l_down.Enabled = False
            l_copy.Enabled = False
            l_fusen.Enabled = False
            Tl_dell.Enabled = False
            Tl_nam.Enabled = False
            Tl_clear.Enabled = False
            Tl_up.Enabled = False
            Tl_down.Enabled = False
            Tl_copy.Enabled = False
            Tl_fusen.Enabled = False
            Cl_dell.Enabled = False
            Cl_nam.Enabled = False
            Cl_clear.Enabled = False
            Cl_up.Enabled = False
            Cl_down.Enabled = False
            Cl_copy.Enabled = False
            Cl_fusen.Enabled = False
            Tl_todaywork.Enabled = False
            Tl_alltodaywork.Enabled = False
            Tl_gotodo.Enabled = False
            ToolStrip5.Enabled = False
            Tl_start.Enabled = False
            Tl_clip.Enabled = False
        End If

    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' RowIndex -1 is the header row. Double-clicking a data row acts like the rename item,
        ' with an empty string as sender.
        If e.RowIndex > -1 Then l_nam_Click("", System.EventArgs.Empty)
    End Sub

    Private Sub TreeView1_Keyup(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TreeView1.KeyUp

        ' Arrow keys can move the tree selection, so releasing one refreshes the grid. Other keys
        ' do not.
        If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Left Then
            List_refresh()
        End If

    End Sub

End Class
