Public Class fusen

    ''' <summary>
    ''' Cursor offset inside the window, updated on every mouse move over the labels, so that
    ''' fusen_DragOver keeps the grabbed point under the cursor.
    ''' </summary>
    Dim pX As Integer
    Dim pY As Integer
    ''' <summary>
    ''' Note text last loaded by Cfu_kiroku_Click; fusen_Deactivate compares TextBox2 with it and
    ''' writes nothing when they match.
    ''' </summary>
    Dim Record As String
    ''' <summary>
    ''' Clipboard text taken when a drag ends, written back to the clipboard by the double-click
    ''' handlers.
    ''' </summary>
    Dim Gstr As String


    Private Sub Label1_MouseDown(
    sender As Object,
    e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown, Label2.MouseDown
        ' Only a single press starts a drag (e.Clicks < 2), so double-clicks still reach the
        ' DoubleClick handlers.
        If e.Button = MouseButtons.Left And e.Clicks < 2 Then
            Dim ts As String = "" ' ドラッグ時にデータオブジェクトに保存すしておく文字列
            ' DoDragDrop blocks until the drag ends, so the clipboard is read only after the drop.
            ' The empty string payload carries nothing; the form itself is the drop target and
            ' moves in fusen_DragOver.
            Me.Label1.DoDragDrop(ts, DragDropEffects.Move) '移動(Move)のドラッグ＆ドロップを開始する

            'Clipboardの文字列を保存しておく
            Gstr = ""
            ' Gstr is reset first, so when the clipboard holds no text a later double-click
            ' restores an empty value.
            If Clipboard.ContainsData(DataFormats.Text) Then
                Gstr = Clipboard.GetText()
            End If

        ElseIf e.Button = MouseButtons.Right And e.Clicks < 2 Then

            ' Right press, before the context menu opens: the check item is hidden when
            ' Button1.Tag is 0, 1 or 5 and shown for any other value.
            If Me.Button1.Tag = 0 Or Me.Button1.Tag = 1 Or Me.Button1.Tag = 5 Then
                Me.Cfu_check.Visible = False
            Else
                Me.Cfu_check.Visible = True
            End If

        End If

    End Sub

    Private Sub Label1_MouseMove(
    sender As Object,
    e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        pX = e.X ' マウスが押された時のX座標を記録
        ' Label1 is taken to sit directly below Label2, so adding Label2.Height makes pY an offset
        ' from Label2's top, the same reference that Label2_MouseMove uses.
        pY = e.Y + Label2.Height ' マウスが押された時のY座標を記録
    End Sub

    Private Sub Label2_MouseMove(
    sender As Object,
    e As System.Windows.Forms.MouseEventArgs) Handles Label2.MouseMove

        pX = e.X ' マウスが押された時のX座標を記録
        pY = e.Y ' マウスが押された時のY座標を記録
    End Sub

    Private Sub fusen_DragOver(
    sender As Object,
    e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        ' e.X and e.Y are screen coordinates. PointToClient subtracts the client origin, so the
        ' vector added to Location moves the window until the cursor is back at (pX+2, pY+2).
        ' Example: client origin (103,103), pX=20, pY=10, cursor at (150,130) gives (25,15), so a
        ' window at (100,100) moves to (125,115).
        Me.Location += PointToClient(New Point(e.X - pX - 2, e.Y - pY - 2))
        ' Accepting the offered Move effect is what lets the DragDrop event fire on this form.
        e.Effect = e.AllowedEffect
    End Sub

    'ドロップされたとき
    Private Sub fusen_DragDrop(
    sender As Object,
    e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        ' Saves the final geometry once the drop lands on the note.
        sql = "update todo_fusen set window_top=" & Me.Top & ",window_left=" & Me.Left & ",window_hight=" & Me.Height & ",window_width=" & Me.Width _
        & " where fusen_num=" & Me.Tag
        cm.CommandText = sql
        cm.ExecuteNonQuery()
    End Sub

    'DragLeave
    Private Sub fusen_DragLeave(
    sender As Object,
    e As System.EventArgs) Handles Me.DragLeave
        ' The same save runs when the drag leaves the form, so a drop elsewhere still records the
        ' last position.
        sql = "update todo_fusen set window_top=" & Me.Top & ",window_left=" & Me.Left & ",window_hight=" & Me.Height & ",window_width=" & Me.Width _
        & " where fusen_num=" & Me.Tag
        cm.CommandText = sql
        cm.ExecuteNonQuery()
    End Sub


    Private Sub fusen_ResizeEnd(
    sender As Object,
    e As System.EventArgs) Handles MyBase.ResizeEnd
        ' Resizing also persists the geometry, using the same column names, window_hight included.
        sql = "update todo_fusen set window_top=" & Me.Top & ",window_left=" & Me.Left & ",window_hight=" & Me.Height & ",window_width=" & Me.Width _
        & " where fusen_num=" & Me.Tag
        cm.CommandText = sql
        cm.ExecuteNonQuery()
    End Sub

    'Label1 DoubleClick
    Private Sub Label1_DoubleClick(
    sender As Object,
    e As System.EventArgs) Handles Label1.DoubleClick
        ' Opens the name editor over Label1 in the note's colour. The edit is committed or
        ' rejected in fusen_Deactivate.
        TextBox1.BackColor = Label1.BackColor
        TextBox1.Visible = True
        'Clipboard操作
        On Error Resume Next
        Clipboard.Clear()
        Clipboard.SetText(Gstr)
        On Error GoTo 0
    End Sub

    'Label2 DoubleClick
    Private Sub Label2_DoubleClick(
    sender As Object,
    e As System.EventArgs) Handles Label2.DoubleClick
        ' Flips the note to the other side. Example: Xp=1920 and Width=200 give W=1720 and Wa=960;
        ' a note at Left=300 slides to 1720, and one at Left=1000 slides to 0. Xp/2 is a floating
        ' division rounded back to Integer.
        Dim W As Integer = Xp - Me.Width
        Dim Wa As Integer = Xp / 2
        If Me.Left < Wa Then
            Fusen_move(Me, Me.Top, W)
        Else
            Fusen_move(Me, Me.Top, 0)
        End If


        'Clipboard操作

        On Error Resume Next
        Clipboard.Clear()
        Clipboard.SetText(Gstr)
        On Error GoTo 0
    End Sub

    Sub Fusen_move(Fusenf As fusen, F_top As Integer, F_left As Integer)
        'Form Move
        Fusenf.Activate()
        If DDD3_flg = False Then
            If Fusenf.Left < F_left Then
                Do While Fusenf.Left < F_left
                    Fusenf.Left = Fusenf.Left + 1
                Loop
            ElseIf Fusenf.Left > F_left Then
                Do While Fusenf.Left > F_left
                    Fusenf.Left = Fusenf.Left - 1
                Loop
            End If

            If Fusenf.Top < F_top Then
                Do While Fusenf.Top < F_top
                    Fusenf.Top = Fusenf.Top + 1
                Loop
            ElseIf Fusenf.Top > F_top Then
                Do While Fusenf.Top > F_top
                    Fusenf.Top = Fusenf.Top - 1
                Loop
            End If
        Else
            Fusenf.Left = F_left
            Fusenf.Top = F_top

        End If

    End Sub


    Private Sub Cfu_kiroku_Click(sender As Object, e As EventArgs) Handles Cfu_kiroku.Click
        TodayDay = Today()
        If Check_fusen_num(Me.Tag) = False Then
            MsgBox(MSG.MSG4, MsgBoxStyle.Exclamation, MSG.Info)
            Me.Close()
            Exit Sub
        End If

        sql = "select item_code,tree1_code,tree_key from todo_fusen where fusen_num=" & Me.Tag

        cm.CommandText = sql
        rs = cm.ExecuteReader

        ' The row is known to exist because Check_fusen_num was called just before, so the result
        ' of Read is not checked.
        rs.Read()
        Select Case rs(1)
            Case 0
                Sday = 1111
            Case 1
                Sday = 2222
            Case 2
                Sday = DChengI(TodayDay)
            Case 3
                Sday = DatePart("yyyy", TodayDay) * 100 + DatePart("ww", TodayDay)
            Case 4
                Sday = DatePart("yyyy", TodayDay) * 100 + DatePart("m", TodayDay)
            Case 5
                sql2 = "select etc from todo_item where item_code=" & rs(0) & " and tree_key=" & Cheng(rs(2))
                cm2.CommandText = sql2
                rs2 = cm2.ExecuteReader
                rs2.Read()
                Sday = rs2(0)

                rs2.Close()

        End Select

        ' For tree1_code 5 the record is matched on item and tree key only; Sday is not used in
        ' the filter.
        If rs(1) = 5 Then
            sql2 = "select hy_nam from todo_record where item_code=" & rs(0) & " and tree_key=" & Cheng(rs(2))
        Else
            sql2 = "select hy_nam from todo_record where item_code=" & rs(0) & " and rec_day=" & Sday & " and tree_key=" & Cheng(rs(2))
        End If

        cm2.CommandText = sql2
        rs2 = cm2.ExecuteReader
        Dim hy_nam As String
        ' When no record matches, the note editor opens empty.
        If rs2.Read = False Then
            hy_nam = ""
        Else
            hy_nam = rs2(0)
        End If
        rs2.Close()
        rs.Close()

        TextBox2.Text = hy_nam
        ' Kept so that fusen_Deactivate can tell whether the note was edited.
        Record = hy_nam
        TextBox2.BackColor = Label1.BackColor
        TextBox2.Visible = True

    End Sub

    'Deactivate
    Private Sub fusen_Deactivate(
    sender As Object,
    e As System.EventArgs) Handles MyBase.Deactivate
        ' Commits whichever editor is open. The name editor wins: when TextBox1 is visible,
        ' TextBox2 is not handled in this call.
        Dim Count_flg As Integer

        If TextBox1.Visible = True Then
            If TextBox1.Text = Label1.Text Then
                TextBox1.Visible = False
            Else
                ' An empty name is refused, and TextBox1 reverts to TextBox2.Tag, which holds the
                ' last committed name.
                If TextBox1.Text = "" Then
                    MsgBox(MSG.MSG13, MsgBoxStyle.Exclamation, MSG.Warning) '項名を入力していません。必ず入力してください。
                    TextBox1.Visible = False
                    TextBox1.Text = TextBox2.Tag
                    Exit Sub
                End If

                If InStr(TextBox1.Text, "'") > 0 Then
                End If


                Label1.Text = TextBox1.Text
                TextBox1.Visible = False
                ' TextBox2.Tag caches the accepted name for the empty-name revert above.
                TextBox2.Tag = TextBox1.Text

                '選択されているNodeが赤ならば、Saveが必要
                sql = "select count(*) from todo_item where item_code=" & Label1.Tag & " and tree_key=" & Cheng(todomain.TreeView1.SelectedNode.Name)
                cm.CommandText = sql
                rs = cm.ExecuteReader
                rs.Read()

                Count_flg = rs(0)
                rs.Close()

                'item_namのUpdate
                TempS = TextBox1.Text
                sql = "update todo_item set item_nam=" & Cheng(TempS) & " where item_code=" & Label1.Tag
                cm.CommandText = sql
                cm.ExecuteNonQuery()

                TempS = TextBox1.Text
                sql = "update todo_record set item_nam=" & Cheng(TempS) & " where item_code=" & Label1.Tag
                cm.CommandText = sql
                cm.ExecuteNonQuery()

                'treeから再表示
                If Count_flg = 1 And todomain.Visible = True Then
                    'treeから再表示
                    todomain.List_refreshD()    '赤色再表示

                End If
            End If

        ElseIf TextBox2.Visible = True Then

            ' Closing the note editor turns Button1's caption back, for either caption set
            ' ("表"/"裏" or "F"/"B").
            If Button1.Text = "表" Then
                Button1.Text = "裏"
            ElseIf Button1.Text = "F" Then
                Button1.Text = "B"
            End If

            If TextBox2.Text = Record Then
                TextBox2.Visible = False
            Else
                If InStr(TextBox2.Text, "'") > 0 Then
                End If

                TextBox2.Visible = False
                '選択状態実施チェックをする

                TodayDay = Today()
                ' The note may have been removed elsewhere; writing stops and the window closes if
                ' its row is missing.
                If Check_fusen_num(Me.Tag) = False Then
                    MsgBox(MSG.FMSG1, MsgBoxStyle.Exclamation, MSG.Warning)
                    Me.Close()
                    Exit Sub
                End If

                sql = "select item_code,tree1_code,tree_key from todo_fusen where fusen_num=" & Me.Tag

                cm.CommandText = sql
                rs = cm.ExecuteReader

                rs.Read()
                '選択されているTREEのレコードがあるか

                sql2 = "select count(*) from todo_item where item_code=" & rs(0) & " and tree_key=" & Cheng(todomain.TreeView1.SelectedNode.Name)

                cm2.CommandText = sql2
                rs2 = cm2.ExecuteReader
                rs2.Read()

                ' Same test as Count_flg above: the list is refreshed at the end only if the item
                ' appears once under the selected node.
                Dim Count4_flg As Integer = rs2(0)

                rs2.Close()

                Dim Record_count_flg As Integer
                Dim F_Count As Integer

                Record_count_flg = rs(1)
                ' Same tree1_code to Sday mapping as in Cfu_kiroku_Click.
                Select Case rs(1)
                    Case 0
                        Sday = 1111
                    Case 1
                        Sday = 2222
                    Case 2
                        Sday = DChengI(TodayDay)
                    Case 3
                        Sday = DatePart("yyyy", TodayDay) * 100 + DatePart("ww", TodayDay)
                    Case 4
                        Sday = DatePart("yyyy", TodayDay) * 100 + DatePart("m", TodayDay)
                    Case 5
                        sql2 = "select etc from todo_item where item_code=" & rs(0) & " and tree_key=" & Cheng(rs(2))
                        cm2.CommandText = sql2
                        rs2 = cm2.ExecuteReader
                        rs2.Read()
                        Sday = rs2(0)
                        rs2.Close()
                End Select

                ' As when loading, tree1_code 5 ignores rec_day when looking for an existing
                ' record.
                If rs(1) = 5 Then
                    sql2 = "select count(*) from todo_record where item_code=" & rs(0) & " and tree_key=" & Cheng(rs(2))
                Else
                    sql2 = "select count(*) from todo_record where item_code=" & rs(0) & " and rec_day=" & Sday & " and tree_key=" & Cheng(rs(2))
                End If

                cm2.CommandText = sql2
                rs2 = cm2.ExecuteReader
                rs2.Read()

                F_Count = rs2(0)
                rs2.Close()

                ' No record yet for this period: a new one is inserted with the tree name, item
                ' name and note. The seventh value is False here, where Cfu_check_do inserts True.
                If F_Count = 0 Then
                    'レコードがない場合Write
                    sql2 = "select tree_nam from todo_tree where tree_key=" & Cheng(rs(2))
                    cm2.CommandText = sql2
                    rs2 = cm2.ExecuteReader
                    rs2.Read()

                    Dim Savetree As String = rs2(0)
                    rs2.Close()

                    TempS = TextBox2.Text
                    TempS2 = TextBox1.Text

                    sql2 = "insert into todo_record values(" & CountN(3) & "," & Sday & "," & Cheng(rs(2)) & "," & Cheng(Savetree) & "," _
                    & rs(0) & "," & Cheng(TempS2) & "," & False & "," & Cheng(TempS) & "," & Cheng(TodayDay) & ",null)"
                    cm2.CommandText = sql2
                    cm2.ExecuteNonQuery()
                ElseIf F_Count = 1 Then
                    'レコードが１件あれば更新する
                    If rs(1) = 5 Then
                        TempS = TextBox2.Text
                        sql2 = "update todo_record set hy_nam=" & Cheng(TempS) & " where item_code=" & rs(0) & " and tree_key=" & Cheng(rs(2))
                        cm2.CommandText = sql2
                        cm2.ExecuteNonQuery()
                    Else
                        TempS = TextBox2.Text
                        sql2 = "update todo_record set hy_nam=" & Cheng(TempS) & " where item_code=" & rs(0) & " and rec_day=" & Sday & " and tree_key=" & Cheng(rs(2))
                        cm2.CommandText = sql2
                        cm2.ExecuteNonQuery()
                    End If

                End If

                ' rs stays open until here because rs(0) and rs(2) feed every query above.
                rs.Close()
                '必要ならtreeから再表示
                '選択されているTREENo.=fusentodoTREENo.もしくは名称
                If Count4_flg = 1 And todomain.Visible = True Then
                    'treeから再表示
                    todomain.List_refreshD()
                End If
            End If
        End If
    End Sub

    Private Sub Cfu_remove_Click(sender As Object, e As EventArgs) Handles Cfu_remove.Click
        sql = "delete from todo_fusen where fusen_num=" & Me.Tag
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        Fusen_delete(Me)

        If start.C_fusen.Checked = True And Fusen3_flg <> 0 Then
            Me.Close()
            todomain.Fusen_auto(Fusen3_flg)

        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Fades the window over 33 steps (1 to 99 step 3), lowering Opacity by 0.03 each time for 0.99
    ''' in total. The fade is skipped when DDD3_flg is True.
    ''' </summary>
    Sub Fusen_delete(Fusenf As fusen)

        If DDD3_flg = False Then
            For i = 1 To 99 Step 3
                Fusenf.Opacity = Fusenf.Opacity - 0.03
                System.Threading.Thread.Sleep(1)
            Next
        End If
    End Sub

    'チェック済みにしてはがす
    Private Sub Cfu_removecheck_Click(sender As Object, e As EventArgs) Handles Cfu_removecheck.Click
        ' Checks first, then removes. For codes 0, 1 and 5 Cfu_check_do has already deleted the
        ' row, so the second delete matches nothing.
        Cfu_check_do(sender, e)
        Cfu_remove_Click(sender, e)
    End Sub

    'チェック済にする
    Private Sub Cfu_check_do(sender As Object, e As EventArgs)

        Dim Record_count_flg As Integer     '付箋のtree1_codeを保存
        Dim Count4_flg As Integer           '右ペインのtodoのtree_key数
        Dim F_Count As Integer              'record件数
        ' Marks the current period's record as done, creating it if needed, then refreshes the
        ' main window and removes the note for one-time codes.
        TodayDay = Today()
        If Check_fusen_num(Me.Tag) = False Then
            MsgBox(MSG.FMSG1, MsgBoxStyle.Exclamation, MSG.Warning)
            Me.Close()
            Exit Sub
        End If

        sql = "select item_code,tree1_code,tree_key from todo_fusen where fusen_num=" & Me.Tag
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        '選択されているTREEのレコードがあるか

        sql2 = "select count(*) from todo_item where item_code=" & rs(0) & " and tree_key=" & Cheng(todomain.TreeView1.SelectedNode.Name)

        cm2.CommandText = sql2
        rs2 = cm2.ExecuteReader
        rs2.Read()

        Count4_flg = rs2(0)

        rs2.Close()


        Record_count_flg = rs(1)
        Select Case rs(1)
            Case 0
                Sday = 1111
            Case 1
                Sday = 2222
            Case 2
                Sday = DChengI(TodayDay)
            Case 3
                Sday = DatePart("yyyy", TodayDay) * 100 + DatePart("ww", TodayDay)
            Case 4
                Sday = DatePart("yyyy", TodayDay) * 100 + DatePart("m", TodayDay)
            Case 5
                sql2 = "select etc from todo_item where item_code=" & rs(0) & " and tree_key=" & Cheng(rs(2))
                cm2.CommandText = sql2
                rs2 = cm2.ExecuteReader
                rs2.Read()
                Sday = rs2(0)
                rs2.Close()
        End Select

        ' Unlike loading and saving, this lookup also filters on rec_day for tree1_code 5.
        sql2 = "select count(*) from todo_record where item_code=" & rs(0) & " and rec_day=" & Sday & " and tree_key=" & Cheng(rs(2))
        cm2.CommandText = sql2
        rs2 = cm2.ExecuteReader
        rs2.Read()

        F_Count = rs2(0)

        rs2.Close()
        If F_Count = 0 Then
            'レコードがない場合Write

            sql2 = "select tree_nam from todo_tree where tree_key=" & Cheng(rs(2))
            cm2.CommandText = sql2
            rs2 = cm2.ExecuteReader
            rs2.Read()

            Dim Savetree As String = rs2(0)
            rs2.Close()

            ' New record inserted already closed (True) with an empty note ('') and the current
            ' name from TextBox1.
            sql2 = "insert into todo_record values(" & CountN(3) & "," & Sday & "," & Cheng(rs(2)) & "," & Cheng(Savetree) & "," _
            & rs(0) & "," & Cheng((TextBox1.Text)) & "," & True & "," & "''," & Cheng(TodayDay) & ",null)"
            cm2.CommandText = sql2
            cm2.ExecuteNonQuery()
        ElseIf F_Count = 1 Then
            'レコードが１件あればUpdate

            sql2 = "update todo_record set close_flg=" & True & " where item_code=" & rs(0) & " and rec_day=" & Sday & " and tree_key=" & Cheng(rs(2))

            cm2.CommandText = sql2
            cm2.ExecuteNonQuery()
        End If

        rs.Close()

        '必要ならtreeから再表示
        '選択されているTREENo.=fusentodoTREENo.もしくは名称
        If Count4_flg = 1 And todomain.Visible = True Then
            'treeから再表示
            todomain.List_refreshD()    'メインtree再表示
        End If

        'スケジュールカレンダー太文字再表示
        If Record_count_flg = 5 Then
            ' Schedule notes (code 5) can change the calendar's bold dates, so they are rebuilt.
            todomain.Bold_alltest()
            todomain.MonthCalendar1.UpdateBoldedDates()

        End If


        'チェック済みになった付箋は、クローズ
        '0,1,5のとき削除
        If Record_count_flg = 0 Or Record_count_flg = 1 Or Record_count_flg = 5 Then
            sql = "delete from todo_fusen where fusen_num=" & Me.Tag
            cm.CommandText = sql
            cm.ExecuteNonQuery()
        End If

        ' When the selected node's Tag is 5, only the pane matching the note's code is refreshed.
        If todomain.Visible = True And todomain.TreeView1.SelectedNode.Tag = 5 Then
            Select Case Record_count_flg
                Case 1
                    todomain.Todo_refresh()

                Case 2
                    SBaloon_Help3() '白表示
                    todomain.Tb_Dtask.Text = MSG.BMSG3 & S3
                Case 3
                    SBaloon_Help4() '白表示
                    todomain.Tb_Wtask.Text = MSG.BMSG4 & S4
                Case 4
                    SBaloon_Help5() '白表示
                    todomain.Tb_Mtask.Text = MSG.BMSG5 & S5
                Case 5
                    todomain.Sch_refresh()
            End Select
        End If
    End Sub

    'チェック済にする
    Private Sub Cfu_check_Click(sender As Object, e As EventArgs) Handles Cfu_check.Click
        ' The same check-fade-close path as Cfu_remove_Click, except that here Fusen_auto runs
        ' when Fusen3_flg is not -1.
        Cfu_check_do(sender, e)
        Fusen_delete(Me)
        If start.C_fusen.Checked = True And Fusen3_flg <> -1 Then
            Me.Close()
            todomain.Fusen_auto(Fusen3_flg)

        Else
            Me.Close()
        End If

    End Sub
    'MouseWheel
    Private Sub fusen_MouseWheel(
    sender As Object,
    e As MouseEventArgs) Handles Me.MouseWheel
        todomain.fusen_opacity(e)
    End Sub

    '付箋row有無Fuction
    Private Function Check_fusen_num(No As Integer) As Boolean
        ' Reuses the shared cm and rs and closes rs, so callers open their own reader only after
        ' calling it.
        sql = "select count(*) from todo_fusen where fusen_num=" & No
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        If rs(0) = 0 Then
            Check_fusen_num = False
        Else
            Check_fusen_num = True
        End If
        rs.Close()
    End Function

    ''' <summary>
    ''' The two If blocks are separate, but one caption set is "表"/"裏" and the other "F"/"B", so at
    ''' most one block acts per click.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If Me.Button1.Text = "裏" Then
            If TextBox1.Visible = True Then

                ' A pending name edit is committed first, because fusen_Deactivate ignores
                ' TextBox2 while TextBox1 is visible.
                fusen_Deactivate(sender, e)
            End If

            Cfu_kiroku_Click(sender, e)

            Button1.Text = "表"
        ElseIf Me.Button1.Text = "表" Then
            ' fusen_Deactivate already sets the caption back to "裏" when the note editor is open;
            ' the next line makes sure of it.
            fusen_Deactivate(sender, e)
            Button1.Text = "裏"
        End If


        If Me.Button1.Text = "B" Then
            If TextBox1.Visible = True Then
                fusen_Deactivate(sender, e)
            End If

            Cfu_kiroku_Click(sender, e)
            Button1.Text = "F"
        ElseIf Me.Button1.Text = "F" Then

            fusen_Deactivate(sender, e)
            Button1.Text = "B"

        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Codes 0, 1 and 5 are always just checked. Other codes are checked and also removed when
        ' Fusen2_flg is True.
        If Me.Button1.Tag = 0 Or Me.Button1.Tag = 1 Or Me.Button1.Tag = 5 Then

            Cfu_check_Click(sender, e)

        Else
            If Fusen2_flg = True Then
                Cfu_removecheck_Click(sender, e)
            Else

                Cfu_check_Click(sender, e)
            End If
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        Dim ret As Integer = ColorDialog1.ShowDialog()


        If ret = DialogResult.OK Then
            ' The chosen colour is copied to both labels and all five buttons.
            Label1.BackColor = ColorDialog1.Color
            Label2.BackColor = Label1.BackColor
            Button1.BackColor = Label1.BackColor
            Button2.BackColor = Label1.BackColor
            Button3.BackColor = Label1.BackColor
            Button4.BackColor = Label1.BackColor
            Button5.BackColor = Label1.BackColor


            'oleで色を数字に変換する
            Dim OleC As Integer = ColorTranslator.ToOle(Label1.BackColor)

            sql = "update todo_fusen set etc=" & OleC & " where fusen_num=" & Me.Tag

            cm.CommandText = sql
            cm.ExecuteNonQuery()

            Button2.Tag = True

        End If

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Reloads the note, then opens it with the shell. Text containing "@" gets a mailto:
        ' prefix. Any failure, an empty note included, ends at ErrLeble with MSG33.
        Cfu_kiroku_Click(sender, e)
        On Error GoTo ErrLeble
        Dim adr As String = TextBox2.Text

        If 0 <= adr.IndexOf("@") Then
            adr = "mailto:" & adr
        Else
            '"" or http処置
        End If

        Process.Start(adr)

        On Error GoTo 0
        Exit Sub
ErrLeble:
        MsgBox(MSG.MSG33, MsgBoxStyle.Exclamation, MSG.Warning)

        Exit Sub
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Reloads the note and copies it to the clipboard. An empty note makes SetText throw,
        ' which shows MSG59.
        Cfu_kiroku_Click(sender, e)
        On Error GoTo ErrLeble
        Dim adr As String = TextBox2.Text
        Clipboard.SetText(adr)

        On Error GoTo 0
        Exit Sub
ErrLeble:
        MsgBox(MSG.MSG59, MsgBoxStyle.Exclamation, MSG.Warning)

        Exit Sub
    End Sub

    Private Sub Cfu2_Create_fusen_Click(sender As Object, e As EventArgs) Handles Cfu2_Create_fusen.Click
        ' Same argument (5) as Cfu2_sch_Click.
        start.Cfu_create(5)
    End Sub

    Private Sub Cfu2_sch_Click(sender As Object, e As EventArgs) Handles Cfu2_sch.Click
        start.Cfu_create(5)
    End Sub

    Private Sub Cfu2_todo_Click(sender As Object, e As EventArgs) Handles Cfu2_todo.Click
        start.Cfu_create(1)
    End Sub

    Private Sub Cfu2_memo_Click(sender As Object, e As EventArgs) Handles Cfu2_memo.Click
        start.Cfu_create(0)
    End Sub

    Private Sub Cfu2_day_Click(sender As Object, e As EventArgs) Handles Cfu2_day.Click
        start.Cfu_create(2)
    End Sub

    Private Sub Cfu2_week_Click(sender As Object, e As EventArgs) Handles Cfu2_week.Click
        start.Cfu_create(3)
    End Sub

    Private Sub Cfu2_month_Click(sender As Object, e As EventArgs) Handles Cfu2_month.Click
        start.Cfu_create(4)
    End Sub


    Private Sub Cfu_dvalue_Click(sender As Object, e As EventArgs) Handles Cfu_dvalue.Click
        ' Stores this note's current size in Fusen_Dheight and Fusen_Dwidth.
        Fusen_Dheight = Me.Height
        Fusen_Dwidth = Me.Width
    End Sub
End Class
