Imports System.Data.OleDb
Imports Windows.Storage
Imports Windows.Management.Deployment
Imports System.Runtime.InteropServices.WindowsRuntime
Imports Windows.Services.Store
Partial Public Class todomain
    Inherits System.Windows.Forms.Form
    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        '
        '同時に更新処理を行う
        Dim row_index, col_index As Integer
        Dim ChengS, TempS2, LimitS As String
        Dim Days, TodayDays As Integer
        ChengS = ""
        row_index = e.RowIndex
        col_index = e.ColumnIndex
        If row_index > -1 Then
            If DGCignore_flg = False Then
                SelectDay = MonthCalendar1.SelectionStart
                ' Sday is what Sday_Etc returns for the selected tree node's Tag and calendar day.
                ' In list views it is used as rec_day, and it is compared with today's value for
                ' sticky notes.
                Sday = Sday_Etc(TreeView1.SelectedNode.Tag, SelectDay)

                Select Case col_index
                    Case 4 '作業項目が変更されたとき
                        ChengS = DataGridView1.Item(4, row_index).Value
                        '''変更後、作業項目が空の場合エラーメッセージを表示
                        If ChengS = "" Then
                            MsgBox(MSG.MSG13, MsgBoxStyle.Exclamation, MSG.Warning)
                            RemoveF = True
                            List_refreshD()
                            RemoveF = False
                            Exit Sub
                        End If
                        If InStr(ChengS, "'") > 0 Then

                        End If
                        '作業項目の更新
                        ChengS = DataGridView1.Item(4, row_index).Value
                        ' Both updates are limited to the item_code in the row Tag and the
                        ' selected node's tree_key. Records held under another tree_key keep their
                        ' old name.
                        sql = "update todo_item set item_nam=" & Cheng(ChengS) & " where item_code=" & DataGridView1.Rows(row_index).Tag & " and tree_key=" & Cheng(TreeView1.SelectedNode.Name)
                        cm.CommandText = sql
                        cm.ExecuteNonQuery()
                        '記録がある場合は同じデータも更新する
                        ChengS = DataGridView1.Item(4, row_index).Value
                        sql = "update todo_record set item_nam=" & Cheng(ChengS) & " where item_code=" & DataGridView1.Rows(row_index).Tag & " and tree_key=" & Cheng(TreeView1.SelectedNode.Name)
                        cm.CommandText = sql
                        cm.ExecuteNonQuery()
                        '付箋がある場合は同じデータも更新する
                        Days = My.Forms.fusen.OwnedForms.Length
                        While Days > 0
                            Days = Days - 1
                            If My.Forms.fusen.OwnedForms(Days).Controls("label1").Tag = DataGridView1.Rows(row_index).Tag Then
                                My.Forms.fusen.OwnedForms(Days).Controls("label1").Text = DataGridView1.Item(4, row_index).Value
                                My.Forms.fusen.OwnedForms(Days).Controls("textbox1").Text = DataGridView1.Item(4, row_index).Value
                                My.Forms.fusen.OwnedForms(Days).Controls("textbox2").Tag = DataGridView1.Item(4, row_index).Value
                            End If
                        End While
                        ''''終了日更新処理
                    Case 1, 5
                        TodayDay = Today
                        ChengS = DataGridView1.Item(5, row_index).Value
                        If InStr(ChengS, "'") > 0 Then

                        End If
                        ' In schedule view the record day comes from column 2 with its slashes
                        ' removed, so yyyy/mm/dd becomes yyyymmdd. The count is then not filtered
                        ' by rec_day, unlike the list-view branch, which filters by Sday.
                        If Tb_sch.Checked = True Then '予定の記録がすでにあるならTempS2に日付をもたせる
                            TempS2 = Replace(DataGridView1.Item(2, row_index).Value, "/", "")
                            sql = "select count(*) from todo_record where item_code=" & DataGridView1.Rows(row_index).Tag & " and tree_key=" & Cheng(TreeView1.SelectedNode.Name)
                            cm.CommandText = sql
                            rs = cm.ExecuteReader
                            rs.Read()
                        Else
                            TempS2 = Sday
                            sql = "select count(*) from todo_record where item_code=" & DataGridView1.Rows(row_index).Tag & " and rec_day=" & TempS2 & " and tree_key=" & Cheng(TreeView1.SelectedNode.Name)
                            cm.CommandText = sql
                            rs = cm.ExecuteReader
                            rs.Read()
                        End If
                        ' With no record, one is inserted with a new id from CountN(3). It holds
                        ' the day, node name and text, item code, item name, column 1's close
                        ' flag, column 5's note, today as finish_date, and null last. With exactly
                        ' one record, that record is updated. A count above one changes nothing.
                        If rs.Item(0) = 0 Then
                            TempS = DataGridView1.Item(4, row_index).Value
                            ChengS = DataGridView1.Item(5, row_index).Value
                            ' The write goes through cm2 because cm's reader is still open here.
                            ' That reader is closed only after either branch has run.
                            sql2 = "insert into todo_record values(" & CountN(3) & "," & TempS2 & "," & Cheng(TreeView1.SelectedNode.Name) & "," & Cheng((TreeView1.SelectedNode.Text)) & "," & DataGridView1.Rows(row_index).Tag & "," & Cheng(TempS) & "," & DataGridView1.Item(1, row_index).Value & "," & Cheng(ChengS) & "," & Cheng(TodayDay) & ",null)"
                            cm2.CommandText = sql2
                            cm2.ExecuteNonQuery()
                        ElseIf rs.Item(0) = 1 Then
                            If Tb_sch.Checked = True Then
                                ChengS = DataGridView1.Item(5, row_index).Value
                                sql2 = "update todo_record set close_flg=" & DataGridView1.Item(1, row_index).Value & ",hy_nam=" & Cheng(ChengS) & ",finish_date=" & Cheng(TodayDay) & " where item_code=" & DataGridView1.Rows(row_index).Tag & " and tree_key=" & Cheng(TreeView1.SelectedNode.Name)
                                cm2.CommandText = sql2
                                cm2.ExecuteNonQuery()
                            Else
                                ChengS = DataGridView1.Item(5, row_index).Value
                                sql2 = "update todo_record set close_flg=" & DataGridView1.Item(1, row_index).Value & ",hy_nam=" & Cheng(ChengS) & ",finish_date=" & Cheng(TodayDay) & " where item_code=" & DataGridView1.Rows(row_index).Tag & " and rec_day=" & TempS2 & " and tree_key=" & Cheng(TreeView1.SelectedNode.Name)
                                cm2.CommandText = sql2
                                cm2.ExecuteNonQuery()
                            End If
                        End If
                        rs.Close()
                        '
                        If TreeView1.SelectedNode.Tag = 5 Then '完了した時、作業項目が空でないなら予定表を再描画
                            '自由項目に対して作業項目変更された場合も再描画をかける
                            If DataGridView1.Item(4, row_index).Value <> "" Then
                                Sch_refresh()
                            End If
                        End If
                        If col_index = 1 Then
                            TodayDays = Sday_Etc(TreeView1.SelectedNode.Tag, TodayDay)
                            If TreeView1.SelectedNode.Tag = 0 Or TreeView1.SelectedNode.Tag = 1 Or TreeView1.SelectedNode.Tag = 5 Then '今日、明日、完了の場合は無条件で削除する
                                sql = "delete from todo_fusen where item_code=" & DataGridView1.Rows(row_index).Tag
                                cm.CommandText = sql
                                cm.ExecuteNonQuery()
                            End If
                            Days = My.Forms.fusen.OwnedForms.Length
                            While Days > 0
                                Days = Days - 1
                                If My.Forms.fusen.OwnedForms(Days).Controls("label1").Tag = DataGridView1.Rows(row_index).Tag Then '付箋が見つかった時
                                    If TreeView1.SelectedNode.Tag = 5 Then '完了項目の場合
                                        If start.C_fusen.Checked = True And Fusen3_flg <> 0 Then '付箋を再描画する
                                            Fusen_refresh()
                                        Else '付箋を消去する
                                            My.Forms.fusen.OwnedForms(Days).Close()
                                        End If
                                    Else
                                        If Sday = TodayDays Then '今日の項目なら付箋を消去するか再描画する
                                            If start.C_fusen.Checked = True And Fusen3_flg <> 0 Then '付箋を再描画する
                                                Fusen_refresh()
                                            Else '付箋を消去する
                                                My.Forms.fusen.OwnedForms(Days).Close()
                                            End If
                                        End If
                                    End If
                                End If
                            End While
                        End If
                        ' Closing or reopening an item under Tag 5 can change whether its column 2
                        ' date stays bolded. The calendar repaints only when Bold_test reports a
                        ' change.
                        If col_index = 1 And TreeView1.SelectedNode.Tag = 5 Then
                            'MonthCalendarのボールドを調整する
                            MCBcheng_flg = False
                            Bold_test(DataGridView1.Item(2, row_index).Value)
                            If MCBcheng_flg = True Then
                                MonthCalendar1.UpdateBoldedDates()
                                MCBcheng_flg = False
                            End If
                        End If
                    ' Any open note for the row gets a new header from Fusen_Limit, built from
                    ' node Tag, limit (column 3) and date (column 2). That header goes into label2
                    ' and the Tag of textbox1, and label1 takes textbox1's text.
                    Case 2, 3
                        '付箋表示中なら再描画
                        Days = My.Forms.fusen.OwnedForms.Length
                        While Days > 0
                            Days = Days - 1
                            If My.Forms.fusen.OwnedForms(Days).Controls("label1").Tag = DataGridView1.Rows(row_index).Tag Then '付箋が見つかった時
                                LimitS = Fusen_Limit(TreeView1.SelectedNode.Tag, DataGridView1.Item(3, row_index).Value, DataGridView1.Item(2, row_index).Value)
                                My.Forms.fusen.OwnedForms(Days).Controls("label1").Text = My.Forms.fusen.OwnedForms(Days).Controls("textbox1").Text
                                My.Forms.fusen.OwnedForms(Days).Controls("textbox1").Tag = LimitS
                                My.Forms.fusen.OwnedForms(Days).Controls("label2").Text = LimitS
                            End If
                        End While
                        ' The old day is read from etc before the update, because both calendar
                        ' dates must be rechecked afterwards. The item gets a new item_sort from
                        ' CountN(5). Its records move to the new rec_day, and its sticky-note rows
                        ' are set to tree1_code 5 and node5.
                        If col_index = 2 Then '備考欄が変更された時
                            '備考欄テキストから年月日のみを抜き出しDBコマンド作成をする
                            Move_itemcode = DataGridView1.Rows(row_index).Tag
                            Dim Saki_Days As Date = DataGridView1.Item(2, row_index).Value
                            sql = "select etc from todo_item where item_code=" & Move_itemcode
                            cm.CommandText = sql
                            rs = cm.ExecuteReader
                            rs.Read()
                            Dim Moto_Day As Date = DateValue(IChengS(rs.Item(0)))
                            rs.Close()
                            Dim Days2 As Integer
                            '＞＜日付等を変更する
                            Days2 = DChengI(Saki_Days)
                            '(rowsの空きを見つける)
                            Days = CountN(5)
                            sql = "update todo_item set etc=" & Days2 & ",item_sort=" & Days & " where item_code=" & Move_itemcode
                            cm.CommandText = sql
                            cm.ExecuteNonQuery()
                            sql = "update todo_record set rec_day=" & Days2 & " where item_code=" & Move_itemcode
                            cm.CommandText = sql
                            cm.ExecuteNonQuery()
                            sql = "update todo_fusen set tree1_code=5,tree_key='node5' where item_code=" & Move_itemcode
                            cm.CommandText = sql
                            cm.ExecuteNonQuery()
                            'DataGridViewの行を削除する
                            DGignore_flg = True
                            ' DGignore_flg is raised only around the removal. The row leaves the
                            ' grid because the item now belongs to another day.
                            DataGridView1.Rows.Remove(DataGridView1.Rows(row_index))
                            DGignore_flg = False
                            DataGridView1_menu_contorol()
                            'MonthCalendarのボールドを調整する
                            MCBcheng_flg = False
                            ' Bold_test only ever sets MCBcheng_flg to True and never clears it.
                            ' After checking both dates, a change to either one triggers a single
                            ' UpdateBoldedDates.
                            Bold_test(Moto_Day)
                            Bold_test(Saki_Days)
                            If MCBcheng_flg = True Then
                                MonthCalendar1.UpdateBoldedDates()
                                MCBcheng_flg = False
                            End If
                            Sbaloon.SBaloon_Help6()
                            Tb_Stask.Text = MSG.BMSG6 & S6
                            ' The list is reloaded unless one-day view is on; the status text
                            ' shows the moved-item message either way.
                            If Tb_oneday.Checked <> True Then
                                List_refreshD()
                            End If
                        End If
                End Select
                '終了日変更処理
                If col_index = 1 And Tl_cflg.Checked = True Then
                    row_index = DataGridView1.SelectedCells(0).RowIndex
                    DGItem = DataGridView1.Rows(row_index)
                    If Tb_sch.Checked = True Then
                        ChengS = DataGridView1.Item(2, row_index).Value
                    Else
                        ChengS = SelectDay
                    End If
                    Limit_SD(DGItem, ChengS)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds the header line of a sticky note from the node Tag i. Tags 0 to 4 each pick their own
    ''' message. With a limit, MSG63 and the limit are appended, so a limit of "12:40" gives the
    ''' tag's message, then MSG63, then "12:40" and a line break. Tag 5 uses MSG51 followed by EtcM,
    ''' plus a space and the limit when one is set. Any other Tag returns "" with no line break.
    ''' </summary>
    Private Function Fusen_Limit(ByVal i As Integer, ByVal LimitM As String, ByVal EtcM As String) As String
        Dim temp As String
        If LimitM <> "" Then
            Select Case i
                Case 0
                    temp = MSG.MSG46 & MSG.MSG63 & LimitM & vbCrLf
                Case 1
                    temp = MSG.MSG47 & MSG.MSG63 & LimitM & vbCrLf
                Case 2
                    temp = MSG.MSG48 & MSG.MSG63 & LimitM & vbCrLf
                Case 3
                    temp = MSG.MSG49 & MSG.MSG63 & LimitM & vbCrLf
                Case 4
                    temp = MSG.MSG50 & MSG.MSG63 & LimitM & vbCrLf
                Case 5
                    temp = MSG.MSG51 & EtcM & " " & LimitM & vbCrLf
                Case Else
                    temp = ""
            End Select
        Else
            Select Case i
                Case 0
                    temp = MSG.MSG46 & vbCrLf
                Case 1
                    temp = MSG.MSG47 & vbCrLf
                Case 2
                    temp = MSG.MSG48 & vbCrLf
                Case 3
                    temp = MSG.MSG49 & vbCrLf
                Case 4
                    temp = MSG.MSG50 & vbCrLf
                Case 5
                    temp = MSG.MSG51 & EtcM & vbCrLf
                Case Else
                    temp = ""
            End Select
        End If
        Return temp
    End Function

    ''' <summary>
    ''' Reacts only to the close checkbox in column 1 and does nothing while RemoveF is True. While
    ''' Close_flg is not True, the row is removed from the grid after DG_CVC, so a checked item
    ''' leaves the list. Otherwise DG_CVC runs and the row stays.
    ''' </summary>
    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        '終了日以外を更新している場合は何もしない
        Dim row_index, col_index As Integer
        If RemoveF <> True Then
            col_index = DataGridView1.SelectedCells(0).ColumnIndex
            If col_index = 1 And Close_flg <> True Then
                row_index = DataGridView1.SelectedCells(0).RowIndex
                RemoveF = True
                DG_CVC()
                DGignore_flg = True
                DataGridView1.Rows.Remove(DataGridView1.Rows(row_index))
                DGignore_flg = False
                DataGridView1_menu_contorol()
            ElseIf col_index = 1 And Close_flg = True Then
                RemoveF = True
                DG_CVC()
            End If
        End If
        ' RemoveF is cleared on every path, including when the handler did nothing.
        RemoveF = False
    End Sub
    'コマンドボタン(選択行を1つ上へ移動)
    Private Sub l_up_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles l_up.Click, Tl_up.Click, Cl_up.Click
        '重複クリック防止
        Tl_up.Enabled = False
        Tl_down.Enabled = False
        '選択行と1つ上の行を入れ替える
        Dim row_index, col_index As Integer
        ' The swap needs a row above the selection; it reads and writes row_index - 1 throughout.
        row_index = DataGridView1.SelectedCells(0).RowIndex
        col_index = DataGridView1.SelectedCells(0).ColumnIndex
        DataGridView1.Focus()
        DG_CVC()
        '選択されたタグのアイテムコードがすでに削除されている場合処理を中止
        If Check_item_code(DataGridView1.Rows(row_index).Tag) = False Then
            MsgBox(MSG.MSG4, MsgBoxStyle.Exclamation, MSG.Info)
            List_refreshD()
            Exit Sub
        End If
        If Check_item_code(DataGridView1.Rows(row_index - 1).Tag) = False Then
            MsgBox(MSG.MSG4, MsgBoxStyle.Exclamation, MSG.Info)
            List_refreshD()
            Exit Sub
        End If
        '２つの項目が表示される順番を入れ替える(選択された列から)
        sql = "select item_sort from todo_item where item_code=" & DataGridView1.Rows(row_index).Tag
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        Dim TempCode As Integer = rs.Item(0)
        rs.Close()
        sql = "select item_sort from todo_item where item_code=" & DataGridView1.Rows(row_index - 1).Tag
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        sql2 = "update todo_item set item_sort=" & rs.Item(0) & " where item_code=" & DataGridView1.Rows(row_index).Tag & " and tree_key=" & Cheng(TreeView1.SelectedNode.Name)
        cm2.CommandText = sql2
        cm2.ExecuteNonQuery()
        rs.Close()
        sql = "update todo_item set item_sort=" & TempCode & " where item_code=" & DataGridView1.Rows(row_index - 1).Tag & " and tree_key=" & Cheng(TreeView1.SelectedNode.Name)
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        'DataGridViewの順番を入れ替える
        Dim TempB1 As System.Drawing.Image
        Dim TempB2 As System.Drawing.Image
        Dim TempBl1, TempBl2 As Boolean
        Dim TempS1, TempS2, TempS3, TempS4, TempS5, TempS6 As String
        Dim TempI1, TempI2 As Integer
        Dim TempCS1, TempCS2 As String
        ' All six cell values and the Tag of both rows are copied out before either row is
        ' overwritten. The Tag moves with the row so that later edits still reach the right
        ' item_code.
        TempB1 = DataGridView1.Item(0, row_index).Value
        TempBl1 = DataGridView1.Item(1, row_index).Value
        TempS1 = DataGridView1.Item(2, row_index).Value
        TempS2 = DataGridView1.Item(3, row_index).Value
        TempS3 = DataGridView1.Item(4, row_index).Value
        TempI1 = DataGridView1.Rows(row_index).Tag
        TempCS1 = DataGridView1.Item(5, row_index).Value

        TempB2 = DataGridView1.Item(0, row_index - 1).Value
        TempBl2 = DataGridView1.Item(1, row_index - 1).Value
        TempS5 = DataGridView1.Item(2, row_index - 1).Value
        TempS6 = DataGridView1.Item(3, row_index - 1).Value
        TempS4 = DataGridView1.Item(4, row_index - 1).Value
        TempI2 = DataGridView1.Rows(row_index - 1).Tag
        TempCS2 = DataGridView1.Item(5, row_index - 1).Value
        ' DGCignore_flg keeps DataGridView1_CellValueChanged from acting on these writes.
        ' Otherwise, writing column 2 would move the item to another day, and the other columns
        ' would rewrite names and records.
        DGCignore_flg = True
        DataGridView1.Item(0, row_index - 1).Value = TempB1
        DataGridView1.Item(1, row_index - 1).Value = TempBl1
        DataGridView1.Item(2, row_index - 1).Value = TempS1
        DataGridView1.Item(3, row_index - 1).Value = TempS2
        DataGridView1.Item(4, row_index - 1).Value = TempS3
        DataGridView1.Rows(row_index - 1).Tag = TempI1
        DataGridView1.Item(5, row_index - 1).Value = TempCS1

        DataGridView1.Item(0, row_index).Value = TempB2
        DataGridView1.Item(1, row_index).Value = TempBl2
        DataGridView1.Item(2, row_index).Value = TempS5
        DataGridView1.Item(3, row_index).Value = TempS6
        DataGridView1.Item(4, row_index).Value = TempS4
        DataGridView1.Rows(row_index).Tag = TempI2
        DataGridView1.Item(5, row_index).Value = TempCS2
        DGCignore_flg = False
        '背景と文字色を入れ替える
        Dim TempC1, TempC2 As Color
        ' Back and fore colours of columns 0 to 5 are swapped as well, so limit and level colours
        ' stay with their items.
        For Days As Integer = 0 To 5
            TempC1 = DataGridView1.Item(Days, row_index).Style.BackColor
            TempC2 = DataGridView1.Item(Days, row_index).Style.ForeColor
            DataGridView1.Item(Days, row_index).Style.BackColor = DataGridView1.Item(Days, row_index - 1).Style.BackColor
            DataGridView1.Item(Days, row_index).Style.ForeColor = DataGridView1.Item(Days, row_index - 1).Style.ForeColor
            DataGridView1.Item(Days, row_index - 1).Style.BackColor = TempC1
            DataGridView1.Item(Days, row_index - 1).Style.ForeColor = TempC2
        Next
        '入れ替え後の位置を選択する
        DataGridView1.Item(col_index, row_index - 1).Selected = True
    End Sub
End Class
