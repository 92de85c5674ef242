Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    Private Sub CheckT()
        ' Counts closed rows with rec_day 2222 and a non-empty item_nam; the single scalar goes to
        ' S9, which MCheckT later subtracts.
        sql = "select count(*) from todo_record where rec_day=2222 and close_flg=true and item_nam<>''" '今日やること中の終わった件数
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        S9 = rs(0)
        rs.Close()
    End Sub
    Private Sub MCheckT()
        sql = "select count(*) from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=1) and item_nam<>''" 'MYTODO中の件数
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        ' S10 is the item count for categories whose tree1_code is 1, minus S9: 12 items with S9 =
        ' 5 gives 7, so S9 must already be set.
        S10 = rs(0) - S9 '件数の計算
        rs.Close()
    End Sub
    ''' <summary>
    ''' 忘れちゃいます予定件数の取得と表示
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Sch_refresh()
        CheckS()
        Tl_checkS.Text = BMSG7 & S7
        MCheckS()
        Tl_mcheckS.Text = BMSG8 & S8
        SBaloon_Help6() 'スケジュールがある場合吹き出し
        Tb_Stask.Text = BMSG6 & S6
    End Sub
    ''' <summary>
    ''' 今日の作業件数の取得と表示
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Todo_refresh() 'リストビューの更新
        ' CheckT runs first because MCheckT computes S10 from the S9 it leaves behind.
        CheckT()
        Tl_checkT.Text = BMSG9 & S9
        MCheckT()
        Tl_mcheckT.Text = BMSG10 & S10
        SBaloon_Help(0) '上限値より多い場合、吹き出しヘルプで説明する
        Tb_limit.Text = BMSG1 & S1
        SBaloon_Help2(7) '上限値より多い場合、吹き出しヘルプで説明する
        Tb_soonlimit.Text = BMSG2 & S2
    End Sub
    Private Function Check_item_code(No As Integer) As Boolean
        sql = "select count(*) from todo_item where item_code=" & No
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        If rs(0) = 0 Then
            Check_item_code = False
        Else
            Check_item_code = True
        End If
        rs.Close()
    End Function
    Private Function Check_tree_key(No As String) As Boolean 'カテゴリーがまだあるか確認
        ' The key is passed through Cheng before it goes into the SQL text; True means the
        ' category row still exists.
        sql = "select count(*) from todo_tree where tree_key=" & Cheng(No)
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        If rs(0) = 0 Then
            Check_tree_key = False
        Else
            Check_tree_key = True
        End If
        rs.Close()
    End Function
    Function Check_fusen_item_code(No As String, User As String) As Boolean
        ' Builds its own command on cn and keeps its reader local, so the shared rs is untouched,
        ' though the shared sql field is still overwritten.
        Dim cm As New OleDb.OleDbCommand
        cm = cn.CreateCommand
        ' No is concatenated unquoted while User goes through Cheng.
        sql = "select count(*) from todo_fusen where item_code=" & No & " and user_nam=" & Cheng(User)
        cm.CommandText = sql
        Dim rs As OleDb.OleDbDataReader = cm.ExecuteReader
        rs.Read()
        If rs(0) = 0 Then
            Check_fusen_item_code = False
        Else
            Check_fusen_item_code = True
        End If
        rs.Close()
        Exit Function
    End Function
    'Todaydayの基準の日の切り替え
    Private Sub Tb_oneday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tb_oneday.Click
        ' The three range buttons act as a group with exactly one checked; the list is reloaded
        ' only when Tb_sch is checked, and the status label shows the start date as month/day.
        Tb_oneday.Checked = True
        Tb_weekday.Checked = False
        Tb_monthday.Checked = False
        If Tb_sch.Checked = True Then List_refreshD()
        ToolStripStatusLabel2.Text = MonthCalendar1.SelectionStart.Month & "/" & MonthCalendar1.SelectionStart.Day
    End Sub
    Private Sub Tb_weekday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tb_weekday.Click
        Tb_oneday.Checked = False
        Tb_weekday.Checked = True
        Tb_monthday.Checked = False
        If Tb_sch.Checked = True Then List_refreshD()
        Dim TempDate As Date
        ' A week range ends six days after the selection, so a selection on the 28th of a 31-day
        ' month shows as that day through the 3rd of the next month.
        TempDate = DateAdd("d", 6, MonthCalendar1.SelectionStart)
        ToolStripStatusLabel2.Text = MonthCalendar1.SelectionStart.Month & "/" & MonthCalendar1.SelectionStart.Day & "-" & TempDate.Month & "/" & TempDate.Day
    End Sub
    Private Sub Tb_monthday_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tb_monthday.Click
        Tb_oneday.Checked = False
        Tb_weekday.Checked = False
        Tb_monthday.Checked = True
        If Tb_sch.Checked = True Then List_refreshD()
        Dim TempDate As Date
        ' DateAdd with "m" keeps the day but clamps it to the end of a shorter month, so the 31st
        ' of one month ends on the 28th or 29th when the next month is February.
        TempDate = DateAdd("m", 1, MonthCalendar1.SelectionStart)
        ToolStripStatusLabel2.Text = MonthCalendar1.SelectionStart.Month & "/" & MonthCalendar1.SelectionStart.Day & "-" & TempDate.Month & "/" & TempDate.Day
    End Sub
    Private Sub Tl_start_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tl_start.Click
        Dim TempNo As Integer
        Dim TempS As String
        ' Any failure, such as no selected cell, an empty column 5 or Process.Start failing, jumps
        ' to the MSG33 warning.
        On Error GoTo ERRORSUB
        TempNo = DataGridView1.SelectedCells(0).RowIndex() '選択行取得
        TempS = DataGridView1.Item(5, TempNo).Value
        ' A value containing "@" is treated as a mail address and given the mailto: prefix;
        ' anything else is passed to Process.Start as is.
        If TempS.IndexOf("@") >= 0 Then TempS = "mailto:" & TempS
        Process.Start(TempS)
        On Error GoTo 0
        Exit Sub
ERRORSUB:
        MsgBox(MSG33, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, MSG.Warning)
    End Sub
    Private Sub Tl_clip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tl_clip.Click
        'クリップボードへURLをコピーする
        Dim TempNo As Integer
        Dim TempS As String
        On Error GoTo ERRORSUB
        TempNo = DataGridView1.SelectedCells(0).RowIndex() '選択行取得
        ' An empty cell yields Nothing or "", and Clipboard.SetText throws on both, which lands in
        ' the MSG59 warning.
        TempS = DataGridView1.Item(5, TempNo).Value
        Clipboard.SetText(TempS)
        On Error GoTo 0
        Exit Sub
ERRORSUB:
        MsgBox(MSG59, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, MSG.Warning)
    End Sub
    Private Sub Tf_report_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tf_report.Click
        'レポート配布フラグON
        Rep_flg = True
        ' The export dialog is shown modally after Rep_flg is set.
        export.ShowDialog()
    End Sub
    ''' <summary>
    '''　終わった項目を個々に出力する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Tf_Lastreport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tf_Lastreport.Click
        Dim TempToday As Date 'サーチカレンダー
        Dim F_day As Date    'サーチの最終日
        Dim TempT2day As String
        Dim Work_time As String = ""


        ' The scan covers the day one year ago and the seven days after it, inclusive, so the loop
        ' makes eight passes.
        TempToday = DateAdd(DateInterval.Year, -1, Today)   '1年前を初期値にする
        F_day = DateAdd(DateInterval.Day, 7, TempToday)   '初期値の7日後
        ' Any old temp.txt is deleted, then the file is opened for output as file number 1, which
        ' stays open until FileClose at the end.
        TempT2day = Temp_Directory_path & "\temp.txt"
        If My.Computer.FileSystem.GetFileInfo(TempT2day).Exists Then
            My.Computer.FileSystem.GetFileInfo(TempT2day).Delete()
        End If
        FileOpen(1, TempT2day, OpenMode.Output, OpenAccess.Write)

        ' Empty_flg stays True unless some day has finished records; then EMSG19 is written as the
        ' only content.
        Empty_flg = True
        If Japan_flg = False Then
            ' The culture is switched so that the short-date text used in the LIKE match takes
            ' that culture's format.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(CultureS)
        End If
        ''-------------------------------------''
        While DateDiff(DateInterval.Day, TempToday, F_day) >= 0 '最終日を越えるまで繰り返し
            ''-------------------------------------''

            Dim F_day2 As Date '指定した日付
            ' finish_date is matched with LIKE against this short-date text, in the system's culture.
            F_day2 = FormatDateTime(TempToday, DateFormat.ShortDate)  '年月日に変換
            ' search2 is the DChengI form of the day and is matched against rec_day in the MSG69
            ' and MSG70 lookups.
            Dim search2 As String = DChengI(F_day2)
            sql = "select count(*) from todo_record where close_flg=true and finish_date like '%" & F_day2 & "%'"
            'todo_record:完了日付　や仕事内容を探す
            cm.CommandText = sql
            rs = cm.ExecuteReader
            rs.Read()
            ' FC is needed here only to decide whether the day header is printed; it is reused
            ' below as the previous key length.
            Dim FC As Integer = rs(0)
            rs.Close()
            Work_time = ""
            ' Work_time takes the MSG69 row's hy_nam. When an MSG70 row exists, its hy_nam is
            ' appended after a dash, so "A" and "B" give " A-B".
            sql = "select hy_nam from todo_record where item_nam=" & Cheng(MSG.MSG69) & " and rec_day=" & search2
            cm.CommandText = sql
            rs = cm.ExecuteReader
            If rs.Read = False Then
            Else
                Work_time = rs(0)
            End If
            rs.Close()
            sql = "select hy_nam from todo_record where item_nam=" & Cheng(MSG.MSG70) & " and rec_day=" & search2
            cm.CommandText = sql
            rs = cm.ExecuteReader
            If rs.Read = False Then
            Else
                ' For today the end time is the clock time cut to five characters: at 9:05:33
                ' TimeOfDay gives "09:05:33.xxx", so "09:05" is used. Without an MSG70 row,
                ' Work_time stays the bare MSG69 value with no leading space.
                If TempToday = Today Then
                    Dim CurTimeString As Date = Date.Now '現在時刻

                    Dim CurTime As TimeSpan = CurTimeString.TimeOfDay
                    Work_time = " " & Work_time & "-" & Strings.Left(CurTime.ToString(), 5)
                Else

                    Work_time = " " & Work_time & "-" & rs(0)
                End If
            End If
            rs.Close()

            ' A blank line and a header made of the date, the time span and MSG68 are printed only
            ' for days with at least one finished record.
            If FC > 0 Then
                PrintLine(1, "") '改行

                PrintLine(1, F_day2 & Work_time & MSG.MSG68)
                Empty_flg = False
            End If

            sql = "select rec_day,item_nam,hy_nam from todo_record where close_flg=true and finish_date like '%" & F_day2 & "%' order by rec_day"

            cm.CommandText = sql
            rs = cm.ExecuteReader
            ' FC restarts at 0 so the first row of each day always prints its heading.
            FC = 0
            While rs.Read = True

                Dim Temp_key As String = rs(0) 'recdayをしらべる
                Dim hiduke As String = "" '日付　月日　期限
                ' The rec_day length selects the heading text for lengths 4, 6 and 8; any other
                ' length leaves hiduke empty.
                Select Case Temp_key.Length
                    Case 4 : hiduke = " " & MSG.MSG46 & MSG.MSG47
                    Case 6 : hiduke = " " & MSG.MSG49 & MSG.MSG50
                    Case 8 : hiduke = " " & MSG.MSG48 & MSG.MSG64
                End Select
                ' A heading prints only when the key is longer than the previous one, so lengths
                ' 4, 4, 6, 8 print headings before the first, third and fourth rows.
                If Temp_key.Length > FC Then PrintLine(1, hiduke) ' 1.No期限のとき 2.月日　3.期限があるばあい

                ' Rows with an empty item_nam print nothing but still update FC.
                If rs(1) = "" Then
                Else
                    If rs(2) = "" Then
                        PrintLine(1, " " & MSG.MSG71 & VbCrLfCheng(rs(1)))
                    Else
                        ' hy_nam is appended after a comma only when it is non-empty; both fields
                        ' pass through VbCrLfCheng first.
                        PrintLine(1, " " & MSG.MSG71 & VbCrLfCheng(rs(1)) & "," & VbCrLfCheng(rs(2)))
                    End If
                End If
                FC = Temp_key.Length()
            End While
            '------------------------------------------------------------------------------------------------
            rs.Close()
            ''-------------------------------------''
            TempToday = DateAdd(DateInterval.Day, 1, TempToday) 'サーチカレンダー
        End While
        ''-------------------------------------''
        If Japan_flg = False Then
            ' This sets ja-JP rather than whatever culture was active before the report.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("ja-JP")
        End If

        If Empty_flg = True Then PrintLine(1, EMSG19)
        FileClose(1)
        On Error Resume Next
        ' Opens the finished file with its associated program; any error in opening it is ignored.
        Process.Start(TempT2day)
        On Error GoTo 0
    End Sub
    Private Sub Tt_input_csv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tt_input_csv.Click
        Dim btn As System.Windows.Forms.DialogResult
        Dim inpath As String
        Dim listdata As New ArrayList
        Dim elems As String()
        Dim flag1 As Boolean
        'ファイルダイアログボックスの設定      
        OpenFileDialog1.Title = MSG.Openfile
        OpenFileDialog1.Filter = "CSV | *.csv"
        OpenFileDialog1.FileName = ""

        ' Only Cancel ends the import here; any other result goes on to read the chosen file.
        btn = OpenFileDialog1.ShowDialog() 'OKボタンがクリックされたとき(フォームは閉じている)
        If btn = System.Windows.Forms.DialogResult.Cancel Then
            'ファイル選択ダイアログでキャンセルした場合は処理を終了する
            Exit Sub
        End If

        inpath = OpenFileDialog1.FileName
        ' The file is read with code page 932, as the comment states.
        Dim tfp As New Microsoft.VisualBasic.FileIO.TextFieldParser( _
                inpath, System.Text.Encoding.GetEncoding(932)) ' SHIFT-JIS(932)で開く
        '↑第2引数が必要です
        'tfpの設定
        Dim TN As String
        Dim nodeKey As String = ""
        Dim itemDay As Integer
        Dim urgencyN As Integer
        Dim item_Sday As String = ""

        tfp.TextFieldType = FileIO.FieldType.Delimited
        tfp.Delimiters = New String() {","}
        ' Quoted fields may contain commas, and whitespace around each field is trimmed.
        tfp.HasFieldsEnclosedInQuotes = True
        tfp.TrimWhiteSpace = True
        TN = ""
        'カンマ区切りのフィールドを1行読み込み
        '読み込んだ行が配列で返される。2行目が本番
        elems = tfp.ReadFields()
        ' An empty file has no first line, and ReadFields gives Nothing.
        If elems Is Nothing OrElse (elems(0) <> "カテゴリー" And elems(0) <> "Category") Then
            ' The first line is a header and must begin with カテゴリー or Category; otherwise nothing
            ' is imported.
            MsgBox(MSG72, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, MSG.Warning)
            tfp.Close()
            Exit Sub
        End If

        Do Until tfp.EndOfData
            '注意！
            'この下のようなコードで例外が発生した場合は、
            'tfpが閉じられません。
            'このようなコードを書く場合は、Try～Finallyを使用するか、
            'Using～End Usingステートメントを使うと良いでしょう。

            'カンマ区切りのフィールドを1行読み込み
            '読み込んだ行が配列で返される
            elems = tfp.ReadFields()
            ' Each data row must have exactly seven fields; on the first bad row the import stops,
            ' but the rows before it are already inserted.
            If elems.Length <> 7 Then
                MsgBox(MSG72, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, MSG.Warning)
                tfp.Close()
                Exit Sub
            End If
            ' A new category is created only when the first column changes, so rows must be
            ' grouped: categories A, A, B, A create three categories A, B and A.
            If elems(0) <> TN Then
                TN = elems(0)
                Dim TreeSqlHead As String = "insert into todo_tree values("
                sql = TreeSqlHead & CountN(1) & "," & TreeView1.SelectedNode.Tag & "," & Cheng(New_nodeKey) & "," & Cheng(TreeView1.SelectedNode.Name) & "," & Cheng(TN) & ",null)" '次項目
                cm.CommandText = sql
                cm.ExecuteNonQuery()
                nodeKey = New_nodeKey
                ' The tree node is added under the selected node with the same key, and its Tag
                ' copies the parent's Tag.
                NodX = TreeView1.SelectedNode.Nodes.Add(New_nodeKey, TN)
                NodX.Tag = TreeView1.SelectedNode.Tag
            End If

            ' Each row gets a new item number from CountN(2) and an urgency value from CountN(5);
            ' the second field becomes the item name.
            itemDay = CountN(2) 'カウンターをひとつ加える 項目番号
            urgencyN = CountN(5)
            TempS = elems(1)
            sql = "insert into todo_item values(" & itemDay & "," & Cheng(nodeKey) & "," & Cheng(TempS) & ",0,0,null," & urgencyN & ")" '次項目
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            If TreeView1.SelectedNode.Tag = 0 Or TreeView1.SelectedNode.Tag = 1 Then
                ' The row is skipped when the third field equals MSG.NULLM and the fourth is
                ' empty; otherwise flag1 is True only when the third field is not MSG.NULLM.
                If elems(2) = MSG.NULLM And elems(3) = "" Then
                Else
                    If elems(2) = MSG.NULLM Then
                        flag1 = False
                    Else
                        flag1 = True
                    End If
                    If TreeView1.SelectedNode.Tag = 0 Then
                        item_Sday = "1111"
                    ElseIf TreeView1.SelectedNode.Tag = 1 Then
                        item_Sday = "2222"
                    End If
                    TN = elems(0)
                    ' This insert uses sql2 and cm2, so the item insert's command text is left as
                    ' it was.
                    sql2 = "insert into todo_record values(" & CountN(3) & "," & item_Sday & "," & Cheng(nodeKey) & "," & Cheng(TN) & "," & itemDay & "," & Cheng(elems(1)) & "," & flag1 & "," & Cheng(elems(3)) & "," & Cheng(TodayDay) & ",null)"
                    cm2.CommandText = sql2
                    cm2.ExecuteNonQuery()
                End If
            End If
        Loop
        tfp.Close()
        ' A simulated click on the last node added makes the form show the imported category.
        TreeView1_NodeClick(Me.TreeView1, New System.Windows.Forms.TreeNodeMouseClickEventArgs(
                NodX, System.Windows.Forms.MouseButtons.None, 0, 0, 0))
    End Sub
#Region "フセン貼る場所"
    Private Sub Tbl_fusenRU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tbl_fusenRU.Click
        ' Fusen3_flg is 1 to 4 for the RU, RD, LU and LD buttons and 0 for ORG; each handler
        ' checks only its own button before calling Fusen_auto.
        Fusen3_flg = 1
        Tbl_fusenORG.Checked = False
        Tbl_fusenRU.Checked = True
        Tbl_fusenRD.Checked = False
        Tbl_fusenLU.Checked = False
        Tbl_fusenLD.Checked = False
        Fusen_auto(Fusen3_flg)
    End Sub
    Private Sub Tbl_fusenRD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tbl_fusenRD.Click
        Fusen3_flg = 2
        Tbl_fusenORG.Checked = False
        Tbl_fusenRU.Checked = False
        Tbl_fusenRD.Checked = True
        Tbl_fusenLU.Checked = False
        Tbl_fusenLD.Checked = False
        Fusen_auto(Fusen3_flg)

    End Sub
    Private Sub Tbl_fusenLU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tbl_fusenLU.Click
        Fusen3_flg = 3
        Tbl_fusenORG.Checked = False
        Tbl_fusenRU.Checked = False
        Tbl_fusenRD.Checked = False
        Tbl_fusenLU.Checked = True
        Tbl_fusenLD.Checked = False
        Fusen_auto(Fusen3_flg)
    End Sub
    Private Sub Tbl_fusenLD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tbl_fusenLD.Click
        Fusen3_flg = 4
        Tbl_fusenORG.Checked = False
        Tbl_fusenRU.Checked = False
        Tbl_fusenRD.Checked = False
        Tbl_fusenLU.Checked = False
        Tbl_fusenLD.Checked = True
        Fusen_auto(Fusen3_flg)
    End Sub
    Private Sub Tbl_fusenORG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tbl_fusenORG.Click
        Fusen3_flg = 0
        Tbl_fusenORG.Checked = True
        Tbl_fusenRU.Checked = False
        Tbl_fusenRD.Checked = False
        Tbl_fusenLU.Checked = False
        Tbl_fusenLD.Checked = False
        ' The ORG position is restored by unloading and reloading the notes, then the form is
        ' activated again.
        fusen_unload()
        fusen_load()
        Me.Activate()
    End Sub
    Private Sub Tbl_fusenSP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tbl_fusenSP.Click
        start.Fusen_Check()
    End Sub

#End Region
#Region "dragDrop_event"
    Private Sub DataGridView1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragDrop

        'ドロップ先の位置を特定する
        Dim p As System.Drawing.Point = Me.DataGridView1.PointToClient(
            New System.Drawing.Point(e.X, e.Y))
        Dim hti As DataGridView.HitTestInfo = Me.DataGridView1.HitTest(p.X, p.Y)

        Dim TempNo As Integer

        'Dataを格納
        Dim data As String() = DirectCast(
            e.Data.GetData(DataFormats.FileDrop, False), String())
        ' A drop outside any row gives RowIndex -1, so both cell assignments throw and Resume Next
        ' skips them; only the first dropped path is stored, in column 5.
        On Error Resume Next
        TempNo = hti.RowIndex
        Me.DataGridView1.Rows(TempNo).Cells(5).Value = data(0).ToString
        Me.DataGridView1.Rows(TempNo).Cells(5).Selected = True
        On Error GoTo 0
        D_flg = 0
        Exit Sub
    End Sub
    Private Sub DataGridView1_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles DataGridView1.DragEnter

        'ドラッグされているデータがファイルか調べる
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            'ドラッグされているデータがファイルならば、
            'ドラッグ中のマウスカーソルを変更する
            e.Effect = DragDropEffects.Copy
        Else
            'ファイル以外は受け付けない
            e.Effect = DragDropEffects.None
        End If
    End Sub
#End Region

    Private Sub DataGridView1_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.SelectionChanged
        ' When the selection empties while DGCellflg is set and rows exist, DGCell is reselected;
        ' the flag is cleared after that one attempt, and CellMouseLeave also clears it.
        If DataGridView1.SelectedCells.Count = 0 Then
            If DGCellflg = True Then
                If DataGridView1.RowCount > 0 Then
                    'Setfocus
                    On Error Resume Next
                    DGCell.Selected = True
                    On Error GoTo 0
                    DGCellflg = False
                End If
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellMouseLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellMouseLeave
        DGCellflg = False
    End Sub
    Private Sub ListView1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' A click that leaves nothing selected reselects the first item.
        If ListView1.SelectedItems.Count = 0 Then
            ListView1.Items.Item(0).Selected = True
        End If
    End Sub
    '●今日の仕事は全終了します。
    '■週計画・月計画で今日に割り当てたものが今日に移動されます（今日やることに入ります）。
    Private Sub Tl_alltodaywork_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tl_alltodaywork.Click
        ' Tl_todaywork is disabled before any rows are moved.
        Tl_todaywork.Enabled = False
        Dim TempD As Integer = DChengI(Today)
        For i = 0 To DataGridView1.RowCount - 1
            ' Rows whose column 2 date is before today are moved; each row's Tag holds its
            ' item_code.
            If DataGridView1.Item(2, i).Value < Today Then '今日以前の期限なら
                Move_itemcode = DataGridView1.Rows(i).Tag
                ' The item's etc field is set to today's DChengI value and the item is moved to
                ' node5.
                sql = "update todo_item set etc=" & TempD & ",tree_key='node5' where item_code=" & Move_itemcode
                cm.CommandText = sql
                cm.ExecuteNonQuery()

                sql2 = "select tree_nam from todo_tree where tree_key='node5'"
                cm2.CommandText = sql2
                rs2 = cm2.ExecuteReader
                '項目キーと項目名を取得し、更新させる
                rs2.Read()
                sql = "update todo_record set rec_day=" & TempD & ",tree_key='node5',tree_nam=" & Cheng(rs2(0)) & " where item_code=" & Move_itemcode
                cm.CommandText = sql
                cm.ExecuteNonQuery()
                rs2.Close()
            End If
        Next
        ' The tree and notes are refreshed once, after every row has been moved.
        Tree_refresh()
        Fusen_refresh()
    End Sub
End Class
