Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Converts the screen drop point into calendar coordinates and hit-tests it. H_Info.Time is
    ''' the date under the cursor, and HitArea decides whether the drop landed on a date cell.
    ''' </summary>
    Private Sub MonthCalendar1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles MonthCalendar1.DragDrop
        Dim P As System.Drawing.Point = MonthCalendar1.PointToClient(New Drawing.Point(e.X, e.Y))
        Dim H_Info As System.Windows.Forms.MonthCalendar.HitTestInfo = MonthCalendar1.HitTest(P)
        Dim MDate As Date = H_Info.Time
        Dim ItemI As Integer
        Dim WN As Integer
        Dim Se_search As String
        ' With no selected cell, reading SelectedCells(0) would throw; the error is ignored, and
        ' ItemI keeps 0.
        On Error Resume Next
        ItemI = DataGridView1.SelectedCells(0).RowIndex
        On Error GoTo 0
        If D_flg = 3 Then '期限日ドラッグ移動
            D_flg = 0
            Select Case H_Info.HitArea
                ' HitArea 7 is MonthCalendar.HitArea.Date, so every other area (title, buttons,
                ' day-of-week row and so on) comes here, and the selection is put back to the day
                ' held before the drag.
                Case Is < 7, Is > 7 'ヘッダー以外
                    MonthCalendar1.SelectionStart = Move_beforeday
                    SelectDay = Move_beforeday
                    MonthCalendar1.UpdateBoldedDates()
                    ' Even when the drop missed a date, an empty selected cell still has its limit
                    ' cleared to 0 and its colour reset. Limit_SD then gets column 2 of the row
                    ' when Tb_sch is checked, otherwise SelectDay.
                    Se_search = DataGridView1.SelectedCells(0).Value
                    If Se_search = "" Then
                        define.sql = "update todo_item set item_limit=0 where item_code=" & DataGridView1.Rows(ItemI).Tag
                        define.cm.CommandText = define.sql
                        define.cm.ExecuteNonQuery()
                        DataGridView1.SelectedCells(0).Style.BackColor = DataGridView1.BackgroundColor
                        DGItem = DataGridView1.Rows(ItemI)
                        Dim Lstr As String
                        If Tb_sch.Checked Then
                            Lstr = DataGridView1.Item(2, ItemI).Value
                        Else
                            Lstr = SelectDay
                        End If
                        Call Limit_SD(DGItem, Lstr)
                    End If
                Case Else
                    '期限日更新
                    Se_search = DataGridView1.SelectedCells(0).Value
                    ' An empty cell clears the limit as in the branch above, but returns early,
                    ' skipping the re-bold and recolouring that follow.
                    If Se_search = "" Then
                        define.sql = "update todo_item set item_limit=0 where item_code=" & DataGridView1.Rows(ItemI).Tag
                        define.cm.CommandText = define.sql
                        define.cm.ExecuteNonQuery()
                        DGItem = DataGridView1.Rows(ItemI)
                        Dim Lstr As String
                        If Tb_sch.Checked Then
                            Lstr = DataGridView1.Item(2, ItemI).Value
                        Else
                            Lstr = SelectDay
                        End If
                        Call Limit_SD(DGItem, Lstr)
                        Exit Sub
                    End If
                    ' Select_B picks how item_limit is encoded: 0 and 1 store the cell text, 2 and
                    ' 5 a clock time, 3 a weekday number and 4 a day of month; all but 0 and 1
                    ' come from the dropped date.
                    Select Case Select_B
                        Case 0, 1
                            ' Slashes are removed so the text is stored as a plain number; a value
                            ' such as 1/2/3 becomes 123.
                            define.sql = "update todo_item set item_limit=" & Replace(Se_search, "/", "") & " where item_code=" & DataGridView1.Rows(ItemI).Tag
                            define.cm.CommandText = define.sql
                            define.cm.ExecuteNonQuery()
                        Case 2, 5
                            '時間の時期限日更新
                            WN = DatePart("d", MDate)
                            If WN > 24 Then WN = 24
                            WN = WN * 100
                            define.sql = "update todo_item set item_limit=" & WN & " where item_code=" & DataGridView1.Rows(ItemI).Tag
                            define.cm.CommandText = define.sql
                            define.cm.ExecuteNonQuery()
                        Case 3
                            ' DatePart "w" yields the weekday as 1 to 7, with Sunday as 1 under
                            ' the default first day of week.
                            define.sql = "update todo_item set item_limit=" & DatePart("w", MDate) & " where item_code=" & DataGridView1.Rows(ItemI).Tag
                            define.cm.CommandText = define.sql
                            define.cm.ExecuteNonQuery()
                        Case 4
                            ' Stores the day of the month of the dropped date, 1 to 31.
                            define.sql = "update todo_item set item_limit=" & DatePart("d", MDate) & " where item_code=" & DataGridView1.Rows(ItemI).Tag
                            define.cm.CommandText = define.sql
                            define.cm.ExecuteNonQuery()
                    End Select
                    ' After the write the whole calendar is re-bolded. With Tl_sort checked the
                    ' list is rebuilt; otherwise, and only when column 1 holds 0, column 1 of the
                    ' row is recoloured in place.
                    Call Bold_alltest()
                    If Tl_sort.Checked Then
                        Call List_refreshD()
                    Else
                        If DataGridView1.Item(1, ItemI).Value = 0 Then
                            define.TodayDay = Today
                            ' NowT is the current time in the same HHMM form as item_limit, so
                            ' 14:35 gives 1435 and can be compared with WTimeS below.
                            NowT = Hour(TimeOfDay()) * 100 + Minute(TimeOfDay())
                            SelectDay = MonthCalendar1.SelectionStart 'カレンダーの起動日
                            Dim WTimeS As String = "" '時間に保存用
                            Dim WTimeN As String = "" '日付に保存用
                            ' Every case below follows one rule: a past limit gets Limit_color, a
                            ' limit reached right now gets SLimit_color, and a later limit keeps
                            ' the grid background.
                            DGItem = DataGridView1.Rows(DataGridView1.SelectedCells(0).RowIndex)
                            Select Case Select_B
                                Case 0, 1
                                    WTimeN = Se_search
                                    ' Day difference from today to the stored date text. A limit
                                    ' one day before today gives -1 and Limit_color; today gives 0
                                    ' and SLimit_color.
                                    Select Case DateDiff("d", define.TodayDay, WTimeN) '今日とカレンダー指定日の差
                                        Case Is < 0
                                            DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.Limit_color)
                                        Case 0
                                            DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.SLimit_color)
                                        Case Is > 0
                                            DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                                    End Select
                                ' Hourly limits compare against SelectDay, and on the same day the
                                ' time decides. With NowT 1435 and WTimeS 1500 the cell keeps the
                                ' background; with NowT 1600 it turns Limit_color.
                                Case 2 '時間の時期限日更新
                                    WTimeS = WN
                                    Select Case DateDiff("d", define.TodayDay, SelectDay) '今日とカレンダー指定日の差
                                        Case Is < 0
                                            DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.Limit_color)
                                        Case Is = 0
                                            If NowT > WTimeS Then
                                                DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.Limit_color)
                                            ElseIf NowT = WTimeS Then
                                                DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.SLimit_color)
                                            Else
                                                DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                                            End If
                                        Case Is > 0
                                            DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                                    End Select
                                ' Same as case 2, except the day compared comes from column 2 of
                                ' the row instead of the calendar selection.
                                Case 5
                                    WTimeS = WN
                                    Select Case DateDiff("d", define.TodayDay, DataGridView1.Item(2, ItemI).Value) '今日とカレンダー指定日の差
                                        Case Is < 0
                                            DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.Limit_color)
                                        Case 0
                                            If NowT > WTimeS Then
                                                DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.Limit_color)
                                            ElseIf NowT = WTimeS Then
                                                DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.SLimit_color)
                                            Else
                                                DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                                            End If
                                        Case Is > 0
                                            DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                                    End Select
                                Case 3
                                    '曜日に保存
                                    WTimeS = DatePart("w", MDate)
                                    ' Whole weeks between today and SelectDay. Within the same
                                    ' week the stored weekday is compared with today's, so a
                                    ' stored 2 seen on weekday 4 is already past.
                                    Select Case DateDiff("ww", define.TodayDay, SelectDay) '今日と選択日を比べ
                                        Case Is < 0 '期限切れ
                                            DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.Limit_color)
                                        Case 0 '今週
                                            If DatePart("w", define.TodayDay) > WTimeS Then '当日の曜日より小さい曜日
                                                DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.Limit_color)
                                            ElseIf DatePart("w", define.TodayDay) = WTimeS Then '当日
                                                DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.SLimit_color)
                                            Else '当日の曜日より大きい曜日
                                                DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                                            End If
                                        Case Is > 0 '来週以降
                                            DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                                    End Select
                                Case 4
                                    WTimeS = DatePart("d", MDate)
                                    ' Same scheme by month. Within the current month a stored day
                                    ' 10 is past on day 12, equal on day 10 and still ahead on day
                                    ' 5.
                                    Select Case DateDiff("m", define.TodayDay, SelectDay) '今日と選択日を比べ
                                        Case Is < 0 '期限切れ
                                            DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.Limit_color)
                                        Case 0 '今月
                                            If DatePart("d", define.TodayDay) > WTimeS Then '当日の日数より小さい日数
                                                DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.Limit_color)
                                            ElseIf DatePart("d", define.TodayDay) = WTimeS Then '当日
                                                DGItem.Cells(1).Style.BackColor = ColorTranslator.FromOle(define.SLimit_color)
                                            Else '当日の日数より大きい日数
                                                DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                                            End If
                                        Case Is > 0 '来月以降
                                            DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                                    End Select
                            End Select
                            ' Kugiri_Show is called for the row only when column 4 is empty.
                            If DataGridView1.Item(4, ItemI).Value = "" Then '記録日がの場合
                                Call Kugiri_Show(ItemI)
                            End If
                        End If
                    End If
                End Select
            Exit Sub
        ElseIf D_flg = 2 And TreeView1.SelectedNode.Tag = 5 Then
            D_flg = 0
            Select Case H_Info.HitArea
                Case Is < 7, Is > 7 'ヘッダー以外
                    MonthCalendar1.SelectionStart = Move_beforeday
                    SelectDay = Move_beforeday
                    MonthCalendar1.UpdateBoldedDates()
                Case Else
                    Dim WC As Integer = text_cheng.DChengI(MDate)
                    Dim WS As Integer = 5
                    Dim WI As Integer = count.CountN(WS)
                    define.sql = "update todo_item set etc=" & WC & ",item_sort=" & WI & " where item_code=" & Move_itemcode
                    define.cm.CommandText = define.sql
                    define.cm.ExecuteNonQuery() 'Linxtableに更新 
                    define.sql = "update todo_record set rec_day=" & WC & " where item_code=" & Move_itemcode
                    define.cm.CommandText = define.sql
                    define.cm.ExecuteNonQuery() 'Linxtableに更新 
                    define.sql = "update todo_fusen set tree1_code=5,tree_key='node5' where item_code=" & Move_itemcode
                    define.cm.CommandText = define.sql
                    define.cm.ExecuteNonQuery() 'Linxtableに更新 
                    ' Walks the owned forms of fusen from last to first. Because ct is decremented
                    ' before use, indexes run from Length-1 down to 0, and an empty array skips
                    ' the loop.
                    Dim ct As Integer = fusen.OwnedForms.Length
                    Do Until ct <= 0
                        ct = ct - 1
                        If fusen.OwnedForms(ct).Controls("label1").Tag = Move_itemcode Then
                            ' Background colours change only when button2's Tag is False; the text
                            ' below is updated either way.
                            If fusen.OwnedForms(ct).Controls("button2").Tag = False Then
                                fusen.OwnedForms(ct).Controls("label1").BackColor = Color.LightGoldenrodYellow
                                fusen.OwnedForms(ct).Controls("label2").BackColor = fusen.OwnedForms(ct).Controls("label1").BackColor
                            End If
                            Dim st As String = MDate
                            ' item_limit is read back and shown as HH:MM after the date. Integer
                            ' division by 100 gives the hours and the last two characters give the
                            ' minutes, so 1500 becomes 15:00.
                            define.sql = "select item_limit from todo_item where item_code=" & Move_itemcode
                            define.cm.CommandText = define.sql
                            define.rs = define.cm.ExecuteReader
                            define.rs.Read()
                            Dim ate As String = MSG.MSG51 & st & " " & Format(define.rs.Item(0) \ 100, "00") & ":" & Microsoft.VisualBasic.Right(define.rs.Item(0), 2) & vbCrLf
                            ' The reader is closed as soon as the value is read, since define.cm
                            ' is reused for later statements.
                            define.rs.Close()
                            fusen.OwnedForms(ct).Controls("textbox1").Tag = ate
                            fusen.OwnedForms(ct).Controls("label2").Text = ate
                            fusen.OwnedForms(ct).Controls("label1").Text = fusen.OwnedForms(ct).Controls("textbox1").Text

                        End If
                    Loop
                    ' Sch_refresh runs when the selected day, the earlier day in Move_etc or the
                    ' dropped day is today, so it can run up to three times.
                    If SelectDay = Today Then Call Sch_refresh()
                    ' MCBcheng_flg is cleared here and tested after the Bold_test calls;
                    ' UpdateBoldedDates runs once, and only if the flag became True in between.
                    MCBcheng_flg = False
                    Bold_test(Move_etc) '記録日の再表示
                    If Move_etc = Today Then Call Sch_refresh()
                    Call List_refresh()
                    Bold_test(MDate)
                    If MCBcheng_flg Then
                        MonthCalendar1.UpdateBoldedDates()
                        MCBcheng_flg = False
                    End If
                    If MDate = Today Then Call Sch_refresh()
            End Select
            Exit Sub
            '終了以外のツリー移動はここまで
        ElseIf D_flg = 2 And TreeView1.SelectedNode.Tag = 1 Then '終了へ本日的に移動
            D_flg = 0
            Select Case H_Info.HitArea
                Case Is < 7, Is > 7 'ヘッダー以外
                    MonthCalendar1.SelectionStart = Move_beforeday
                    SelectDay = Move_beforeday
                    MonthCalendar1.UpdateBoldedDates()
                Case Else
                    Dim WC As Integer = text_cheng.DChengI(MDate)
                    Dim WS As Integer = 5
                    Dim WI As Integer = count.CountN(WS)
                    define.sql = "update todo_item set etc=" & WC & ",item_sort=" & WI & ",tree_key='node5',item_limit=0" & " where item_code=" & Move_itemcode
                    define.cm.CommandText = define.sql
                    define.cm.ExecuteNonQuery() 'Linxtableに更新 
                    'ツリー項目確認
                    define.sql2 = "select tree_nam from todo_tree where tree_key='node5'"
                    define.cm2.CommandText = define.sql2
                    define.rs2 = define.cm2.ExecuteReader
                    define.rs2.Read()
                    define.sql = "update todo_record set rec_day=" & WC & ",tree_key='node5',tree_nam=" & text_cheng.Cheng(define.rs2.Item(0)) & " where item_code=" & Move_itemcode
                    define.cm.CommandText = define.sql
                    define.cm.ExecuteNonQuery()
                    define.rs2.Close()
                    define.sql = "update todo_fusen set tree1_code=5,tree_key='node5' where item_code=" & Move_itemcode
                    define.cm.CommandText = define.sql
                    define.cm.ExecuteNonQuery() 'Linxtableに更新
                    Dim ct As Integer = fusen.OwnedForms.Length
                    Do Until ct <= 0
                        ct = ct - 1
                        If fusen.OwnedForms(ct).Controls("label1").Tag = Move_itemcode Then
                            If fusen.OwnedForms(ct).Controls("button2").Tag = False Then
                                fusen.OwnedForms(ct).Controls("label1").BackColor = Color.LightGoldenrodYellow
                                fusen.OwnedForms(ct).Controls("label2").BackColor = fusen.OwnedForms(ct).Controls("label1").BackColor
                            End If
                            Dim st As String = MDate
                            ' Unlike the node 5 case, no time is appended, because item_limit was
                            ' just set to 0.
                            Dim te As String = MSG.MSG51 & st & vbCrLf
                            fusen.OwnedForms(ct).Controls("textbox1").Tag = te
                            fusen.OwnedForms(ct).Controls("label2").Text = te
                            fusen.OwnedForms(ct).Controls("label1").Text = fusen.OwnedForms(ct).Controls("textbox1").Text

                        End If
                    Loop
                    ' The currently selected row is removed. DGignore_flg is True only during the
                    ' removal, and the grid menu state is refreshed afterwards.
                    Dim W_Cells As Integer = DataGridView1.SelectedCells.Item(0).RowIndex
                    DGignore_flg = True
                    DataGridView1.Rows.Remove(DataGridView1.Rows(W_Cells))
                    DGignore_flg = False
                    Call DataGridView1_menu_contorol()
                    ' The calendar then jumps to the dropped day, and only that day is re-bolded.
                    MonthCalendar1.SelectionStart = MDate
                    SelectDay = MDate
                    MCBcheng_flg = False
                    Bold_test(SelectDay)
                    If MCBcheng_flg Then
                        MonthCalendar1.UpdateBoldedDates()
                        MCBcheng_flg = False
                    End If

            End Select
        Else
            ' Reached for D_flg values other than 3 and 2, and for D_flg 2 when the node tag is
            ' neither 5 nor 1.
            D_flg = 0 '何でもない系のドラッグ閉じ
            Exit Sub


        End If

    End Sub
    ''' <summary>
    ''' Mirrors the node 5 and node 1 drops above, but always uses Today instead of a dropped date.
    ''' The button is disabled on entry.
    ''' </summary>
    Private Sub Tl_todaywork_Click(sender As Object, e As EventArgs) Handles Tl_todaywork.Click
        Dim i As Integer '選択行の取得
        Dim rsc As Integer '項目順位
        Dim x As Integer '数取得用
        Dim y As Integer '数取得用
        Dim WC As Integer
        Dim WN As Integer = 5
        Tl_todaywork.Enabled = False
        ' Expects a selected cell. Its row supplies the item code from the row Tag and the column
        ' values used later.
        i = DataGridView1.SelectedCells.Item(0).RowIndex
        rsc = DataGridView1.SelectedCells.Item(0).ColumnIndex
        WC = text_cheng.DChengI(Today)
        x = count.CountN(WN)
        Move_itemcode = DataGridView1.Rows(i).Tag
        ' item_limit is cleared only when the current tree node tag is 1; otherwise the stored
        ' limit stays.
        If TreeView1.SelectedNode.Tag = 1 Then
            define.sql = "update todo_item set etc=" & WC & ",item_sort=" & x & ",tree_key='node5',item_limit=0 where item_code=" & Move_itemcode
        Else
            define.sql = "update todo_item set etc=" & WC & ",item_sort=" & x & ",tree_key='node5' where item_code=" & Move_itemcode
        End If
        define.cm.CommandText = define.sql
        define.cm.ExecuteNonQuery() 'Linxtableに更新
        'ツリー項目確認
        define.sql2 = "select tree_nam from todo_tree where tree_key='node5'"
        define.cm2.CommandText = define.sql2
        define.rs2 = define.cm2.ExecuteReader
        define.rs2.Read()
        define.sql = "update todo_record set rec_day=" & WC & ",tree_key='node5',tree_nam=" & text_cheng.Cheng(define.rs2.Item(0)) & " where item_code=" & Move_itemcode
        define.cm.CommandText = define.sql
        define.cm.ExecuteNonQuery() 'Linxtableに更新
        define.rs2.Close()
        define.sql = "update todo_fusen set tree1_code=5,tree_key='node5' where item_code=" & Move_itemcode
        define.cm.CommandText = define.sql
        define.cm.ExecuteNonQuery() 'Linxtableに更新
        ' Matching sticky forms get LightYellow on label1, label2 and button1 to button5, but only
        ' when button2's Tag is False.
        Dim ct As Integer = fusen.OwnedForms.Length
        Do Until ct <= 0
            ct = ct - 1
            If fusen.OwnedForms(ct).Controls("label1").Tag = Move_itemcode Then
                If fusen.OwnedForms(ct).Controls("button2").Tag = False Then
                    fusen.OwnedForms(ct).Controls("label1").BackColor = Color.LightYellow
                    fusen.OwnedForms(ct).Controls("label2").BackColor = fusen.OwnedForms(ct).Controls("label1").BackColor
                    fusen.OwnedForms(ct).Controls("button1").BackColor = fusen.OwnedForms(ct).Controls("label1").BackColor
                    fusen.OwnedForms(ct).Controls("button2").BackColor = fusen.OwnedForms(ct).Controls("label1").BackColor
                    fusen.OwnedForms(ct).Controls("button3").BackColor = fusen.OwnedForms(ct).Controls("label1").BackColor
                    fusen.OwnedForms(ct).Controls("button4").BackColor = fusen.OwnedForms(ct).Controls("label1").BackColor
                    fusen.OwnedForms(ct).Controls("button5").BackColor = fusen.OwnedForms(ct).Controls("label1").BackColor
                End If
                ' For node 1 the text shows only the converted day; otherwise column 3 of the row
                ' is appended after a space.
                Dim C1 As String
                If TreeView1.SelectedNode.Tag = 1 Then
                    C1 = MSG.MSG51 & text_cheng.IChengS(WC)
                Else
                    C1 = MSG.MSG51 & text_cheng.IChengS(WC) & " " & DataGridView1.Item(3, i).Value
                End If

                fusen.OwnedForms(ct).Controls("textbox1").Tag = C1
                fusen.OwnedForms(ct).Controls("label2").Text = C1
                fusen.OwnedForms(ct).Controls("label1").Text = fusen.OwnedForms(ct).Controls("textbox1").Text
            End If
        Loop
        ' Node 1 moves the calendar to today. Otherwise the selection stays, both the row's old
        ' day in column 2 and today are re-bolded, and then the schedule, balloon help and status
        ' text are refreshed.
        If TreeView1.SelectedNode.Tag = 1 Then
            MonthCalendar1.SelectionStart = Today
            SelectDay = Today
            MCBcheng_flg = False
            Bold_test(SelectDay)
            If MCBcheng_flg Then
                MonthCalendar1.UpdateBoldedDates()
                MCBcheng_flg = False
            End If
        Else

            MCBcheng_flg = False
            Bold_test(DataGridView1.Item(2, i).Value) '記録日の再表示
            Bold_test(Today) '本日の再表示
            If MCBcheng_flg Then
                MonthCalendar1.UpdateBoldedDates()
                MCBcheng_flg = False
            End If
            Call Sch_refresh()
            Call Sbaloon.SBaloon_Help6()
            Tb_Stask.Text = MSG.BMSG6 & define.S6
        End If
        ' The list is rebuilt in both cases.
        Call List_refreshD()

    End Sub

End Class
