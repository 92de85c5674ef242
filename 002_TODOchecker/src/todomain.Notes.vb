Option Explicit On

Imports System.Data.OleDb


Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Steps the calendar back by one unit of the current view: one day for views 0, 1, 2 and 5,
    ''' seven days for view 3, and one calendar month for view 4.
    ''' </summary>
    Private Sub Tb_before_Click(sender As Object, e As EventArgs) Handles Tb_before.Click, d_before.Click

        ' DG_CVC runs only for views 2 to 5, and it runs before SelectionStart changes, so it
        ' still sees the date that was selected.
        If Select_B = 2 Or Select_B = 3 Or Select_B = 4 Or Select_B = 5 Then DG_CVC()

        Select Case Select_B
            Case 0, 1, 2, 5
                MonthCalendar1.SelectionStart = MonthCalendar1.SelectionStart.AddDays(-1)
            Case 3
                MonthCalendar1.SelectionStart = MonthCalendar1.SelectionStart.AddDays(-7)
            Case 4
                ' DateAdd keeps the result inside the shorter month: going back one month from
                ' March 31 gives the last day of February.
                MonthCalendar1.SelectionStart = DateAdd(DateInterval.Month, -1, MonthCalendar1.SelectionStart)
        End Select

    End Sub

    ''' <summary>
    ''' DG_CVC runs first, under the same rule as the back and next buttons, and then the selection
    ''' jumps to the calendar's own TodayDate.
    ''' </summary>
    Private Sub Tb_now_Click(sender As Object, e As EventArgs) Handles Tb_now.Click, d_today.Click

        If Select_B = 2 Or Select_B = 3 Or Select_B = 4 Or Select_B = 5 Then DG_CVC()

        MonthCalendar1.SelectionStart = MonthCalendar1.TodayDate

    End Sub

    ''' <summary>
    ''' Mirrors Tb_before_Click with the same step sizes in the forward direction.
    ''' </summary>
    Private Sub Tb_next_Click(sender As Object, e As EventArgs) Handles Tb_next.Click, d_next.Click

        If Select_B = 2 Or Select_B = 3 Or Select_B = 4 Or Select_B = 5 Then DG_CVC()

        Select Case Select_B
            Case 0, 1, 2, 5
                MonthCalendar1.SelectionStart = MonthCalendar1.SelectionStart.AddDays(1)
            Case 3
                MonthCalendar1.SelectionStart = MonthCalendar1.SelectionStart.AddDays(7)
            Case 4
                ' A forward month step from January 31 lands on the last day of February, not on a
                ' day in March.
                MonthCalendar1.SelectionStart = DateAdd(DateInterval.Month, 1, MonthCalendar1.SelectionStart)
        End Select

    End Sub

    ''' <summary>
    ''' Maps the current view index to the name of the tool strip button to open. It then calls the
    ''' tool strip handler directly, as if the user had clicked that button. If Select_B is outside
    ''' 0 to 5, Select_BK keeps whatever value it had before, and that button is clicked again.
    ''' </summary>
    Private Sub t_before_Click(sender As Object, e As EventArgs) Handles t_before.Click


        Select Case Select_B
            Case 0
                Select_BK = "Tb_todo"
            Case 1
                Select_BK = "Tb_sch"
            Case 2
                Select_BK = "Tb_memo"
            Case 3
                Select_BK = "Tb_day"
            Case 4
                Select_BK = "Tb_week"
            Case 5
                Select_BK = "Tb_month"
        End Select

        ' Items(Select_BK) looks the button up by its Name, so these strings must match the
        ' designer names of the tool strip items.
        ToolStrip1_ItemClicked(ToolStrip1, New ToolStripItemClickedEventArgs(ToolStrip1.Items(Select_BK)))


    End Sub

    ''' <summary>
    ''' Applies the forward mapping of views to buttons. Taken together with t_before_Click, the two
    ''' tables define the order in which the view buttons cycle.
    ''' </summary>
    Private Sub t_next_Click(sender As Object, e As EventArgs) Handles t_next.Click


        Select Case Select_B
            Case 0
                Select_BK = "Tb_day"
            Case 1
                Select_BK = "Tb_memo"
            Case 2
                Select_BK = "Tb_week"
            Case 3
                Select_BK = "Tb_month"
            Case 4
                Select_BK = "Tb_sch"
            Case 5
                Select_BK = "Tb_todo"
        End Select

        ToolStrip1_ItemClicked(ToolStrip1, New ToolStripItemClickedEventArgs(ToolStrip1.Items(Select_BK)))

    End Sub



    ''' <summary>
    ''' Puts a sticky note for the item in the selected grid row on the desk of each user selected
    ''' in ListView1. The item code comes from the row's Tag, and the name comes from column 4. The
    ''' tree code comes from the selected tree node's Tag, and its key comes from the node's Name.
    ''' At least one grid cell and a tree node must be selected.
    ''' </summary>
    Private Sub l_fusen_Click(sender As Object, e As EventArgs) Handles l_fusen.Click, Cl_fusen.Click, Tl_fusen.Click
        Dim rowIdx As Integer
        Dim i As Integer
        rowIdx = DataGridView1.SelectedCells(0).RowIndex

        For i = 0 To ListView1.SelectedItems.Count - 1

            ' The current user gets the note at once, as a visible window. Any other user only
            ' gets a database row, because add_code is False, plus a balloon tip shown on this
            ' machine.
            If ListView1.SelectedItems(i).Text = User_N Then
                Fusen_Create(CInt(DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Tag), CStr(DataGridView1.Item(4, rowIdx).Value), CInt(TreeView1.SelectedNode.Tag), TreeView1.SelectedNode.Name, True)

            Else
                '付箋セットユーザーに通知
                Fusen_Create_Other(CInt(DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex).Tag), CStr(DataGridView1.Item(4, rowIdx).Value), CInt(TreeView1.SelectedNode.Tag), TreeView1.SelectedNode.Name, False, ListView1.SelectedItems(i).Text)

                start.NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                start.NotifyIcon1.BalloonTipTitle = MSG.FMSG3 & vbNullChar
                start.NotifyIcon1.BalloonTipText = ListView1.SelectedItems(i).Text & MSG.FMSG4 & vbNullChar
                ' The balloon timeout is given in milliseconds, here 60 seconds.
                start.NotifyIcon1.ShowBalloonTip(60000)

                ' Two status rows with status_id 20 are set to 1 for the receiving user. The row
                ' with subid 1 also stores the sender's name in etc, so the recipient's side can
                ' tell who placed the note.
                sql = "update todo_status set status_value=1 where status_id=20 and status_subid=0 and user_nam=" & Cheng((ListView1.SelectedItems(i).Text))
                cm.CommandText = sql
                cm.ExecuteNonQuery()
                sql = "update todo_status set status_value=1,etc=" & Cheng(User_N) & " where status_id=20 and status_subid=1 and user_nam=" & Cheng((ListView1.SelectedItems(i).Text))
                cm.CommandText = sql
                cm.ExecuteNonQuery()
            End If
        Next


    Exit Sub

    End Sub

    Sub TodoFusen_disable()

        Dim j As Integer

        j = fusen.OwnedForms.Length
        Me.Enabled = False
        ' The loop counts down from Length to 1 and uses j - 1 as the index, so an empty
        ' OwnedForms array skips the loop.
        Do While j > 0
            j = j - 1
            fusen.OwnedForms(j).Enabled = False
        Loop

        Exit Sub
    End Sub

    Sub TodoFusen_enable()

        Dim j As Integer

        j = fusen.OwnedForms.Length
        Do While j > 0
            j = j - 1
            fusen.OwnedForms(j).Enabled = True
        Loop
        Me.Enabled = True

        Exit Sub
    End Sub


    ''' <summary>
    ''' Re-stacks all existing notes along a screen edge, in the same four modes that Fusen_Add
    ''' uses. Mode 1 stacks downward from the top at the right edge (left = Xp - width). Mode 2
    ''' stacks upward from Yp at the right edge. Modes 3 and 4 do the same at tx, which is reset to
    ''' 0 here. With Yp 1000 and note heights 200 and 150, mode 2 places the tops at 800 and 650.
    ''' Any other x moves nothing.
    ''' </summary>
    Sub Fusen_auto(ByRef x As Integer)

        Dim idx As Integer
        Dim remain As Integer  '孫Form数

        idx = 0
        remain = fusen.OwnedForms.Length
        ' ty and tx are shared with Fusen_Add, so resetting them here also restarts any later
        ' stacking from the edge.
        ty = 0
        tx = 0
        Do While remain > 0
            remain = remain - 1
            Select Case x
                Case 1
                    '右中央から
                    fusen.Fusen_move(CType(fusen.OwnedForms(idx), fusen), ty, Xp - fusen.OwnedForms(idx).Width)
                    ty = ty + fusen.OwnedForms(idx).Height
                Case 2
                    '左中央から
                    ty = ty + fusen.OwnedForms(idx).Height
                    ' In the upward modes, ty is increased before the move, so each note's bottom
                    ' edge meets the top of the note placed before it.
                    fusen.Fusen_move(CType(fusen.OwnedForms(idx), fusen), Yp - ty, Xp - fusen.OwnedForms(idx).Width)

                Case 3
                    '中央から
                    fusen.Fusen_move(CType(fusen.OwnedForms(idx), fusen), ty, tx)
                    ty = ty + fusen.OwnedForms(idx).Height
                Case 4
                    '中央から
                    ty = ty + fusen.OwnedForms(idx).Height
                    fusen.Fusen_move(CType(fusen.OwnedForms(idx), fusen), Yp - ty, tx)

            End Select

            idx = idx + 1
        Loop

        ' DoEvents lets the pending move and paint messages run before Activate brings the main
        ' form back in front of the notes.
        System.Windows.Forms.Application.DoEvents()
        Activate()

    End Sub
    Sub fusen_loadNV()
        Dim FuserserCommand As OleDbCommand
        Dim FuserRdr As OleDbDataReader
        Dim AoleDbSql As String

        FuserserCommand = New OleDbCommand

        FuserserCommand = cn.CreateCommand()

        ' ty is reset so the stacking modes in Fusen_Add start at the screen edge for this batch.
        ty = 0
        AoleDbSql = "Select * from todo_fusen where user_nam=" & Cheng(User_N)

        FuserserCommand.CommandText = AoleDbSql
        FuserRdr = FuserserCommand.ExecuteReader()

        Do While FuserRdr.Read()
            Fusen_Add(CInt(FuserRdr(0)), CInt(FuserRdr(2)), CStr(FuserRdr(3)), CInt(FuserRdr(4)), CInt(FuserRdr(5)), CInt(FuserRdr(6)), CInt(FuserRdr(7)), CInt(FuserRdr(8)), CBool(FuserRdr(9)), False, CInt(FuserRdr(10)))
        Loop
        FuserRdr.Close()
        Exit Sub

    End Sub

    ''' <summary>
    ''' The order is required: windows are created hidden first, and then all of them get the saved
    ''' opacity together.
    ''' </summary>
    Sub fusen_load()
        fusen_loadNV()
        fusen_loadV()
    End Sub

    ''' <summary>
    ''' Inserts a note row for the current user and the given item, but only when
    ''' Check_fusen_item_code returns False for that pair. A repeated call for the same item
    ''' therefore inserts nothing. When add_code is True, the new note is also shown at once,
    ''' centred and at full saved opacity.
    ''' </summary>
    Sub Fusen_Create(item_code As Integer, item_nam As String, tree1_code As Integer, tree_key As String, add_code As Boolean)

        Dim ftodoserCommand As OleDbCommand
        Dim i As Integer
        ftodoserCommand = New OleDbCommand

        ftodoserCommand = cn.CreateCommand()

        If Check_fusen_item_code(CStr(item_code), User_N) = False Then  '付箋すでにあり
            ' The number from CountN(4) becomes both the row key and, through Fusen_Add, the
            ' window's Tag, which links the window back to its row.
            i = CountN(4)
            ' Values follow the table's column order: number, user, tree code, tree key, item
            ' code, top, left, height, width, then the two flags. The start position centres the
            ' note: with Yp 1000 and a note 200 high, top is 400. An odd difference such as
            ' 1000 - 201 is rounded by CInt to 400, as Fusen_Add receives it.
            sql = "insert into todo_fusen values(" & i & "," & Cheng(User_N) & "," & tree1_code & "," & Cheng(tree_key) & "," & item_code & "," & CInt((Yp - fusen.Height) / 2) & "," & CInt((Xp - fusen.Width) / 2) & "," & Fusen_Dheight & "," & Fusen_Dwidth & "," & True & "," & False & ")"
            ftodoserCommand.CommandText = sql
            ftodoserCommand.ExecuteNonQuery()
            If add_code Then
                Fusen_Add(i, tree1_code, tree_key, item_code, CInt((Yp - fusen.Height) / 2), CInt((Xp - fusen.Width) / 2), Fusen_Dheight, Fusen_Dwidth, True, True, 0)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Does the same as Fusen_Create for another user: the existence check and the inserted row
    ''' both use user_nam instead of User_N. The caller in this file passes add_code False, so no
    ''' window opens on this machine.
    ''' </summary>
    Sub Fusen_Create_Other(item_code As Integer, item_nam As String, tree1_code As Integer, tree_key As String, add_code As Boolean, user_nam As String)

        Dim ftodoserCommand As OleDbCommand
        Dim i As Integer
        ftodoserCommand = New OleDbCommand

        ftodoserCommand = cn.CreateCommand()

        If Check_fusen_item_code(CStr(item_code), user_nam) = False Then  '付箋すでにあり
            i = CountN(4)
            sql = "insert into todo_fusen values(" & i & "," & Cheng(user_nam) & "," & tree1_code & "," & Cheng(tree_key) & "," & item_code & "," & CInt((Yp - fusen.Height) / 2) & "," & CInt((Xp - fusen.Width) / 2) & "," & Fusen_Dheight & "," & Fusen_Dwidth & "," & True & "," & False & ")"
            ftodoserCommand.CommandText = sql
            ftodoserCommand.ExecuteNonQuery()
            If add_code Then
                Fusen_Add(i, tree1_code, tree_key, item_code, CInt((Yp - fusen.Height) / 2), CInt((Xp - fusen.Width) / 2), Fusen_Dheight, Fusen_Dwidth, True, True, 0)
            End If
        End If
    End Sub

    Sub Fusen_Add(fusen_num As Integer, tree1_code As Integer, tree_key As String, item_code As Integer, window_top As Integer, window_left As Integer, window_hight As Integer, window_width As Integer, yuko_flg As Boolean, visible_flg As Boolean, etc As Integer)    '付箋追加
        'data reader
        Dim ftodoserCommand As OleDbCommand
        Dim ftodoRdr As OleDbDataReader
        Dim ffuseninstance As fusen
        Dim fsql As String
        ftodoserCommand = New OleDbCommand

        ftodoserCommand = cn.CreateCommand()

        fsql = "Select count(*) from todo_item where item_code=" & item_code
        ftodoserCommand.CommandText = fsql
        ftodoRdr = ftodoserCommand.ExecuteReader()
        ftodoRdr.Read()
        ' The delete filters only on item_code, so it removes the note rows of every user for the
        ' missing item.
        If ftodoRdr(0) = 0 Then  ' 0で該当アイテムなし
            ftodoRdr.Close()
            fsql = "delete from todo_fusen where item_code=" & item_code
            ftodoserCommand.CommandText = fsql
            ftodoserCommand.ExecuteNonQuery()
        Else
            ftodoRdr.Close()

            ' Sday is the rec_day key of the current period for this tree code. Trees 0 and 1 use
            ' the fixed keys 1111 and 2222. Tree 3 is year * 100 + week, so week 7 ends in 07.
            ' Tree 4 is year * 100 + month. Tree 5 uses the item's own etc value.
            TodayDay = Today
            Select Case tree1_code
                Case 0
                    Sday = 1111
                Case 1
                    Sday = 2222
                Case 2
                    Sday = DChengI(TodayDay)
                Case 3
                    ' DatePart "ww" uses Visual Basic's defaults: weeks start on Sunday, and week
                    ' 1 is the week that contains January 1.
                    Sday = (CInt(DatePart("yyyy", TodayDay)) * 100 + CInt(DatePart("ww", TodayDay)))
                Case 4
                    Sday = (CInt(DatePart("yyyy", TodayDay)) * 100 + CInt(DatePart("m", TodayDay)))
                Case 5
                    fsql = "Select etc from todo_item where item_code=" & item_code & " And tree_key=" & Cheng(tree_key)
                    ftodoserCommand.CommandText = fsql
                    ftodoRdr = ftodoserCommand.ExecuteReader()
                    ftodoRdr.Read()
                    Sday = CInt(ftodoRdr(0))
                    ftodoRdr.Close()
            End Select

            fsql = "Select count(*) from todo_record where close_flg=" & True & " And item_code=" & item_code & " And rec_day=" & Sday

            ftodoserCommand.CommandText = fsql
            ftodoRdr = ftodoserCommand.ExecuteReader()
            ftodoRdr.Read()

            ' A window is built only if no closed record exists for this item in the current
            ' period. So a note that is marked done disappears until the period key changes.
            If ftodoRdr(0) = 0 And yuko_flg Then

                ftodoRdr.Close()
                ffuseninstance = New fusen()
                ' Label2 keeps this Panel3 font. Label1 and both text boxes get it too, but it is
                ' replaced below with a named font that depends on Japan_flg.
                ffuseninstance.Label1.Font = Panel3.Font
                ffuseninstance.Label2.Font = Panel3.Font
                ffuseninstance.TextBox1.Font = Panel3.Font
                ffuseninstance.TextBox2.Font = Panel3.Font

                ' Japan_flg chooses between the Japanese and the English captions for the note's
                ' context menu and its five buttons.
                If Japan_flg Then
                    ffuseninstance.Cfu2_Create_fusen.Text = "付箋の新規作成"
                    ffuseninstance.Cfu2_sch.Text = "予定"
                    ffuseninstance.Cfu2_todo.Text = "TODO"
                    ffuseninstance.Cfu2_memo.Text = "メモ"
                    ffuseninstance.Cfu2_day.Text = "日次"
                    ffuseninstance.Cfu2_week.Text = "週次"
                    ffuseninstance.Cfu2_month.Text = "月次"

                    ffuseninstance.Cfu_removecheck.Text = "済みにしてはがす"
                    ffuseninstance.Cfu_check.Text = "済にする(日付が変わり未実施に戻ると再表示)"
                    ffuseninstance.Cfu_kiroku.Text = "実施記録を編集する"
                    ffuseninstance.Cfu_remove.Text = "はがす"

                    ffuseninstance.Cfu_dvalue.Text = "既定の大きさにする"

                    ffuseninstance.Button1.Text = "裏"
                    ffuseninstance.Button2.Text = "済"
                    ffuseninstance.Button3.Text = "色"
                    ffuseninstance.Button4.Text = "ク"
                    ffuseninstance.Button5.Text = "起"
                Else
                    ffuseninstance.Cfu2_Create_fusen.Text = "New Sticky-notes"
                    ffuseninstance.Cfu2_sch.Text = "Plan"
                    ffuseninstance.Cfu2_todo.Text = "Todo"
                    ffuseninstance.Cfu2_memo.Text = "Memo"
                    ffuseninstance.Cfu2_day.Text = "Day"
                    ffuseninstance.Cfu2_week.Text = "Week"
                    ffuseninstance.Cfu2_month.Text = "Month"

                    ffuseninstance.Cfu_removecheck.Text = "Remove after checked"
                    ffuseninstance.Cfu_check.Text = "Checked"
                    ffuseninstance.Cfu_kiroku.Text = "Edit record"
                    ffuseninstance.Cfu_remove.Text = "Remove"
                    ffuseninstance.Cfu_dvalue.Text = "Set to default"

                    ffuseninstance.Button1.Text = "B"
                    ffuseninstance.Button2.Text = "X"
                    ffuseninstance.Button3.Text = "Co"
                    ffuseninstance.Button4.Text = "C"
                    ffuseninstance.Button5.Text = "S"

                End If

                fsql = "Select item_nam,item_limit,etc from todo_item where item_code=" & item_code
                ftodoserCommand.CommandText = fsql
                ftodoRdr = ftodoserCommand.ExecuteReader()
                ftodoRdr.Read()
                Dim cstr1 As String = ""
                Dim limitV As Integer = CInt(ftodoRdr(1))
                Dim etcV As String
                ' An item_limit of 0 means no limit, so the label holds only the category text
                ' (plus the etc value for tree 5). Any other value appends MSG63 and a form of the
                ' limit that suits the tree code.
                Select Case limitV
                    Case 0
                        Select Case tree1_code
                            Case 0
                                cstr1 = MSG.MSG46
                            Case 1
                                cstr1 = MSG.MSG47
                            Case 2
                                cstr1 = MSG.MSG48
                            Case 3
                                cstr1 = MSG.MSG49
                            Case 4
                                cstr1 = MSG.MSG50
                            Case 5
                                etcV = CStr(ftodoRdr(2))
                                cstr1 = MSG.MSG51 & IChengS(CInt(etcV))
                        End Select

                    Case Else
                        Select Case tree1_code
                            Case 0
                                cstr1 = MSG.MSG46 & MSG.MSG63 & IChengS(limitV)
                            Case 1
                                cstr1 = MSG.MSG47 & MSG.MSG63 & IChengS(limitV)
                            Case 2
                                ' Tree 2 reads the limit as HHMM: 930 \ 100 = 9 gives "09", and
                                ' Right("930", 2) gives "30", so the label shows 09:30.
                                cstr1 = MSG.MSG48 & MSG.MSG63 & Format(limitV \ 100, "00") & ":" & Strings.Right(CStr(limitV), 2)
                            Case 3
                                cstr1 = MSG.MSG49 & MSG.MSG63 & CStr(limitV) & Dayweek(limitV)
                            Case 4
                                cstr1 = MSG.MSG50 & MSG.MSG63 & CStr(limitV) & MSG.MSG38
                            Case 5
                                etcV = CStr(ftodoRdr(2))
                                cstr1 = MSG.MSG51 & IChengS(CInt(etcV)) & " " & Format(limitV \ 100, "00") & ":" & Strings.Right(CStr(limitV), 2)
                        End Select

                End Select

                ' The label texts and tags are copied before the reader closes. TextBox1.Tag keeps
                ' the limit text and TextBox2.Tag keeps the raw item name.
                ffuseninstance.Label2.Text = cstr1
                ffuseninstance.Label1.Text = CStr(ftodoRdr(0)) ' item_nam

                ffuseninstance.TextBox1.Tag = cstr1
                ffuseninstance.TextBox1.Text = CStr(ftodoRdr(0)) ' item_nam
                ffuseninstance.TextBox2.Tag = ftodoRdr(0) ' item_nam

                ftodoRdr.Close()

                ' An etc of 0 picks the default colour for the tree code and leaves Button2.Tag
                ' False. Any other value is read as an OLE BGR colour, so 255 gives red, and
                ' Button2.Tag becomes True.
                If etc = 0 Then

                    Select Case tree1_code
                        Case 0
                            ffuseninstance.Label1.BackColor = Color.LavenderBlush
                        Case 1
                            ffuseninstance.Label1.BackColor = Color.Honeydew
                        Case 2
                            ffuseninstance.Label1.BackColor = Color.Thistle
                        Case 3
                            ffuseninstance.Label1.BackColor = Color.Lavender
                        Case 4
                            ffuseninstance.Label1.BackColor = Color.WhiteSmoke
                        Case 5
                            ffuseninstance.Label1.BackColor = Color.LightYellow
                    End Select
                    ffuseninstance.Button2.Tag = False
                Else
                    ffuseninstance.Label1.BackColor = ColorTranslator.FromOle(etc)
                    ffuseninstance.Button2.Tag = True
                End If

                ' Label2 and all five buttons copy Label1's background, so the whole note carries
                ' a single colour.
                ffuseninstance.Label2.BackColor = CType(ffuseninstance, fusen).Label1.BackColor
                ffuseninstance.Button1.BackColor = CType(ffuseninstance, fusen).Label1.BackColor
                ffuseninstance.Button2.BackColor = CType(ffuseninstance, fusen).Label1.BackColor
                ffuseninstance.Button3.BackColor = CType(ffuseninstance, fusen).Label1.BackColor
                ffuseninstance.Button4.BackColor = CType(ffuseninstance, fusen).Label1.BackColor
                ffuseninstance.Button5.BackColor = CType(ffuseninstance, fusen).Label1.BackColor


                ' These tags are how other code finds the note's row number, its item code and its
                ' tree code from the window.
                ffuseninstance.Tag = fusen_num
                ffuseninstance.Label1.Tag = item_code
                ffuseninstance.Button1.Tag = tree1_code

                ' Fusen3_flg 0 restores the stored position. Values 1 to 4 ignore it and stack the
                ' note using the shared ty, in the same edge modes as Fusen_auto. In mode 1,
                ' heights of 200 and 150 give tops of 0 and 200. Any other value leaves the form
                ' at its default position.
                Select Case Fusen3_flg
                    Case 0
                        ffuseninstance.Top = window_top
                        ffuseninstance.Left = window_left

                    Case 1
                        ffuseninstance.Top = ty
                        ty = ty + window_hight
                        ffuseninstance.Left = Xp - window_width

                    Case 2
                        ty = ty + window_hight
                        ffuseninstance.Top = Yp - ty
                        ffuseninstance.Left = Xp - window_width

                    Case 3
                        ffuseninstance.Top = ty
                        ty = ty + window_hight
                        ffuseninstance.Left = tx
                    Case 4
                        ty = ty + window_hight
                        ffuseninstance.Top = Yp - ty
                        ffuseninstance.Left = tx

                End Select
                ffuseninstance.Height = window_hight
                ffuseninstance.Width = window_width

                If visible_flg = True Then
                    ' Fusen_visible is a percentage, so 80 gives an opacity of 0.8.
                    ffuseninstance.Opacity = Fusen_visible / 100
                Else
                    ffuseninstance.Opacity = 0
                End If
                If Japan_flg Then
                    ffuseninstance.Label1.Font = New Font("Yu Gothic UI", Font_Size)
                    ffuseninstance.TextBox1.Font = New Font("Yu Gothic UI", Font_Size)
                    ffuseninstance.TextBox2.Font = New Font("Yu Gothic UI", Font_Size)
                Else
                    ffuseninstance.Label1.Font = New Font("Arial", Font_Size)
                    ffuseninstance.TextBox1.Font = New Font("Arial", Font_Size)
                    ffuseninstance.TextBox2.Font = New Font("Arial", Font_Size)
                End If
                ' Show(fusen) makes the fusen form the owner, which is what puts this window into
                ' the OwnedForms array that every note routine here walks.
                ffuseninstance.Show(fusen)
                ffuseninstance.TopMost = Fusen_tflg
                ffuseninstance.Activate()
            Else
                ftodoRdr.Close()
            End If
        End If
        ' This runs whichever branch was taken. A saved opacity of 0 is turned into 100 and
        ' applied to all notes, so no note stays invisible because the setting is zero.
        If Fusen_visible = 0 Then fusen_loadV()

    End Sub


    ''' <summary>
    ''' Applies the saved opacity percentage to every note, after replacing a value of 0 with 100.
    ''' </summary>
    Sub fusen_loadV()      'ファイルを開いた時
        Dim idx As Integer

        idx = fusen.OwnedForms.Length
        If Fusen_visible = 0 Then
            Fusen_visible = 100

        End If
        Do While idx > 0
            idx = idx - 1
            fusen.OwnedForms(idx).Opacity = Fusen_visible / 100
        Loop

        Exit Sub
    End Sub

    ''' <summary>
    ''' Closing works downward from the highest index, so if a closed window drops out of
    ''' OwnedForms, the lower indices still point at open windows.
    ''' </summary>
    Sub fusen_unload()     'ファイルを閉じた時
        Dim idx As Integer
        idx = fusen.OwnedForms.Length
        Do While idx > 0
            idx = idx - 1
            fusen.OwnedForms(idx).Close()
        Loop
        Exit Sub
    End Sub


    ''' <summary>
    ''' When DDD3_flg is False, the notes fade out before they close. i takes the values 1, 11, up
    ''' to 91, which is ten passes, and each pass lowers every note's opacity by 0.1, so a note at
    ''' 1.0 reaches 0 by the last pass. Each window step also waits 1 ms.
    ''' </summary>
    Sub fusen_all_unload()

        Dim idx As Integer

        If DDD3_flg = False Then      'フェードアウトあり
            Dim i As Integer
            i = 1
            Do While i < 100

                i = i + 10
                idx = fusen.OwnedForms.Length
                Do While idx > 0
                    idx = idx - 1

                    fusen.OwnedForms(idx).Opacity -= 0.1

                    System.Threading.Thread.Sleep(1)
                Loop

            Loop
        End If

        idx = fusen.OwnedForms.Length
        Do While idx > 0
            idx = idx - 1
            fusen.OwnedForms(idx).Close()
        Loop

    End Sub

    ''' <summary>
    ''' Re-applies the current Fusen_tflg to every note, so changing that setting takes effect on
    ''' windows that are already open.
    ''' </summary>
    Sub fusenT_load()
        Dim idx As Integer

        idx = fusen.OwnedForms.Length
        Do While idx > 0
            idx = idx - 1

            fusen.OwnedForms(idx).TopMost = Fusen_tflg
        Loop
        Exit Sub
    End Sub


    ''' <summary>
    ''' Adds the wheel delta divided by 1000 to each note's opacity, so one notch of 120 adds 0.12.
    ''' The first note's new opacity is then saved as the percentage, for example 0.92 gives 92. At
    ''' least one note must be open, because OwnedForms(0) is read.
    ''' </summary>
    Sub fusen_opacity(e As MouseEventArgs)
        Dim idx As Integer

        idx = fusen.OwnedForms.Length
        Do While idx > 0
            idx = idx - 1

            fusen.OwnedForms(idx).Opacity = fusen.OwnedForms(idx).Opacity + (e.Delta / 1000)
        Loop
        Fusen_visible = CInt(fusen.OwnedForms(0).Opacity * 100)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Forwards the click to the start form's handler with an empty sender, then reactivates this
    ''' form so focus comes back from whatever that handler opened.
    ''' </summary>
    Private Sub Tbl_fusen_Click(sender As Object, e As EventArgs) Handles Tbl_fusen.Click

        start.C_fusen_Click("", EventArgs.Empty)
        Me.Activate()

    End Sub

    Private Sub Tbl_fusenT_Click(sender As Object, e As EventArgs) Handles Tbl_fusenT.Click
        start.C_fusenT_Click("", EventArgs.Empty)

        Me.Activate()

    End Sub

    'BackgroundWorker1のDoWorkイベントハンドラ
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Runs on a worker thread. The Sbaloon routines leave their counts in S1 to S10, which are
        ' read only after the worker finishes.
        Sbaloon.SBaloon_Help6()
        Sbaloon.SBaloon_Help(0)
        Sbaloon.SBaloon_Help2(7)
        Sbaloon.SBaloon_Help3()
        Sbaloon.SBaloon_Help4()
        Sbaloon.SBaloon_Help5()
        Sbaloon.SCheckS()
        Sbaloon.SMCheckS()
        Sbaloon.SCheckT()
        Sbaloon.SMCheckT()
    End Sub

    'ラベル反映（作業の完了後実行）
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted

        ' RunWorkerCompleted is raised on the thread that started the worker, normally the UI
        ' thread, so the tool strip labels can be set here.
        Tb_Stask.Text = MSG.BMSG6 & CStr(S6)
        Tb_limit.Text = MSG.BMSG1 & CStr(S1)
        Tb_soonlimit.Text = MSG.BMSG2 & CStr(S2)
        Tb_Dtask.Text = MSG.BMSG3 & CStr(S3)
        Tb_Wtask.Text = MSG.BMSG4 & CStr(S4)
        Tb_Mtask.Text = MSG.BMSG5 & CStr(S5)
        Tl_checkS.Text = MSG.BMSG7 & CStr(S7)
        Tl_mcheckS.Text = MSG.BMSG8 & CStr(S8)
        Tl_checkT.Text = MSG.BMSG9 & CStr(S9)
        Tl_mcheckT.Text = MSG.BMSG10 & CStr(S10)

    End Sub

    ''' <summary>
    ''' Counts closed records that have a non-empty name and whose tree key belongs to tree code 5,
    ''' and stores the result in S7.
    ''' </summary>
    Private Sub CheckS()
        sql = "select count(*) from todo_record where tree_key in (select tree_key from todo_tree where tree1_code=5) and close_flg=true and item_nam<>''"

        cm.CommandText = sql
        rs = cm.ExecuteReader()
        rs.Read()
        S7 = CInt(rs(0))
        rs.Close()

    End Sub

    ''' <summary>
    ''' Stores in S8 the number of named items with a non-empty etc, minus S7. It depends on CheckS
    ''' running first: 12 such items with 5 closed records give 7.
    ''' </summary>
    Private Sub MCheckS()
        sql = "select count(*) from todo_item where etc<>'' and item_nam<>''"
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        rs.Read()
        S8 = CInt(rs(0) - S7)
        rs.Close()

    End Sub

End Class
