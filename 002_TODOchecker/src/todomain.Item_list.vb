Option Strict Off
Option Explicit On

Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    ' winform055
    Private Sub TreeView1_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        Dim Hday As Date
        Dim Eday As Date
        Dim item_limit As String
        Dim item_h As String
        Dim Shy_nam2 As String
        Dim mini_str As String
        Dim j As Integer

        ' Nothing reloads when the calendar's selection end is 300 or more days after the
        ' SelectDay of the last load. SelectDay is only updated further down, so this compares
        ' against the previous click; e.g. last load 1 Jan with selection end 1 Nov (304 days)
        ' returns at once.
        If DateDiff("d", SelectDay, MonthCalendar1.SelectionEnd) >= 300 Then Return

        define.TodayDay = Today
        ' NowT packs the current time as hour*100+minute, e.g. 14:05 gives 1405, so it compares
        ' directly with the HHMM limits that Limit_Show formats for Select_B 2 and 5.
        NowT = Hour(TimeOfDay) * 100 + Minute(TimeOfDay)

        item_h = ""
        item_limit = ""
        mini_str = ""

        ' The clicked node is made the selected node because every later step reads
        ' TreeView1.SelectedNode.Tag and Name.
        TreeView1.SelectedNode = eventArgs.Node
        ' DGignore_flg is set True around each programmatic change to the grid in this file and
        ' reset right after; keep that pairing when adding grid writes.
        DGignore_flg = True
        DataGridView1.Rows.Clear()
        DGignore_flg = False
        SelectDay = MonthCalendar1.SelectionStart

        Hday = SelectDay


        ' With Tb_sch checked, the end is the same day, six days later, or one month later, and
        ' the start is moved back six days. E.g. 10 March with the week option scans 4 March
        ' through 16 March. Without Tb_sch only the selected day is scanned.
        If Tb_sch.Checked = True Then
            If Tb_oneday.Checked = True Then
                Eday = Hday
            ElseIf Tb_weekday.Checked = True Then
                Eday = DateAdd("d", 6, Hday)
            Else                'Tb_monthday.Checked = True 
                Eday = DateAdd("m", 1, Hday)
            End If
            Hday = DateAdd("d", -6, Hday)
        Else
            Eday = Hday
        End If


        ' The loop includes both ends because it runs while the difference is still zero or more;
        ' Hday moves forward one day per pass at the bottom.
        Do While DateDiff("d", Hday, Eday) >= 0
            define.Sday = Sday_Etc(TreeView1.SelectedNode.Tag, Hday)
            If TreeView1.SelectedNode.Tag = 5 Then
                define.sql = "select item_code,item_level,item_nam,item_limit,item_sort from todo_item where tree_key=" & text_cheng.Cheng(TreeView1.SelectedNode.Name) & " and etc=" & text_cheng.Cheng(define.Sday) & " order by item_sort"
            Else
                define.sql = "select item_code,item_level,item_nam,item_limit,item_sort from todo_item where tree_key=" & text_cheng.Cheng(TreeView1.SelectedNode.Name) & " order by item_sort"
            End If

            define.cm.CommandText = define.sql
            ' define.rs stays open on cm while each row opens rs2 on the separate command cm2. rs2
            ' is closed at the end of every row before the next row opens another.
            define.rs = define.cm.ExecuteReader
            Do While define.rs.Read
                define.sql2 = "select close_flg,hy_nam from todo_record" & " where item_code=" & define.rs(0) & " and rec_day=" & define.Sday & " and tree_key=" & text_cheng.Cheng(TreeView1.SelectedNode.Name)
                define.cm2.CommandText = define.sql2
                define.rs2 = define.cm2.ExecuteReader
                If CBool(define.rs2.Read) = False Then
                    j = 0
                    Shy_nam2 = ""
                Else
                    j = define.rs2(0) 'close_flg
                    Shy_nam2 = define.rs2(1) 'hy_nam
                End If

                ' close_flg -1 marks a closed item. Such rows are added only when Close_flg is set
                ' and never get limit coloring. Rows with any other flag are always added and
                ' colored.
                If j = -1 Then
                    If Close_flg = True Then
                        item_h = define.rs(3)
                        ' item_h keeps the raw limit and item_limit its display text. A raw 0
                        ' becomes an empty string, which the coloring below reads as "no limit".
                        item_limit = Limit_Show(item_h)
                        mini_str = text_cheng.IChengS(define.Sday)
                        DGignore_flg = True
                        ' Cell order is the icon picked from ImageList2 by item_level, close flag,
                        ' day text, limit text, item name, hy_nam, item_sort. Cell 1 is the one
                        ' colored for limits.
                        DataGridView1.Rows.Add(ImageList2.Images(define.rs(1)), j, mini_str, item_limit, define.rs(2), Shy_nam2, define.rs(4))
                        DGignore_flg = False

                        ' Rows.Add appends, so the last row is the new one. Its Tag keeps
                        ' item_code, which Limit_SD later reads to fetch the limit.
                        DGItem = DataGridView1.Rows(DataGridView1.Rows.Count - 1)
                        DGItem.Tag = define.rs(0)

                        ' An empty item name marks a divider row, the kind l_line_Click inserts.
                        If define.rs(2) = "" Then
                            Kugiri_Show(DataGridView1.Rows.Count - 1)
                        End If
                    End If
                Else
                    item_h = define.rs(3)
                    item_limit = Limit_Show(item_h)
                    mini_str = text_cheng.IChengS(define.Sday)
                    DGignore_flg = True
                    DataGridView1.Rows.Add(ImageList2.Images(define.rs(1)), j, mini_str, item_limit, define.rs(2), Shy_nam2, define.rs(4))
                    DGignore_flg = False

                    DGItem = DataGridView1.Rows(DataGridView1.Rows.Count - 1)
                    DGItem.Tag = define.rs(0)

                    ' Cell 1 gets Limit_color when overdue, SLimit_color when due now, and the
                    ' background otherwise. For 0 and 1 the limit text is treated as a date, e.g.
                    ' a limit of yesterday gives DateDiff -1 and Limit_color.
                    Select Case Select_B
                        Case 0, 1
                            If item_limit <> "" Then
                                Select Case DateDiff("d", define.TodayDay, item_limit)
                                    Case Is < 0
                                        DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                                    Case Is = 0
                                        DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.SLimit_color)
                                    Case Is > 0
                                        DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                                End Select
                            End If
                        Case 2, 5
                            ' The scanned day decides first: past days are overdue and future days
                            ' plain. On today the HHMM limit is compared with NowT, e.g. limit
                            ' 1200 at NowT 1305 is overdue.
                            Select Case DateDiff("d", define.TodayDay, Hday)
                                Case Is < 0
                                    DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                                Case Is = 0
                                    If item_limit <> "" Then
                                        If NowT > item_h Then
                                            DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                                        ElseIf NowT = item_h Then
                                            DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.SLimit_color)
                                        End If
                                    End If
                                Case Is > 0
                                    DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                            End Select
                        Case 3
                            ' Within the same week, today's DatePart "w" number (Sunday = 1 by
                            ' default) is compared with the stored weekday number.
                            Select Case DateDiff("ww", define.TodayDay, Hday)
                                Case Is < 0
                                    DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                                Case Is = 0
                                    If item_limit <> "" Then
                                        If DatePart("w", define.TodayDay) > item_h Then
                                            DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                                        ElseIf DatePart("w", define.TodayDay) = item_h Then
                                            DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.SLimit_color)
                                        End If
                                    End If
                                Case Is > 0
                                    DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                            End Select
                        Case 4
                            ' Within the same month, today's day of the month is compared with the
                            ' stored day, e.g. a limit of 15 on the 20th is overdue.
                            Select Case DateDiff("m", define.TodayDay, Hday)
                                Case Is < 0
                                    DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                                Case Is = 0
                                    If item_limit <> "" Then
                                        If DatePart("d", define.TodayDay) > item_h Then
                                            DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                                        ElseIf DatePart("d", define.TodayDay) = item_h Then
                                            DGItem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.SLimit_color)
                                        End If
                                    End If
                                Case Is > 0
                                    DGItem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                            End Select
                    End Select
                    ' The divider look is applied after coloring so it overrides any limit color
                    ' set on cell 1.
                    If define.rs(2) = "" Then
                        Kugiri_Show(DataGridView1.Rows.Count - 1)
                    End If
                End If


                define.rs2.Close()
            Loop
            define.rs.Close()
            Hday = DateAdd("d", 1, Hday)
        Loop

        ' With Sort_flg, column 3 (limit text) becomes programmatically sortable and the grid is
        ' sorted ascending through define.CustomComparer. Otherwise the user cannot sort that
        ' column. Menu_contorol runs only after the grid is filled.
        If Sort_flg = True Then
            DataGridView1.Columns(3).SortMode = DataGridViewColumnSortMode.Programmatic
            Me.DataGridView1.Sort(New define.CustomComparer(System.Windows.Forms.SortOrder.Ascending))
        Else
            DataGridView1.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        End If

        Menu_contorol()

    End Sub


    '''Dayweek関数で期限の表示を取得する関数
    '''Limit_Show関数でDayweek関数を呼び出している
    '''Sheetの上部で集計単位ごとに期日表示を取得し、Daygridviewコントロールに表示する
    Private Function Limit_Show(ByVal i As Integer) As String
        ' A raw 0 always means no limit and gives "". Otherwise Select_B picks the format: for 2
        ' or 5, 930 gives "09:30" (930 \ 100 = 9, padded to "09", plus Right("930", 2) = "30").
        ' For 3 the number is followed by Dayweek's text. For 4 it becomes a two-digit day plus
        ' MSG38. Unknown Select_B values give "".
        Select Case i
            Case 0
                Limit_Show = ""
            Case Else
                Select Case Select_B
                    Case 0, 1
                        Limit_Show = text_cheng.IChengS(i)
                    Case 2, 5
                        Limit_Show = Format(i \ 100, "00") & ":" & Strings.Right(i, 2)
                    Case 3
                        Limit_Show = i & Dayweek(i)
                    Case 4
                        Limit_Show = Format(i, "00") & MSG.MSG38
                    Case Else
                        Limit_Show = ""
                End Select
        End Select
    End Function

    '''設定した期限を表示するため、曜日に変換して出力する関数
    '''週間での期限を日数から曜日に変換し、出力する
    Public Function Dayweek(ByVal i As Integer) As String
        ' Takes the VB weekday constants, Sunday = 1 through Friday = 6. Any other value,
        ' including vbSaturday (7), falls to MSG45.
        Select Case i
            Case vbSunday
                Dayweek = MSG.MSG39
            Case vbMonday
                Dayweek = MSG.MSG40
            Case vbTuesday
                Dayweek = MSG.MSG41
            Case vbWednesday
                Dayweek = MSG.MSG42
            Case vbThursday
                Dayweek = MSG.MSG43
            Case vbFriday
                Dayweek = MSG.MSG44
            Case Else
                Dayweek = MSG.MSG45
        End Select
    End Function

    Private Sub Kugiri_Show(ByVal i As Integer)
        Dim j As Integer

        ' Columns 0 to 5 of row i take the grid line color with black text; column 6 (item_sort)
        ' keeps its style. Row i must already exist.
        For j = 0 To 5
            DataGridView1.Item(j, i).Style.BackColor = DataGridView1.GridColor
            DataGridView1.Item(j, i).Style.ForeColor = System.Drawing.Color.Black
        Next j
        ' Setting column 2's text to the grid color hides the day text on divider rows.
        DataGridView1.Item(2, i).Style.ForeColor = DataGridView1.GridColor
    End Sub

    Private Function Sday_Etc(ByVal i As Integer, ByVal D As Date) As String
        ' Tags 0 and 1 give a fixed key, so the same records match on every day. Tags 2 and 5 give
        ' DChengI of the day, tag 3 gives year*100+week, and tag 4 gives year*100+month, e.g. week
        ' 9 of 2000 gives 200009. Option Strict Off turns the numbers into the String result; an
        ' unknown tag gives "".
        Select Case i
            Case 0
                Return 1111
            Case 1
                Return 2222
            Case 2, 5
                Return text_cheng.DChengI(D)
            Case 3
                Return DatePart("yyyy", D) * 100 + DatePart("ww", D)
            Case 4
                Return DatePart("yyyy", D) * 100 + DatePart("m", D)
            Case Else
                Return ""
        End Select

    End Function

    '  winform055 
    'Item追加処理する関数
    'ToolStrip_Addボタン・定例作業のToolStrip_Addボタン・イベントを追加するメソッド
    'Form005で定例作業追加ダイアログメソッドの呼び出しを行っている
    Private Sub l_add_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles l_add.Click, Tl_add.Click, Cl_add.Click

        Dim MaxItemCode As Integer
        Dim MaxTreeCode As Integer
        Dim mini_text As String

        ' All three add buttons end here. The new item_code and sort value are taken from
        ' count.CountN before anything is written, and the grid row is appended before the insert.
        MaxItemCode = count.CountN(2)
        MaxTreeCode = count.CountN(5)
        SelectDay = MonthCalendar1.SelectionStart
        define.Sday = text_cheng.DChengI(SelectDay)
        mini_text = text_cheng.IChengS(define.Sday)

        DGignore_flg = True
        ' The new row starts open (0), with no limit text, MSG37 as its name and MaxTreeCode as
        ' its sort value, in the same cell order the click handler uses.
        DataGridView1.Rows.Add(ImageList2.Images(0), 0, mini_text, "", MSG.MSG37, "", MaxTreeCode)
        DGignore_flg = False
        DGItem = DataGridView1.Rows(DataGridView1.Rows.Count - 1)
        DGItem.Tag = MaxItemCode

        ' For Tag 5 the etc column gets the same DChengI value that Sday_Etc returns for that tag,
        ' so reloading the node on that day finds the item. Other tags store null there.
        If TreeView1.SelectedNode.Tag = 5 Then
            define.sql = "insert into todo_item values(" & MaxItemCode & "," & text_cheng.Cheng(TreeView1.SelectedNode.Name) & "," & text_cheng.Cheng(MSG.MSG37) & ",0,0," & define.Sday & "," & MaxTreeCode & ")"
            define.cm.CommandText = define.sql
            define.cm.ExecuteNonQuery()

            'winform055 　　
            MCBcheng_flg = False
            ' MCBcheng_flg is cleared before Bold_test so a leftover True is not taken as a
            ' change. Bolded dates are refreshed only when Bold_test sets it.
            Bold_test(SelectDay)
            If MCBcheng_flg = True Then
                MonthCalendar1.UpdateBoldedDates()
                MCBcheng_flg = False
            End If

            Sch_refresh()
        Else
            define.sql = "insert into todo_item values(" & MaxItemCode & "," & text_cheng.Cheng(TreeView1.SelectedNode.Name) & "," & text_cheng.Cheng(MSG.MSG37) & ",0,0,null," & MaxTreeCode & ")"
            define.cm.CommandText = define.sql
            define.cm.ExecuteNonQuery()
        End If

        ' The new item has limit 0, so Limit_SD paints its flag cell with the grid background.
        Limit_SD(DGItem, SelectDay)

        'winform055 追加した行へフォーカス 
        DataGridView1.Item(4, DataGridView1.Rows.Count - 1).Selected = True
        ' The name cell of the new row is selected and edit mode begins, so the user can type the
        ' item name straight away.
        DataGridView1.BeginEdit(True)

    End Sub

    'winform055
    Private Sub Limit_SD(ByVal DGitem As DataGridViewRow, ByVal Cday As String)

        '項目無し
        If DGitem.Cells(4).Value = "" Then
            ' A divider row (empty name) copies cell 0's back color so its flag cell matches the
            ' rest of the divider.
            DGitem.Cells(1).Style.BackColor = DGitem.Cells(0).Style.BackColor
            Exit Sub
        End If

        If DGitem.Cells(1).Value = False Then
            Dim SHopeD As String
            Dim SHItemD As String
            Dim mini_str As String
            SHopeD = ""
            SHItemD = ""
            mini_str = ""
            define.TodayDay = Today
            NowT = Hour(TimeOfDay) * 100 + Minute(TimeOfDay)
            define.Sday = Sday_Etc(TreeView1.SelectedNode.Tag, Cday)
            define.sql = "select item_limit from todo_item where item_code=" & DGitem.Tag
            define.cm.CommandText = define.sql
            define.rs = define.cm.ExecuteReader

            define.rs.Read()
            ' SHopeD keeps the raw limit as text. Limit_Show and the comparisons below convert it
            ' implicitly, e.g. "0" becomes "" and so means no limit.
            SHopeD = define.rs(0)
            define.rs.Close()
            SHItemD = Limit_Show(SHopeD)
            mini_str = text_cheng.IChengS(define.Sday)
            Select Case Select_B
                Case 0, 1  '日付または曜日
                    If SHItemD <> "" Then
                        Select Case DateDiff("d", define.TodayDay, SHItemD)
                            Case Is < 0
                                DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                            Case Is = 0
                                DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.SLimit_color)
                            Case Is > 0
                                DGitem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                        End Select
                    Else
                        ' Unlike the click handler, a row without a limit is explicitly reset to
                        ' the background here and in the branches below, so a color left from an
                        ' earlier limit is cleared.
                        DGitem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                    End If
                Case 2, 5  '日
                    ' Cday is a String holding the calendar date, so DateDiff converts it back to
                    ' a date before counting days from today.
                    Select Case DateDiff("d", define.TodayDay, Cday)
                        Case Is < 0
                            DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                        Case Is = 0
                            If SHItemD <> "" Then
                                If NowT > SHopeD Then
                                    DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                                ElseIf NowT = SHopeD Then
                                    DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.SLimit_color)
                                End If
                            Else
                                DGitem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                            End If
                        Case Is > 0
                            DGitem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                    End Select
                Case 3 '週
                    Select Case DateDiff("ww", define.TodayDay, Cday)
                        Case Is < 0
                            DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                        Case Is = 0
                            If SHItemD <> "" Then
                                If DatePart("w", define.TodayDay) > SHopeD Then
                                    DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                                ElseIf DatePart("w", define.TodayDay) = SHopeD Then
                                    DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.SLimit_color)
                                End If
                            Else
                                DGitem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                            End If
                        Case Is > 0
                            DGitem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                    End Select
                Case 4 '月
                    ' The month case mirrors the click handler: the month difference first, then
                    ' today's day of the month against the stored day when both fall in the same
                    ' month.
                    Select Case DateDiff("m", define.TodayDay, Cday)


                        Case Is < 0
                            DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                        Case Is = 0
                            If SHItemD <> "" Then
                                If DatePart("d", define.TodayDay) > SHopeD Then
                                    DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.Limit_color)
                                ElseIf DatePart("d", define.TodayDay) = SHopeD Then
                                    DGitem.Cells(1).Style.BackColor = System.Drawing.ColorTranslator.FromOle(define.SLimit_color)
                                End If
                            Else
                                DGitem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                            End If
                        Case Is > 0
                            DGitem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
                    End Select
            End Select
        Else
            DGitem.Cells(1).Style.BackColor = DataGridView1.BackgroundColor
        End If

    End Sub

    '罫線追加処理 
    Private Sub l_line_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Tl_line.Click, l_line.Click, Cl_line.Click

        '  winform055
        Dim MaxItemCode As Integer
        ' Adds a divider row the same way l_add_Click adds an item, but with an empty name. For
        ' Tag 5 it skips the calendar bolding and Sch_refresh. The empty name is what the click
        ' handler and Limit_SD treat as a divider.
        Dim MaxTreeCode As Integer
        Dim mini_text As String

        MaxItemCode = count.CountN(2)
        MaxTreeCode = count.CountN(5)
        SelectDay = MonthCalendar1.SelectionStart
        define.Sday = text_cheng.DChengI(SelectDay)
        mini_text = text_cheng.IChengS(define.Sday)

        DGignore_flg = True
        DataGridView1.Rows.Add(ImageList2.Images(0), 0, mini_text, "", "", "", MaxTreeCode)
        DGignore_flg = False
        DGItem = DataGridView1.Rows(DataGridView1.Rows.Count - 1)
        DGItem.Tag = MaxItemCode

        If TreeView1.SelectedNode.Tag = 5 Then
            ' The etc value follows the same rule as in l_add_Click, so a Tag 5 divider shows only
            ' on the day it was added.
            define.sql = "insert into todo_item values(" & MaxItemCode & "," & text_cheng.Cheng(TreeView1.SelectedNode.Name) & ",'',0,0," & define.Sday & "," & MaxTreeCode & ")"
            define.cm.CommandText = define.sql
            define.cm.ExecuteNonQuery()
        Else
            define.sql = "insert into todo_item values(" & MaxItemCode & "," & text_cheng.Cheng(TreeView1.SelectedNode.Name) & ",'',0,0,null," & MaxTreeCode & ")"
            define.cm.CommandText = define.sql
            define.cm.ExecuteNonQuery()
        End If

        ' 追加した行へフォーカス　winform055 
        DataGridView1.Item(5, DataGridView1.Rows.Count - 1).Selected = True

        ' The divider look is painted after the row is selected, using the row index of the
        ' appended row.
        Kugiri_Show(DataGridView1.Rows.Count - 1)


    End Sub

End Class
