Imports Microsoft.Win32
Imports Windows.Services.Store
Imports System.Data
Imports System.Data.OleDb
Imports System.Globalization
Imports System.Threading


Public Class start
    ''' <summary>
    ''' Notification text built by Timer1_Tick from Help_TextB1 and Help_TextB2; Mail_send reuses it
    ''' as the mail body, so it must be filled before Mail_send runs.
    ''' </summary>
    Dim Help_Text7 As String
    Dim Help_TextB1 As String
    Dim Help_TextB2 As String
    ''' <summary>
    ''' Middle-click counter for the tray icon; its value Mod 7 picks which list to show, and lists
    ''' with their flag off advance it further within the same click.
    ''' </summary>
    Dim C_count As Integer
    Dim strReceivedData As String

    'ライセンスチェックコード
    Private Sub LKCheck()

        ' Trial check kept in the VB GetSetting/SaveSetting store: Sdate holds the first-run day
        ' and Chkdate the day of the last reminder. Once the days since Sdate reach Limit_test, a
        ' reminder and the Var dialog appear whenever the days since Chkdate reach
        ' MSG.Limit_donation. Example: Sdate 40 days back, Limit_test below 40 and Chkdate 10 days
        ' back means the reminder shows only if 10 >= MSG.Limit_donation.
        Dim Limit_days As Integer
        Dim Limit_days2 As Integer
        Dim Sdate As String
        Dim Chkdate As String
        Dim lsk As String

        Sdate = GetSetting("TCP", "V1.0", "Sdate")
        Chkdate = GetSetting("TCP", "V1.0", "Chkdate")
        ' No stored Sdate means no earlier run, so both dates start today and the trial counts
        ' from here.
        If Sdate = "" Then
            SaveSetting("TCP", "V1.0", "Sdate", CStr(Today))
            Sdate = Today
            SaveSetting("TCP", "V1.0", "Chkdate", CStr(Today))
            Chkdate = Today
        Else
            ' An Sdate without a Chkdate is handled like a first run, which restarts both dates at
            ' today.
            If Chkdate = "" Then
                SaveSetting("TCP", "V1.0", "Sdate", CStr(Today))
                Sdate = Today
                SaveSetting("TCP", "V1.0", "Chkdate", CStr(Today))
                Chkdate = Today
            Else
            End If
        End If
        'ライセンス状態チェック
        lsk = GetSetting("TCP", "V1.0", "LSK")
        ' When the stored LSK value equals either of these two MSG values, the check ends before
        ' any date math, so no reminder can appear.
        If lsk = MSG.LN_donation Or lsk = MSG.LN_corp Then
            Exit Sub
        End If

        '期限切れチェック
        Limit_days = DateDiff("d", CDate(Sdate), Today)
        If Limit_days < 0 Then
            SaveSetting("TCP", "V1.0", "Sdate", CStr(Today))
            Sdate = Today
            SaveSetting("TCP", "V1.0", "Chkdate", CStr(Today))
            Chkdate = Today
        Else
            ' The trial length has been reached, so the reminder interval is now measured from
            ' Chkdate.
            If Limit_days >= Limit_test Then
                Limit_days2 = DateDiff("d", CDate(Chkdate), Today)
                ' A Chkdate later than today is pulled back to today with no reminder, so the
                ' interval restarts from now.
                If Limit_days2 < 0 Then
                    SaveSetting("TCP", "V1.0", "Chkdate", CStr(Today))
                    Chkdate = Today
                Else
                    ' After the reminder and the Var dialog, Chkdate moves to today, so the next
                    ' reminder waits another MSG.Limit_donation days.
                    If Limit_days2 >= MSG.Limit_donation Then
                        MsgBox(MSG.LSMSG3, MsgBoxStyle.Information, MSG.Info)
                        Var.ShowDialog()
                        SaveSetting("TCP", "V1.0", "Chkdate", CStr(Today))
                        Chkdate = Today
                    End If
                End If
            Else
                ' Inside the trial length only a Chkdate later than today is corrected; no
                ' reminder is shown.
                Limit_days2 = DateDiff("d", CDate(Chkdate), Today)
                If Limit_days2 < 0 Then
                    SaveSetting("TCP", "V1.0", "Chkdate", CStr(Today))
                    Chkdate = Today
                End If
            End If
        End If
    End Sub

    'コンテキストメニュー　Helpクリック
    Private Sub C_help_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C_help.Click
        todomain.S_help_Click("", EventArgs.Empty)
    End Sub
    'コンテキストメニュー　Verクリック
    Private Sub C_ver_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C_ver.Click
        todomain.ver_Click("", EventArgs.Empty)
    End Sub

    Private Sub C_close_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles C_close.Click
        todomain.Visible = True
        On Error Resume Next
        todomain.Close()
    End Sub

    Private Sub start_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        todomain.APT_close()
        ' Mono's NotifyIcon does not join the components container, so it is disposed here.
        NotifyIcon1.Dispose()
        Me.Dispose()
    End Sub

#Region "baloon help"
    Public Sub C_limit_Click(eventSender As Object, eventArgs As EventArgs) Handles C_limit.Click
        Click_flg = True
        Baloon_Help(0)
        todomain.Tb_limit.Text = MSG.BMSG1 + CStr(B1)
        Click_flg = False
    End Sub

    ''' <summary>
    ''' The argument 7 makes Baloon_Help2 list items due from one to seven days after today.
    ''' </summary>
    Public Sub C_soonlimit_Click(eventSender As Object, eventArgs As EventArgs) Handles C_soonlimit.Click
        Click_flg = True
        Baloon_Help2(7)
        todomain.Tb_soonlimit.Text = MSG.BMSG2 + CStr(B2)
        Click_flg = False
    End Sub
    ''' <summary>
    ''' Same pattern as C_limit_Click for the daily list; the total shown in Tb_Dtask is the one
    ''' Baloon_Help3 just rebuilt.
    ''' </summary>
    Public Sub C_Dtask_Click(eventSender As Object, eventArgs As EventArgs) Handles C_Dtask.Click
        Click_flg = True
        Baloon_Help3()
        todomain.Tb_Dtask.Text = MSG.BMSG3 + CStr(B3)
        Click_flg = False
    End Sub
    ''' <summary>
    ''' Same pattern for the weekly list shown by Baloon_Help4.
    ''' </summary>
    Public Sub C_Wtask_Click(eventSender As Object, eventArgs As EventArgs) Handles C_Wtask.Click
        Click_flg = True
        Baloon_Help4()
        todomain.Tb_Wtask.Text = MSG.BMSG4 + CStr(B4)
        Click_flg = False
    End Sub
    ''' <summary>
    ''' Same pattern for the monthly list shown by Baloon_Help5.
    ''' </summary>
    Public Sub C_Mtask_Click(eventSender As Object, eventArgs As EventArgs) Handles C_Mtask.Click
        Click_flg = True
        Baloon_Help5()
        todomain.Tb_Mtask.Text = MSG.BMSG5 + CStr(B5)
        Click_flg = False
    End Sub
    ''' <summary>
    ''' Same pattern for today's scheduled list shown by Baloon_Help6.
    ''' </summary>
    Public Sub C_Stask_Click(eventSender As Object, eventArgs As EventArgs) Handles C_Stask.Click
        Click_flg = True
        Baloon_Help6()
        todomain.Tb_Stask.Text = MSG.BMSG6 + CStr(B6)
        Click_flg = False
    End Sub

    'NotifyIconクリック処理
    Private Sub NotifyIcon1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDown
        ' The right button takes no action in this handler.
        If e.Button = MouseButtons.Right Then
        ElseIf e.Button = MouseButtons.Left Then
            If todomain.Visible = False Then
                todomain_visible()
                Exit Sub
            End If
            todomain.WindowState = FormWindowState.Minimized
            todomain.Visible = False
        ElseIf e.Button = MouseButtons.Middle Then
            ' Click_flg stays raised for the whole cycle so whichever Baloon_Help runs also shows
            ' its balloon.
            Click_flg = True
            C_count = C_count + 1
            ' Each middle click adds 1 and tries the list for that step; a list whose flag is off
            ' adds 1 more and jumps to the next label. Example: C_count 0 becomes 1; with
            ' Baloon6_flg off it becomes 2 and jumps to Case_limit, and with Baloon1_flg on the
            ' expired list is shown and C_count stays 2.
            Select Case (C_count Mod 7)
                Case 1
                    If Baloon6_flg = False Then
                        C_count = C_count + 1
                        GoTo Case_limit
                    Else
                        Baloon_Help6()
                        todomain.Tb_Stask.Text = MSG.BMSG6 + CStr(B6)
                        Exit Select
                    End If
                Case 2
' The labels let a skipped step continue into the next case inside the same Select; the jumps only
' go forward, ending at Case_Mtask.
Case_limit:
                    If Baloon1_flg = False Then
                        C_count = C_count + 1
                        GoTo Case_soonlimit
                    Else
                        Baloon_Help(0)
                        todomain.Tb_limit.Text = MSG.BMSG1 + CStr(B1)
                        Exit Select
                    End If
                Case 3
Case_soonlimit:
                    If Baloon2_flg = False Then
                        C_count = C_count + 1
                        GoTo Case_Dtask
                    Else
                        Baloon_Help2(7)
                        todomain.Tb_soonlimit.Text = MSG.BMSG2 + CStr(B2)
                        Exit Select
                    End If
                Case 4
Case_Dtask:
                    If Baloon3_flg = False Then
                        C_count = C_count + 1
                        GoTo Case_Wtask
                    Else
                        Baloon_Help3()
                        todomain.Tb_Dtask.Text = MSG.BMSG3 + CStr(B3)
                        Exit Select
                    End If
                Case 5
Case_Wtask:
                    If Baloon4_flg = False Then
                        C_count = C_count + 1
                        GoTo Case_Mtask
                    Else
                        Baloon_Help4()
                        todomain.Tb_Wtask.Text = MSG.BMSG4 + CStr(B4)
                        Exit Select
                    End If
                Case 6
Case_Mtask:
                    ' With Baloon5_flg off the count still advances, and control leaves the Select
                    ' with no balloon shown on this click.
                    If Baloon5_flg = False Then
                        C_count = C_count + 1
                    Else
                        Baloon_Help5()
                        todomain.Tb_Mtask.Text = MSG.BMSG5 + CStr(B5)
                        Exit Select
                    End If
                ' A count that is a multiple of 7 shows nothing. After the monthly list at count
                ' 6, the next click reaches 7 and passes silently before the cycle restarts at 8,
                ' which is step 1.
                Case 0
            End Select
            ' The flag is lowered so that Baloon_Help calls from elsewhere only rebuild text and
            ' totals.
            Click_flg = False
            Exit Sub
        End If
    End Sub


    'バルーンチップタイトル横の達成件数、内容の作成【期限切れTODO】	
    Public Sub Baloon_Help(i As Integer)
        Dim Sday2 As Date
        Dim Item_str As String
        Dim Item_lng As String
        Dim Item_key As String
        Dim Item_limit As String
        Dim Item_nam As String
        Dim rec_closeF As Integer
        Dim wk_day As Integer
        Dim wk_date As Date
        Dim wk_str As String
        Dim wk_str2 As String

        ' Cutoff date; C_limit_Click and the middle-click cycle pass 0, so the cutoff is today.
        Sday2 = DateAdd("d", i, Today)
        ' Any error jumps to E_rtn, so whatever text was built so far, or the default message, is
        ' still shown.
        On Error GoTo E_rtn
        '期限切れTODO一覧
        Help_Text = ""
        ' One-off items (tree1_code 1), read in deadline order so the bullets come out oldest
        ' first.
        sql = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=1) order by item_limit,item_sort"
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        ' B1 is reset once here and only incremented below, so the title number covers all three
        ' sections together.
        Help_TextA1 = ""
        B1 = 0
        Do While rs.Read
            ' Items with an empty name are skipped entirely and are not counted.
            If rs.Item(2) <> "" Then
                Item_key = rs.Item(1)
                ' An item_limit of 0 means no deadline; such items never reach the date
                ' comparison. Other values go through IChengS before the comparison.
                If rs.Item(3) = 0 Then
                    Item_str = ""
                Else
                    Item_lng = rs.Item(3)
                    Item_str = IChengS(Item_lng)
                End If
                If Item_str <> "" Then
                    ' Listed when the deadline is on or before Sday2. With i = 0, a deadline one
                    ' day back gives -1 and is listed; one day ahead gives 1 and is not.
                    If DateDiff("d", Sday2, Item_str) <= 0 Then
                        Item_key = rs.Item(1)
                        'タスクが実行されていない場合のみ
                        sql2 = "select close_flg from todo_record where item_code=" & rs.Item(0) & " and rec_day=2222 and tree_key=" & Cheng(Item_key)
                        cm2.CommandText = sql2
                        rs2 = cm2.ExecuteReader()
                        ' No record means the item was never closed, so 0 is used and the item is
                        ' listed.
                        If rs2.Read = False Then
                            rec_closeF = 0
                        Else
                            rec_closeF = rs2.Item(0)
                        End If
                        ' A close_flg of -1 (VB True) marks the item done and leaves it out; any
                        ' other value lists it.
                        If rec_closeF <> -1 Then
                            Help_TextA1 = Help_TextA1 & "･" & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B1 = B1 + 1
                            'バルーン表示113
                            If Start_F And Fusen2_flg Then
                                todomain.Fusen_Create(rs.Item(0), rs.Item(2), 1, rs.Item(1), False)
                            End If
                        End If
                        rs2.Close()
                    End If
                End If
            End If
        Loop
        rs.Close()
        Help_TextA2 = ""
        ' Weekly items (tree1_code 3). item_limit holds a weekday number, or 0 for none.
        sql = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=3) order by item_limit,item_sort"
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        ' Key for the current week: year times 100 plus the week number, so week 5 of year Y gives
        ' Y*100+5. Records written for an earlier week do not match.
        wk_str = DatePart("yyyy", Today) * 100 + DatePart("ww", Today)
        Do While rs.Read
            If rs.Item(2) <> "" Then
                '【期限】
                If rs.Item(3) = 0 Then
                    Item_str = ""
                Else
                    Item_str = rs.Item(3)
                End If
                '【week】
                wk_day = Weekday(Today)
                If Item_str <> "" Then
                    If Item_str <= wk_day Then
                        Item_key = rs.Item(1)
                        'タスクが実行されていない場合のみ
                        sql2 = "select close_flg from todo_record where item_code=" & rs.Item(0) & " and rec_day=" & wk_str & " and tree_key=" & Cheng(Item_key)
                        cm2.CommandText = sql2
                        rs2 = cm2.ExecuteReader()
                        If rs2.Read = False Then
                            rec_closeF = 0
                        Else
                            rec_closeF = rs2.Item(0)
                        End If
                        If rec_closeF <> -1 Then
                            Help_TextA2 = Help_TextA2 & "･" & rs.Item(3) & todomain.Dayweek(rs.Item(3)) & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B1 = B1 + 1
                            'バルーン表示114
                            If Start_F And Fusen2_flg Then
                                todomain.Fusen_Create(rs.Item(0), rs.Item(2), 3, rs.Item(1), False)
                            End If
                        End If
                        rs2.Close()
                    End If
                End If
            End If
        Loop
        rs.Close()
        Help_TextA3 = ""
        ' Monthly items (tree1_code 4). item_limit holds a day of the month, or 0 for none.
        sql = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=4) order by item_limit,item_sort"
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        wk_date = FormatDateTime(Today, vbShortDate)
        ' Key for the current month: the year followed by a two-digit month, so March of year Y
        ' gives Y & "03".
        wk_str = CStr(wk_date.Year) & Format(wk_date.Month, "00")
        Do While rs.Read
            If rs.Item(2) <> "" Then
                '【期限】
                If rs.Item(3) = 0 Then
                    Item_str = ""
                Else
                    Item_str = rs.Item(3)
                End If
                '【month】
                wk_day = DatePart("d", Today)
                If Item_str <> "" Then
                    If Item_str <= wk_day Then
                        Item_key = rs.Item(1)
                        'タスクが実行されていない場合のみ
                        sql2 = "select close_flg from todo_record where item_code=" & rs.Item(0) & " and rec_day=" & wk_str & " and tree_key=" & Cheng(Item_key)
                        cm2.CommandText = sql2
                        rs2 = cm2.ExecuteReader()
                        If rs2.Read = False Then
                            rec_closeF = 0
                        Else
                            rec_closeF = rs2.Item(0)
                        End If
                        If rec_closeF <> -1 Then
                            ' The day is padded to two digits before MSG.MSG38 and the name.
                            Help_TextA3 = Help_TextA3 & "･" & Format(rs.Item(3), "00") & MSG.MSG38 & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B1 = B1 + 1
                            'バルーン表示115
                            If Start_F And Fusen2_flg Then
                                todomain.Fusen_Create(rs.Item(0), rs.Item(2), 4, rs.Item(1), False)
                            End If
                        End If
                        rs2.Close()
                    End If
                End If
            End If
        Loop
        rs.Close()
        ' Only non-empty sections get their heading. The first section assigns Help_Text and the
        ' later ones append, so section order stays fixed.
        If Help_TextA1 <> "" Then
            Help_Text = MSG.MSG47 & vbCrLf & Help_TextA1
        End If
        If Help_TextA2 <> "" Then
            Help_Text = Help_Text & MSG.MSG49 & vbCrLf & Help_TextA2
        End If
        If Help_TextA3 <> "" Then
            Help_Text = Help_Text & MSG.MSG50 & vbCrLf & Help_TextA3
        End If
        '空白項目を削除する
        Help_Text = Replace(Help_Text, "･" & vbCrLf & "･", "･")

' E_rtn is reached both after normal completion and from an error; empty text becomes MSG.MSG3, so
' the balloon never appears blank.
E_rtn:
        If Help_Text = "" Then
            Help_Text = MSG.MSG3
        End If
        ' The balloon is shown only for clicks; a 60000 ms timeout is requested.
        If Click_flg = True Then
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Warning
            NotifyIcon1.BalloonTipTitle = MSG.BMSG1 & CStr(B1) & Chr(0)
            NotifyIcon1.BalloonTipText = Help_Text & Chr(0)
            NotifyIcon1.ShowBalloonTip(60000)
        End If
    End Sub
    'バルーンチップタイトル横の達成件数、内容の作成【今日TODO】	
    Public Sub Baloon_Help2(i As Integer)
        ' Lists one-off items due strictly after today and no later than today plus i, skipping
        ' those closed under rec_day 2222. Unlike Baloon_Help, it never calls Fusen_Create.
        Dim Sday2 As Date
        Dim Item_str As String
        Dim Item_lng As String
        Dim Item_key As String
        Dim Item_limit As String
        Dim Item_nam As String
        Dim rec_closeF As Integer

        Sday2 = DateAdd("d", i, Today)
        '今日TODO一覧
        On Error GoTo E_rtn
        sql = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=1) order by item_limit,item_sort"
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        Help_Text2 = ""
        ' Reset before the loop, so the total and the text always describe the same query.
        B2 = 0
        Do While rs.Read
            If rs.Item(2) <> "" Then
                If rs.Item(3) = 0 Then
                    Item_str = ""
                Else
                    Item_lng = rs.Item(3)
                    Item_str = IChengS(Item_lng)
                End If
                If Item_str <> "" Then
                    ' With i = 7, an item due in 3 days gives DateDiff 3 from today and -4 from
                    ' Sday2, so it is listed. An item due today gives 0 and is left to
                    ' Baloon_Help.
                    If DateDiff("d", Today, Item_str) > 0 Then
                        If DateDiff("d", Sday2, Item_str) <= 0 Then
                            Item_key = rs.Item(1)
                            'タスクが実行されていない場合のみ
                            sql2 = "select close_flg from todo_record where item_code=" & rs.Item(0) & " and rec_day=2222 and tree_key=" & Cheng(Item_key)
                            cm2.CommandText = sql2
                            rs2 = cm2.ExecuteReader()
                            If rs2.Read = False Then
                                rec_closeF = 0
                            Else
                                rec_closeF = rs2.Item(0)
                            End If
                            ' Same closing rule as Baloon_Help: only close_flg -1 hides the item.
                            If rec_closeF <> -1 Then
                                Help_Text2 = Help_Text2 & "･" & VbCrLfChengb(rs.Item(2)) & vbCrLf
                                B2 = B2 + 1
                            End If
                            rs2.Close()
                        End If
                    End If
                End If
            End If
        Loop
        rs.Close()
        '空白項目を削除する
        Help_Text2 = Replace(Help_Text2, "･" & vbCrLf & "･", "･")
' The fallback text is MSG.SMSG2, reached also on error; the balloon uses the Info icon instead of
' Warning.
E_rtn:
        If Help_Text2 = "" Then
            Help_Text2 = MSG.SMSG2
        End If
        If Click_flg = True Then
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
            NotifyIcon1.BalloonTipTitle = MSG.BMSG2 & CStr(B2) & Chr(0)
            NotifyIcon1.BalloonTipText = Help_Text2 & Chr(0)
            NotifyIcon1.ShowBalloonTip(60000)
        End If
    End Sub
    'バルーンチップタイトル横の達成件数、内容の作成【未処理の日次TODO】	
    Public Sub Baloon_Help3()
        ' Lists daily items (tree1_code 2) that have no record for today or whose record is not
        ' marked done. item_limit, when set, is a time written as HHMM and shown before the name.
        Dim Item_str As String
        Dim Item_int As String
        Dim Item_time As String
        Dim Item_key1 As String
        Dim rec_closeF As Integer

        '未処理日次TODO一覧
        On Error GoTo E_rtn
        sql = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=2) order by item_limit,item_sort"
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        Help_Text3 = ""
        B3 = 0
        ' Today's short date is turned into the rec_day key by DChengI, so daily records match
        ' only the current day.
        Item_str = FormatDateTime(Today, vbShortDate)
        Item_str = DChengI(Item_str)
        Do While rs.Read
            If rs.Item(2) <> "" Then
                Item_key1 = rs.Item(1)
                sql2 = "select close_flg from todo_record where item_code=" & rs.Item(0) & " and rec_day=" & Item_str & " and tree_key=" & Cheng(Item_key1)
                cm2.CommandText = sql2
                rs2 = cm2.ExecuteReader()
                ' No record for today means not done, so the item is listed. A record counts as
                ' done only when close_flg equals True.
                If rs2.Read() = False Then
                    '該当なし
                    If rs.Item(3) = 0 Then
                        Help_Text3 = Help_Text3 & "･" & VbCrLfChengb(rs.Item(2)) & vbCrLf
                        B3 = B3 + 1
                    Else
                        Item_int = rs.Item(3)
                        ' HHMM to "hh:mm": 930 gives 930 \ 100 = 9, formatted "09", plus the last
                        ' two characters "30", giving "09:30".
                        Item_time = Format((Item_int \ 100), "00") & ":" & Microsoft.VisualBasic.Right(Item_int, 2)
                        Help_Text3 = Help_Text3 & "･" & Item_time & " " & VbCrLfChengb(rs.Item(2)) & vbCrLf
                        B3 = B3 + 1
                    End If
                Else
                    'レコードあり
                    If rs2.Item(0) = True Then
                        '完了済み
                    Else
                        '未完了
                        If rs.Item(3) = 0 Then
                            Help_Text3 = Help_Text3 & "･" & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B3 = B3 + 1
                        Else
                            Item_int = rs.Item(3)
                            Item_time = Format((Item_int \ 100), "00") & ":" & Microsoft.VisualBasic.Right(Item_int, 2)
                            Help_Text3 = Help_Text3 & "･" & Item_time & " " & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B3 = B3 + 1
                        End If
                    End If
                End If
                rs2.Close()
            End If
        Loop
        rs.Close()
        '空白項目を削除する
        Help_Text3 = Replace(Help_Text3, "･" & vbCrLf & "･", "･")
E_rtn:
        If Help_Text3 = "" Then
            Help_Text3 = MSG.SMSG3
        End If
        If Click_flg = True Then
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
            NotifyIcon1.BalloonTipTitle = MSG.BMSG3 & CStr(B3) & Chr(0)
            NotifyIcon1.BalloonTipText = Help_Text3 & Chr(0)
            NotifyIcon1.ShowBalloonTip(60000)
        End If
    End Sub
    'バルーンチップタイトル横の達成件数、内容の作成【未処理の週次TODO】	
    Public Sub Baloon_Help4()
        ' Lists weekly items not yet done this week, using the same year-and-week key as the
        ' weekly section of Baloon_Help, with no weekday cutoff.
        Dim Item_str As String
        Dim Item_int As String
        Dim Item_key1 As String
        Dim rec_closeF As Integer

        '未処理週次TODO一覧
        On Error GoTo E_rtn
        sql = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=3) order by item_limit,item_sort"
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        Help_Text4 = ""
        B4 = 0
        ' Year times 100 plus the week number; week 12 of year Y gives Y*100+12.
        Item_str = DatePart("yyyy", Today) * 100 + DatePart("ww", Today)
        Do While rs.Read
            If rs.Item(2) <> "" Then
                Item_key1 = rs.Item(1)
                sql2 = "select close_flg from todo_record where item_code=" & rs.Item(0) & " and rec_day=" & Item_str & " and tree_key=" & Cheng(Item_key1)
                cm2.CommandText = sql2
                rs2 = cm2.ExecuteReader()
                If rs2.Read() = False Then
                    '該当なし
                    If rs.Item(3) = 0 Then
                        Help_Text4 = Help_Text4 & "･" & VbCrLfChengb(rs.Item(2)) & vbCrLf
                        B4 = B4 + 1
                    Else
                        Help_Text4 = Help_Text4 & "･" & rs.Item(3) & todomain.Dayweek(rs.Item(3)) & VbCrLfChengb(rs.Item(2)) & vbCrLf
                        B4 = B4 + 1
                    End If
                Else
                    'レコードあり
                    If rs2.Item(0) = True Then
                        '完了済み
                    Else
                        '未完了
                        If rs.Item(3) = 0 Then
                            Help_Text4 = Help_Text4 & "･" & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B4 = B4 + 1
                        Else
                            Help_Text4 = Help_Text4 & "･" & rs.Item(3) & todomain.Dayweek(rs.Item(3)) & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B4 = B4 + 1
                        End If
                    End If
                End If
                rs2.Close()
            End If
        Loop
        rs.Close()
        '空白項目を削除する
        Help_Text4 = Replace(Help_Text4, "･" & vbCrLf & "･", "･")
E_rtn:
        If Help_Text4 = "" Then
            Help_Text4 = MSG.SMSG4
        End If
        If Click_flg = True Then
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
            NotifyIcon1.BalloonTipTitle = MSG.BMSG4 & CStr(B4) & Chr(0)
            NotifyIcon1.BalloonTipText = Help_Text4 & Chr(0)
            NotifyIcon1.ShowBalloonTip(60000)
        End If
    End Sub
    'バルーンチップタイトル横の達成件数、内容の作成【未処理の月次TODO】	
    Public Sub Baloon_Help5()
        ' Lists monthly items not yet done this month, using the same year-and-month key as
        ' Baloon_Help, with no day-of-month cutoff.
        Dim Item_str As String
        Dim Item_int As String
        Dim Item_key1 As String
        Dim rec_closeF As Integer

        '未処理月次TODO一覧
        On Error GoTo E_rtn
        sql = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=4) order by item_limit,item_sort"
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        Help_Text5 = ""
        B5 = 0
        Dim wk_date As Date
        '期限取得
        wk_date = FormatDateTime(Today, vbShortDate)
        ' The year followed by a two-digit month, the same form the monthly section of Baloon_Help
        ' uses.
        Item_str = CStr(wk_date.Year) & Format(wk_date.Month, "00")
        Do While rs.Read
            If rs.Item(2) <> "" Then
                Item_key1 = rs.Item(1)
                sql2 = "select close_flg from todo_record where item_code=" & rs.Item(0) & " and rec_day=" & Item_str & " and tree_key=" & Cheng(Item_key1)
                cm2.CommandText = sql2
                rs2 = cm2.ExecuteReader()
                If rs2.Read() = False Then
                    '該当なし
                    If rs.Item(3) = 0 Then
                        Help_Text5 = Help_Text5 & "･" & VbCrLfChengb(rs.Item(2)) & vbCrLf
                        B5 = B5 + 1
                    Else
                        ' A set day is padded to two digits and followed by MSG.MSG38.
                        Help_Text5 = Help_Text5 & "･" & Format(rs.Item(3), "00") & MSG.MSG38 & VbCrLfChengb(rs.Item(2)) & vbCrLf
                        B5 = B5 + 1
                    End If
                Else
                    'レコードあり
                    If rs2.Item(0) = True Then
                        '完了済み
                    Else
                        '未完了
                        If rs.Item(3) = 0 Then
                            Help_Text5 = Help_Text5 & "･" & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B5 = B5 + 1
                        Else
                            Help_Text5 = Help_Text5 & "･" & Format(rs.Item(3), "00") & MSG.MSG38 & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B5 = B5 + 1
                        End If
                    End If
                End If
                rs2.Close()
            End If
        Loop
        rs.Close()
        '空白項目を削除する
        Help_Text5 = Replace(Help_Text5, "･" & vbCrLf & "･", "･")
E_rtn:
        If Help_Text5 = "" Then
            Help_Text5 = MSG.SMSG5
        End If
        If Click_flg = True Then
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
            NotifyIcon1.BalloonTipTitle = MSG.BMSG5 & CStr(B5) & Chr(0)
            NotifyIcon1.BalloonTipText = Help_Text5 & Chr(0)
            NotifyIcon1.ShowBalloonTip(60000)
        End If
    End Sub
    'バルーンチップタイトル横の達成件数、内容の作成【本日のTODO】	
    Public Sub Baloon_Help6()
        ' Lists scheduled items (tree1_code 5) whose etc column holds today's key, when they have
        ' no closing record for today. item_limit is shown as an hh:mm time when set.
        Dim Item_str As String
        Dim Item_int As String
        Dim Item_time As String
        Dim Item_key1 As String
        Dim rec_closeF As Integer

        '今日のTODO一覧
        On Error GoTo E_rtn
        Dim wk_date As Date
        '実施日取得
        wk_date = FormatDateTime(Today, vbShortDate)
        ' The same key is used both to pick today's items from etc and as rec_day for their
        ' records.
        Item_str = DChengI(wk_date)
        ' Items of other days are excluded by the query itself, so the loop only checks
        ' completion.
        sql = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=5) and etc=" & Cheng(Item_str) & " order by item_limit,item_sort"
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        Help_Text6 = ""
        B6 = 0
        Do While rs.Read
            If rs.Item(2) <> "" Then
                Item_key1 = rs.Item(1)
                sql2 = "select close_flg from todo_record where item_code=" & rs.Item(0) & " and rec_day=" & Item_str & " and tree_key=" & Cheng(Item_key1)
                cm2.CommandText = sql2
                rs2 = cm2.ExecuteReader()
                If rs2.Read() = False Then
                    '該当なし
                    If rs.Item(3) = 0 Then
                        '時間未設定
                        Help_Text6 = Help_Text6 & "･" & VbCrLfChengb(rs.Item(2)) & vbCrLf
                        B6 = B6 + 1
                    Else
                        Item_int = rs.Item(3)
                        ' Converted from HHMM exactly as in Baloon_Help3, e.g. 1405 gives "14:05".
                        Item_time = Format((Item_int \ 100), "00") & ":" & Microsoft.VisualBasic.Right(Item_int, 2)
                        Help_Text6 = Help_Text6 & "･" & Item_time & " " & VbCrLfChengb(rs.Item(2)) & vbCrLf
                        B6 = B6 + 1
                    End If
                Else
                    'レコードあり
                    If rs2.Item(0) = True Then
                        '完了済み
                    Else
                        '未完了
                        If rs.Item(3) = 0 Then
                            '時間未設定
                            Help_Text6 = Help_Text6 & "･" & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B6 = B6 + 1
                        Else
                            Item_int = rs.Item(3)
                            Item_time = Format((Item_int \ 100), "00") & ":" & Microsoft.VisualBasic.Right(Item_int, 2)
                            Help_Text6 = Help_Text6 & "･" & Item_time & " " & VbCrLfChengb(rs.Item(2)) & vbCrLf
                            B6 = B6 + 1
                        End If
                    End If
                End If
                rs2.Close()
            End If
        Loop
        rs.Close()
        '空白項目を削除する
        Help_Text6 = Replace(Help_Text6, "･" & vbCrLf & "･", "･")
E_rtn:
        If Help_Text6 = "" Then
            Help_Text6 = MSG.SMSG6
        End If
        If Click_flg = True Then
            NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
            NotifyIcon1.BalloonTipTitle = MSG.BMSG6 & CStr(B6) & Chr(0)
            NotifyIcon1.BalloonTipText = Help_Text6 & Chr(0)
            NotifyIcon1.ShowBalloonTip(60000)
        End If
    End Sub
#End Region


    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        '付箋表示判定
        Dim Strtime As Date
        ' Works with the time ten minutes ahead. Adding 10 minutes keeps the last digit of the
        ' minute, so the checks below fire on the same minutes as the current clock.
        Strtime = DateAdd("n", 10, TimeOfDay)
        Dim Str_min As String
        Str_min = CStr(DatePart("n", Strtime))
        ' Fusen_Check runs whenever the minute ends in 0 or 5, whatever the notification flags
        ' are.
        If Microsoft.VisualBasic.Right(Str_min, 1) = "0" Or Microsoft.VisualBasic.Right(Str_min, 1) = "5" Then
            Fusen_Check()
        End If
        '通知チェック
        If Baloon7_flg Or Mail_flg Or Fusen_flg Then
            ' Notifications are built only on minutes ending in 0, for items whose item_limit
            ' equals the time ten minutes ahead.
            If Microsoft.VisualBasic.Right(Str_min, 1) = "0" Then
                Dim wk_int As Integer
                ' HHMM of the time ten minutes ahead: at 8:50 this gives 900. At 23:50 it gives 0,
                ' which is changed to 2400 so that it matches items stored with 2400.
                wk_int = DatePart("h", Strtime) * 100 + DatePart("n", Strtime)
                If wk_int = 0 Then
                    wk_int = 2400
                End If

                Dim sql3 As New OleDbCommand
                Dim sql4 As New OleDbCommand
                Dim rs3 As OleDbDataReader
                Dim rs4 As OleDbDataReader

                ' The two commands are created from cn, so these readers do not disturb the
                ' module-level sql and reader state used by the Baloon_Help methods.
                sql3 = cn.CreateCommand
                sql4 = cn.CreateCommand

                Help_Text7 = ""
                ' An error jumps to E_rtn, which shows or mails whatever text was built, or leaves
                ' if none.
                On Error GoTo E_rtn
                Dim wk_str4 As String
                Dim Item_str As String
                Dim Item_int As String
                Dim sql_str3 As String
                Dim sql_str4 As String
                Dim Item_key1 As String

                Dim wk_date4 As Date
                '実行チェック
                '実施日取得
                wk_date4 = FormatDateTime(Today, vbShortDate)
                wk_str4 = DChengI(wk_date4)
                ' Today's scheduled items (etc equal to today's key) timed exactly at wk_int.
                sql_str3 = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=5) and etc=" & Cheng(wk_str4) & " and item_limit= " & wk_int & " order by item_sort"
                sql3.CommandText = sql_str3
                rs3 = sql3.ExecuteReader()
                Help_TextB1 = ""
                Do While rs3.Read
                    If rs3.Item(2) <> "" Then
                        Item_key1 = rs3.Item(1)
                        sql_str4 = "select close_flg from todo_record where item_code=" & rs3.Item(0) & " and rec_day=" & wk_str4 & " and tree_key=" & Cheng(Item_key1)
                        sql4.CommandText = sql_str4
                        rs4 = sql4.ExecuteReader()
                        ' Listed when no record exists or close_flg is not True. When Fusen_flg is
                        ' set, Fusen_Create gets True as its last argument here, unlike in the
                        ' Baloon_Help calls.
                        If rs4.Read = False Then
                            Help_TextB1 = Help_TextB1 & "･" & VbCrLfChengb(rs3.Item(2)) & vbCrLf
                            If Fusen_flg Then
                                todomain.Fusen_Create(rs3.Item(0), rs3.Item(2), 5, rs3.Item(1), True)
                            End If
                        Else
                            If rs4.Item(0) = True Then
                            Else
                                Help_TextB1 = Help_TextB1 & "･" & VbCrLfChengb(rs3.Item(2)) & vbCrLf
                                If Fusen_flg Then
                                    todomain.Fusen_Create(rs3.Item(0), rs3.Item(2), 5, rs3.Item(1), True)
                                End If
                            End If
                        End If
                        rs4.Close()
                    End If
                Loop
                rs3.Close()
                '次の予定取得
                Help_TextB2 = ""
                ' Daily items timed at wk_int; their completion is checked under today's key, the
                ' same as in Baloon_Help3.
                sql_str3 = "select item_code,tree_key,item_nam,item_limit from todo_item where tree_key in (select tree_key from todo_tree where tree1_code=2) and item_limit= " & wk_int & " order by item_sort"
                sql3.CommandText = sql_str3
                rs3 = sql3.ExecuteReader()
                Do While rs3.Read
                    If rs3.Item(2) <> "" Then
                        '実行チェック
                        Item_key1 = rs3.Item(1)
                        sql_str4 = "select close_flg from todo_record where item_code=" & rs3.Item(0) & " and rec_day=" & wk_str4 & " and tree_key=" & Cheng(Item_key1)
                        sql4.CommandText = sql_str4
                        rs4 = sql4.ExecuteReader()
                        If rs4.Read = False Then
                            Help_TextB2 = Help_TextB2 & "･" & VbCrLfChengb(rs3.Item(2)) & vbCrLf
                            If Fusen_flg Then
                                todomain.Fusen_Create(rs3.Item(0), rs3.Item(2), 2, rs3.Item(1), True)
                            End If
                        Else
                            If rs4.Item(0) = True Then
                            Else
                                Help_TextB2 = Help_TextB2 & "･" & VbCrLfChengb(rs3.Item(2)) & vbCrLf
                                If Fusen_flg Then
                                    todomain.Fusen_Create(rs3.Item(0), rs3.Item(2), 2, rs3.Item(1), True)
                                End If
                            End If
                        End If
                        rs4.Close()
                    End If
                Loop
                rs3.Close()
                ' Each section gets its heading only when it has items, so an empty result leaves
                ' Help_Text7 empty.
                If Help_TextB1 <> "" Then
                    Help_Text7 = MSG.MSG64 & vbCrLf & Help_TextB1
                End If
                If Help_TextB2 <> "" Then
                    Help_Text7 = Help_Text7 & MSG.MSG48 & vbCrLf & Help_TextB2
                End If
                '空白項目を削除する
                Help_Text7 = Replace(Help_Text7, "･" & vbCrLf & "･", "･")

E_rtn:
                ' With nothing due at wk_int the tick ends here, so no balloon and no mail is
                ' sent.
                If Help_Text7 = "" Then
                    Exit Sub
                End If
                ' The balloon and the mail are independent; either or both happen depending on
                ' Baloon7_flg and Mail_flg.
                If Baloon7_flg = True Then
                    NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                    NotifyIcon1.BalloonTipTitle = MSG.SMSG12 & Chr(0)
                    NotifyIcon1.BalloonTipText = Help_Text7 & Chr(0)
                    NotifyIcon1.ShowBalloonTip(60000)
                End If
                If Mail_flg = True Then
                    Mail_send()
                End If
            End If
        End If
    End Sub
    '付箋予約チェック処理【メイン】
    Public Sub Fusen_Check()
        Dim fusen_disp As Integer
        Dim sql3 As New OleDbCommand
        Dim sql4 As New OleDbCommand
        Dim sql5 As New OleDbCommand
        Dim rs3 As OleDbDataReader
        Dim rs4 As OleDbDataReader

        sql3 = cn.CreateCommand
        sql4 = cn.CreateCommand
        sql5 = cn.CreateCommand

        '付箋表示判定
        Dim wk_str As String
        ' Only rows for the current User_N are read or reset; other users' rows stay untouched.
        wk_str = "select status_value from todo_status where status_id=20 and status_subid=0 and user_nam=" & Cheng(User_N)
        sql3.CommandText = wk_str
        rs3 = sql3.ExecuteReader()
        Do While rs3.Read
            If rs3.Item(0) = 1 Then
                wk_str = "select status_value,etc from todo_status where status_id=20 and status_subid=1 and user_nam=" & Cheng(User_N)
                sql4.CommandText = wk_str
                rs4 = sql4.ExecuteReader()
                Do While rs4.Read
                    ' The balloon text is the etc value followed by MSG.FMSG10.
                    If rs4.Item(0) = 1 Then
                        '付箋表示
                        NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                        NotifyIcon1.BalloonTipTitle = MSG.FMSG9 & Chr(0)
                        NotifyIcon1.BalloonTipText = rs4.Item(1) & MSG.FMSG10 & Chr(0)
                        NotifyIcon1.ShowBalloonTip(60000)
                        ' Resets both status_value and etc, so the same message is not shown on
                        ' the next poll.
                        wk_str = "update todo_status set status_value=0,etc=0 where status_id=20 and status_subid=1 and user_nam=" & Cheng(User_N)
                        sql5.CommandText = wk_str
                        sql5.ExecuteNonQuery()
                        todomain.Tree_refresh()
                        todomain.Fusen_refresh()
                    End If
                Loop
                rs4.Close()
                wk_str = "select status_value,etc from todo_status where status_id=20 and status_subid=2 and user_nam=" & Cheng(User_N)
                sql4.CommandText = wk_str
                rs4 = sql4.ExecuteReader()
                Do While rs4.Read
                    ' Reset before refreshing, so the next poll does not run User_refresh again
                    ' for the same request.
                    If rs4.Item(0) = 1 Then
                        'ユーザーによる付箋表示
                        wk_str = "update todo_status set status_value=0,etc=0 where status_id=20 and status_subid=2 and user_nam=" & Cheng(User_N)
                        sql5.CommandText = wk_str
                        sql5.ExecuteNonQuery()
                        todomain.User_refresh()
                    End If
                Loop
                rs4.Close()
                ' Clears the trigger row after both sub-rows were handled; until then every poll
                ' repeats the checks.
                wk_str = "update todo_status set status_value=0 where status_id=20 and status_subid=0 and user_nam=" & Cheng(User_N)
                sql4.CommandText = wk_str
                sql4.ExecuteNonQuery()
            End If
        Loop
        rs3.Close()
    End Sub

    'メールの送信
    Private Sub Mail_send()
        ' The mail goes from Mail_adress to itself; a failure shows MSG.SMSG7, so the timer tick
        ' goes on.
        Sbaloon.Send_mail(Mail_adress, MSG.LMSG1, vbCrLf & MSG.SMSG12 & vbCrLf & vbCrLf & Help_Text7)
    End Sub
    Public Sub C_fusen_Click(sender As Object, e As EventArgs) Handles C_fusen.Click
        '付箋の表示
        If C_fusen.Checked = True Then
            Fusen_vflg = False
            C_fusen.Checked = False
            todomain.Tbl_fusen.Checked = False
            todomain.fusen_all_unload()
        Else
            Fusen_vflg = True
            C_fusen.Checked = True
            todomain.Tbl_fusen.Checked = True
            todomain.fusen_all_unload()
            todomain.fusen_load()
        End If
    End Sub

    Public Sub C_fusenT_Click(sender As Object, e As EventArgs) Handles C_fusenT.Click
        '付箋の常に最前面に表示
        If C_fusenT.Checked = True Then
            Fusen_tflg = False
            C_fusenT.Checked = False
            todomain.Tbl_fusenT.Checked = False
        Else
            Fusen_tflg = True
            C_fusenT.Checked = True
            todomain.Tbl_fusenT.Checked = True
        End If
        todomain.fusenT_load()
    End Sub
    Public Sub todomain_visible()
        Dim fm_st As Boolean
        If todomain.WindowState = FormWindowState.Minimized Then
            fm_st = True
        End If
        todomain.Visible = True
        todomain.WindowState = FormWindowState.Normal
        'アクティブフォームに
        todomain.Activate()
        If fm_st Then
            todomain.List_refreshD()
            If todomain.TreeView1.SelectedNode.Tag = 5 Then
                ' RunWorkerAsync raises an error when the worker is already busy; On Error Resume
                ' Next drops it so the restore still finishes.
                On Error Resume Next
                todomain.BackgroundWorker1.RunWorkerAsync()
            End If
        End If
    End Sub
    Public Sub Cfu_create(Cfu_tree1_code As Integer)
        Dim Newid As Integer
        Dim Newkey As Integer
        Dim Fusen_title As String
        Dim NewFuid As Integer

        ' Item id and key come from count.CountN with different arguments; the Fusen id comes from
        ' count.CountN(4) below.
        Newid = count.CountN(2)
        Newkey = count.CountN(5)
        'Todayは時間付きの場合エラーになる
        Sday = DChengI(Today)
        Fusen_title = "node" & Cfu_tree1_code
        If Cfu_tree1_code = 5 Then
            '予定の場合は追加時間を設定する
            sql = "insert into todo_item values(" & Newid & "," & Cheng(Fusen_title) & "," & Cheng(MSG.MSG37) & ",0,0," & Sday & "," & Newkey & ")"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
        Else
            sql = "insert into todo_item values(" & Newid & "," & Cheng(Fusen_title) & "," & Cheng(MSG.MSG37) & ",0,0,null," & Newkey & ")"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
        End If
        NewFuid = count.CountN(4)
        ' The position columns use the same two expressions as the Fusen_Add call below, so the
        ' stored and displayed positions agree.
        sql = "insert into todo_fusen values(" & NewFuid & "," & Cheng(User_N) & "," & CStr(Cfu_tree1_code) & "," & Cheng(Fusen_title) & "," & CStr(Newid) & "," & CStr(CInt((Yp - fusen.Height) / 2)) & "," & CStr(CInt((Xp - fusen.Width) / 2)) & "," & CStr(Fusen_Dheight) & "," & CStr(Fusen_Dwidth) & "," & CStr(True) & "," & CStr(False) & ")"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        todomain.Fusen_Add(NewFuid, Cfu_tree1_code, Fusen_title, Newid, CInt((Yp - fusen.Height) / 2), CInt((Xp - fusen.Width) / 2), Fusen_Dheight, Fusen_Dwidth, True, True, 0)
        If todomain.WindowState <> FormWindowState.Minimized Then
            todomain.Tree_refresh()
        End If
        Dim fs1 As fusen
        ' Takes the last form owned by fusen as the one just added, so this depends on Fusen_Add
        ' appending it there. Newkey is reused here as a count.
        Newkey = fusen.OwnedForms.Length
        fs1 = fusen.OwnedForms(Newkey - 1)
        ' The text box takes the label's background color, becomes visible and has its text
        ' selected, so typing replaces it.
        fs1.TextBox1.BackColor = fs1.Label1.BackColor
        fs1.TextBox1.Visible = True
        fs1.TextBox1.Select()
        fs1.TextBox1.SelectAll()
    End Sub

    Private Sub Cfu_sch_Click(sender As Object, e As EventArgs) Handles Cfu_sch.Click
        Cfu_create(5)
    End Sub
    Private Sub Cfu_todo_Click(sender As Object, e As EventArgs) Handles Cfu_todo.Click
        Cfu_create(1)
    End Sub
    Private Sub Cfu_memo_Click(sender As Object, e As EventArgs) Handles Cfu_memo.Click
        Cfu_create(0)
    End Sub
    Private Sub Cfu_day_Click(sender As Object, e As EventArgs) Handles Cfu_day.Click
        Cfu_create(2)
    End Sub
    Private Sub Cfu_week_Click(sender As Object, e As EventArgs) Handles Cfu_week.Click
        Cfu_create(3)
    End Sub
    Private Sub Cfu_month_Click(sender As Object, e As EventArgs) Handles Cfu_month.Click
        Cfu_create(4)
    End Sub
    ''' <summary>
    ''' Uses the same code 5 as Cfu_sch_Click.
    ''' </summary>
    Private Sub Cfu_Create_fusen_Click(sender As Object, e As EventArgs) Handles Cfu_Create_fusen.Click
        Cfu_create(5)
    End Sub

    Private Async Sub start_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The start form stays hidden; the user reaches the program through the tray icon.
        Me.Visible = False

        '言語環境取得

        CultureS = CultureInfo.CurrentCulture.ToString

        ' Only with Lang_Auto on does the culture name decide Japan_flg; otherwise its existing
        ' value is kept.
        If Lang_Auto Then
            If CultureInfo.CurrentCulture.ToString = "ja-JP" Then
                Japan_flg = True
            Else
                Japan_flg = False
            End If
        End If

        Dim num_ver As Integer

        If Japan_flg Then
            '日本語版フォント選択
            num_ver = OSMV
            ' Font is chosen by OSMV: below 9 one font, above 9 another. A value of exactly 9
            ' keeps the designer font.
            If num_ver < 9 Then
                '7,8,8.1
                todomain.Panel3.Font = New Font("Meiryo UI", 9)
            ElseIf num_ver > 9 Then
                '10
                todomain.Panel3.Font = New Font("Yu Gothic UI", 9)

            End If
        Else
            ' English path: the culture is set as shown, MSG.Menu_english switches the texts, and
            ' a fixed font is applied.
            If Japan_flg = False Then
                '英語版フォント選択
                Thread.CurrentThread.CurrentCulture = New CultureInfo("ja-JP")
                MSG.Menu_english()
                todomain.Panel3.Font = New Font("Arial", 9)
            End If
        End If
        ' The split container shares Panel3's font, so both panes match in either language.
        todomain.SplitContainer1.Font = todomain.Panel3.Font


        ' Dac_flg selects the store check; otherwise only OSMV above 9 with Win32LCheck_flg set
        ' runs LKCheck.
        If Dac_flg Then
            'storeのライセンスチェック
            If StoreLcheck_flg Then
                store.init_Store()
                store.Msg_update()
                ' A store copy that is neither paid nor in its test period gets MSG.LSMSG5 and the
                ' Var dialog on every load.
                If Not store._Store_IsPaid Then

                    If store._Store_IsTestperiod Then
                        'Storeでは期限切れチェックは不要
                    Else
                        MsgBox(MSG.LSMSG5, MsgBoxStyle.Information, MSG.Info)
                        Var.ShowDialog()
                    End If
                End If
            End If
        Else
            If OSMV > 9 Then
                If Win32LCheck_flg Then
                    'Win32のライセンス期限切れチェック
                    LKCheck()
                End If
            End If
        End If


        '表示の初期設定
        todomain.Panel4.Width = todomain.MonthCalendar1.Width
        todomain.SplitContainer1.Width = todomain.Panel4.Width
        todomain.ToolStrip6.Width = todomain.Panel4.Width
        todomain.ListView1.Width = todomain.Panel4.Width
        todomain.TreeView1.Width = todomain.Panel4.Width
        todomain.ListView1.Columns.Item(0).Width = todomain.ListView1.Width - todomain.ListView1.Columns.Item(1).Width - 5
        todomain.Panel3.Width = todomain.Width - todomain.Panel4.Width - 17
        todomain.Panel3.Left = todomain.Panel4.Width

        ' Panel4 sits below the split container, which takes the remaining height. The tree and
        ' list heights then subtract their strips and a fixed offset.
        todomain.Panel4.Height = todomain.MonthCalendar1.Height + 87
        todomain.SplitContainer1.Height = todomain.Height - todomain.SplitContainer1.Top - todomain.Panel4.Height
        todomain.Panel4.Top = todomain.SplitContainer1.Top + todomain.SplitContainer1.Height
        todomain.TreeView1.Height = todomain.SplitContainer1.Panel1.Height - todomain.StatusStrip2.Height - todomain.ToolStrip2.Height - 3
        todomain.ListView1.Height = todomain.SplitContainer1.Panel2.Height - todomain.StatusStrip6.Height - 3

        '移行用フォーム作成
        export.MonthCalendar1.Left = (export.Panel2.Width - (todomain.MonthCalendar1.Width * 2)) / 3
        ' This spaces the two calendars with three equal gaps. Example: Panel2 500 wide and
        ' calendars 200 wide give (500-400)/3, which becomes 33, and a second left of 2*33+200 =
        ' 266.
        export.MonthCalendar2.Left = (export.MonthCalendar1.Left * 2) + todomain.MonthCalendar1.Width

        '管理フォーム　Combo変更
        kanri.ComboBox1.Items.Clear()
        ' The combo is cleared first and then filled with these eight MSG texts, so it holds only
        ' the current language's entries.
        kanri.ComboBox1.Items.Add(MSG.KMSG2)
        kanri.ComboBox1.Items.Add(MSG.KMSG3)
        kanri.ComboBox1.Items.Add(MSG.KMSG4)
        kanri.ComboBox1.Items.Add(MSG.KMSG5)
        kanri.ComboBox1.Items.Add(MSG.KMSG6)
        kanri.ComboBox1.Items.Add(MSG.KMSG7)
        kanri.ComboBox1.Items.Add(MSG.KMSG8)
        kanri.ComboBox1.Items.Add(MSG.KMSG9)

        'Notifyのtext　変更
        NotifyIcon1.Text = MSG.SMSG1

        ' The version menu and the Var dialog texts are set here only when neither license check
        ' is enabled; the language follows Japan_flg.
        If Not Win32LCheck_flg And Not StoreLcheck_flg Then
            If Japan_flg Then
                todomain.ver.Text = "バージョン情報"
                Var.Text = "バージョン情報"
                Var.ToolStripStatusLabel1.Text = "ホームページ"
                Var.Label1.Text = "いつもご利用いただきありがとうございます。ホームページより最新情報をご確認ください。"
                Var.Button3.Text = "ホームページ"
            Else
                todomain.ver.Text = "Version info"
                Var.Text = "Version info"
                Var.ToolStripStatusLabel1.Text = "Home Page"
                Var.Label1.Text = "Thank you for always using. Please check the latest information from the website."
                Var.Button3.Text = "Home Page"
            End If
        End If
    End Sub
End Class
