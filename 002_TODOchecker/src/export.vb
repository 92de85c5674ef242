' Writes the to-do data of tree expTK to a file the user picks. When Rep_flg is False it writes a
' CSV export over a date range, and when it is True it writes a plain-text report of the completed
' records for each day. Load sets up the panels and the three radio options for the export kind
' held in expT, and the two calendars keep expSDay and expEDay up to date. Button1_Click then
' reads the range again, checks it, asks for a file name and writes everything through file number
' 1. Print adds cells to the current line and PrintLine ends it. Nested lookups run while rs and
' rs2 are still open on cm and cm2, and those lookups use cm3 and cm4.
Imports System.Data.OleDb
Imports System.IO
Imports System.Globalization
Public Class export
    ''' <summary>
    ''' Extra commands for the tree-name and item-name lookups that run while rs (on cm) and rs2 (on
    ''' cm2) are still open. Load replaces these instances with commands taken from cn.
    ''' </summary>
    Dim cm3 As New OleDbCommand
    Dim cm4 As New OleDbCommand
    ''' <summary>
    ''' Readers for those lookups; each reads one row and is closed straight after.
    ''' </summary>
    Dim rs3 As OleDbDataReader
    Dim rs4 As OleDbDataReader
    Dim sql3 As String
    Dim sql4 As String
    ''' <summary>
    ''' Start and end of the chosen range. The DateChanged handlers keep them equal to the
    ''' calendars' selected days. Button1_Click also uses expSDay as its loop cursor and moves it
    ''' forward one period per output row, so after an export it lies past expEDay.
    ''' </summary>
    Dim expSDay As Date
    Dim expEDay As Date

    '画面ロード中処理
    Private Sub export_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Taken from cn so that cm3 and cm4 run on that connection.
        cm3 = cn.CreateCommand()
        cm4 = cn.CreateCommand()

        '期間指定で出力の場合
        If Rep_flg = False Then
            Panel1.Visible = True

            '出力種別でとに画面の表示をコントロール
            Select Case expT
                Case 0
                    Label5.Text = MSG46
                    Me.Height = 260
                    Panel2.Visible = False
                    RadioButton2.Text = EMSG4
                    RadioButton3.Visible = False
                    RadioButton2.Checked = True
                Case 1
                    Label5.Text = MSG47
                    Me.Height = 260
                    Panel2.Visible = False
                    RadioButton2.Text = EMSG4
                    RadioButton3.Visible = False
                    RadioButton2.Checked = True
                ' Kinds 2, 3 and 4 are the day, week and month grids. All three options are
                ' offered: status plus hy_nam, status only under the EMSG5 caption, and hy_nam
                ' only. RadioButton1 starts checked.
                Case 2
                    Label5.Text = MSG48
                    Me.Height = 495
                    Panel2.Visible = True
                    RadioButton2.Text = EMSG5
                    RadioButton3.Visible = True
                    RadioButton1.Checked = True
                Case 3
                    Label5.Text = MSG49
                    Me.Height = 495
                    Panel2.Visible = True
                    RadioButton2.Text = EMSG5
                    RadioButton3.Visible = True
                    RadioButton1.Checked = True
                Case 4
                    Label5.Text = MSG50
                    Me.Height = 495
                    Panel2.Visible = True
                    RadioButton2.Text = EMSG5
                    RadioButton3.Visible = True
                    RadioButton1.Checked = True
                ' Kind 5 shows Panel2 but, like kinds 0 and 1, offers only RadioButton1 and
                ' RadioButton2, with RadioButton2 checked.
                Case 5
                    Label5.Text = MSG64
                    Me.Height = 495
                    Panel2.Visible = True
                    RadioButton2.Text = EMSG4
                    RadioButton3.Visible = False
                    RadioButton2.Checked = True
            End Select
            Label6.Text = expTT

        Else
            ' The report branch of Button1_Click reads no radio button, so only Panel2 stays
            ' visible at a fixed height.
            Panel1.Visible = False
            Me.Height = 360
            Panel2.Visible = True
        End If

        '期間設定初期値は当日
        ' The days are set before the calendars: Mono raises DateChanged even for the day already
        ' selected, and the handlers compare the new day with these.
        expSDay = Today
        MonthCalendar1.SetDate(Today)
        expEDay = Today
        MonthCalendar2.SetDate(Today)
    End Sub

    '出力ボタンクリック時処理
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Dim st1 As String
        Dim st2 As String
        Dim dayT As Date
        Dim DateT As String
        Dim lenOld As Integer
        Dim recCnt As Integer

        Dim fname As String
        Dim fdir As String
        Dim ST1Temp As String = ""
        Dim ST2Temp As String = ""

        ' The calendars are read again here, so the range is whatever is selected at click time.
        expSDay = MonthCalendar1.SelectionStart
        expEDay = MonthCalendar2.SelectionStart

        '終了日のほうが前なら処理中止
        If DateDiff(DateInterval.Day, expSDay, expEDay) < 0 Then
            MsgBox(EMSG1, MsgBoxStyle.Exclamation, Warning)
        Else

            'CSVファイルの保存場所を指定するダイアログを表示する
            SaveFileDialog1.Title = Savefile
            'はじめのファイル名を指定する
            'はじめに表示されるフォルダを指定する
            SaveFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)

            '期間指定で出力の場合
            If Rep_flg = False Then
                ' CSV for the period export, TXT for the report. The suggested name is a prefix
                ' plus one date when start and end are equal and a start-end pair otherwise. Any
                ' '*' in the Label6 text is removed before it goes into the name.
                SaveFileDialog1.Filter = "CSV | *.csv"
                If expSDay = expEDay Then
                    SaveFileDialog1.FileName = EMSG17 & Replace(Label6.Text, "*", "") & "_" & DChengI(Today.ToShortDateString)
                Else
                    SaveFileDialog1.FileName = EMSG17 & Replace(Label6.Text, "*", "") & "_" & DChengI(expSDay.ToShortDateString) & "-" & DChengI(expEDay.ToShortDateString)
                End If
            Else
                SaveFileDialog1.Filter = "TXT | *.txt"
                If expSDay = expEDay Then
                    SaveFileDialog1.FileName = EMSG18 & DChengI(expSDay.ToShortDateString)
                Else
                    SaveFileDialog1.FileName = EMSG18 & DChengI(expSDay.ToShortDateString) & "-" & DChengI(expEDay.ToShortDateString)
                End If
            End If

            'ダイアログを表示する
            Dim dialres As DialogResult = SaveFileDialog1.ShowDialog()
            'キャンセルした場合は終了
            If dialres = DialogResult.Cancel Then
                Exit Sub
            End If

            'OK＆ファイル名を取得
            fname = SaveFileDialog1.FileName
            ' GetDirectoryName drops the file name, e.g. C:\report.csv gives C:\, which the next
            ' test rejects.
            fdir = System.IO.Path.GetDirectoryName(fname)

            'フォルダがルート直下ならファイル出力NG
            If fdir = "C:\" Or fdir = "C:\Program Files" Or fdir = "C:\Program Files (x86)" Then
                MsgBox(MSG22, MsgBoxStyle.Exclamation, Warning)
                GoTo SAIGO
            End If

            '既存ファイル名チェック（チェックNG⇒出力終了）
            If ChkFileName(fname) = 1 Then
                MsgBox(MSG16, MsgBoxStyle.Exclamation, Warning)
                GoTo SAIGO
            Else
                '既存ファイル削除
                If My.Computer.FileSystem.GetFileInfo(fname).Exists Then
                    My.Computer.FileSystem.GetFileInfo(fname).Delete()
                End If
            End If

            'ファイルのオープン
            FileOpen(1, fname, OpenMode.Output)

            '期間指定で出力の場合
            If Rep_flg = False Then
                ' Items of tree expTK in limit order, then sort order. This order fixes the row
                ' order for kinds 0 and 1 and the column order for the grids. The grids re-run the
                ' same query for every row, so each cell lands under its header.
                sql = "select tree_key,item_code,item_limit from todo_item where tree_key=" & Cheng(expTK) & " order by tree_key,item_limit,item_sort"
                cm.CommandText = sql
                rs = cm.ExecuteReader()

                '出力種別ごとに処理を実施
                Select Case expT
                    Case 0, 1
                        '見出し作成
                        PrintLine(1, EMSG6 & "," & EMSG7 & "," & EMSG8 & "," & EMSG9 & "," & EMSG10 & "," & EMSG11 & ",")

                        '出力対象のデータを抽出
                        Do While rs.Read()
                            st1 = CStr(rs(0))
                            sql2 = "select tree_nam,item_nam,close_flg,hy_nam,finish_date from todo_record where item_code=" & rs(1) & " and tree_key=" & Cheng(st1)
                            cm2.CommandText = sql2
                            rs2 = cm2.ExecuteReader()

                            ' An item_limit of 0 leaves the limit cell empty; any other value is
                            ' turned into text by IChengS.
                            If rs(2) = 0 Then
                                ST2Temp = ""
                            Else
                                ST1Temp = rs(2)
                                ST2Temp = IChengS(ST1Temp)
                            End If

                            If rs2.Read() = False Then
                                sql3 = "select tree_nam from todo_tree where tree_key=" & Cheng(st1)
                                cm3.CommandText = sql3
                                rs3 = cm3.ExecuteReader()
                                rs3.Read()

                                sql4 = "select item_nam from todo_item where item_code=" & rs(1)
                                cm4.CommandText = sql4
                                rs4 = cm4.ExecuteReader()
                                rs4.Read()
                                PrintLine(1, VbCrLfCheng(CStr(rs3(0))) & "," & VbCrLfCheng(CStr(rs4(0))) & "," & NULLM & ",," & ST2Temp & ",,")
                                rs3.Close()
                                rs4.Close()
                            Else
                                ' Closed records are written only under RadioButton1, so the other
                                ' option lists only open items; open items are written under both.
                                If rs2(2) = True Then
                                    st2 = OKM
                                    If RadioButton1.Checked = True Then
                                        PrintLine(1, VbCrLfCheng(CStr(rs2(0))) & "," & VbCrLfCheng(CStr(rs2(1))) & "," & st2 & "," & VbCrLfCheng(CStr(rs2(3))) & "," & ST2Temp & "," & rs2(4) & ",")
                                    End If
                                Else
                                    st2 = NULLM
                                    PrintLine(1, VbCrLfCheng(CStr(rs2(0))) & "," & VbCrLfCheng(CStr(rs2(1))) & "," & st2 & "," & VbCrLfCheng(CStr(rs2(3))) & "," & ST2Temp & "," & rs2(4) & ",")
                                End If
                            End If
                            ' Closed on both paths before the next item puts a new query on cm2.
                            rs2.Close()
                        Loop
                        rs.Close()

                    ' Grid layout: a row of tree names, a row of item names, then one row per day,
                    ' week or month with one cell group per item. Under RadioButton1 each item
                    ' takes two cells (status and hy_nam), so both header rows pad each item with
                    ' an extra cell.
                    Case 2, 3, 4
                        Print(1, EMSG6 & ",")
                        '*************************************
                        Do While rs.Read()
                            st1 = CStr(rs(0))
                            sql2 = "select tree_nam from todo_tree where tree_key=" & Cheng(st1)
                            cm2.CommandText = sql2
                            rs2 = cm2.ExecuteReader()
                            rs2.Read()
                            If RadioButton1.Checked = True Then
                                Print(1, VbCrLfCheng(CStr(rs2(0))) & ",,")
                            Else
                                Print(1, VbCrLfCheng(CStr(rs2(0))) & ",")
                            End If
                            rs2.Close()
                        Loop
                        rs.Close()
                        ' Ends the tree-name row. rs has been read to the end, so the item query
                        ' is run again for the next header row.
                        PrintLine(1, "")

                        '************************************************************************************
                        sql = "select tree_key,item_code from todo_item where tree_key=" & Cheng(expTK) & " order by tree_key,item_limit,item_sort"
                        cm.CommandText = sql
                        rs = cm.ExecuteReader()
                        Print(1, EMSG7 & ",")
                        Do While rs.Read()
                            sql2 = "select item_nam from todo_item where item_code=" & rs(1)
                            cm2.CommandText = sql2
                            rs2 = cm2.ExecuteReader()
                            rs2.Read()
                            If RadioButton1.Checked = True Then
                                ' Under RadioButton1 the second cell of each item is headed EMSG9.
                                Print(1, VbCrLfCheng(CStr(rs2(0))) & "," & EMSG9 & ",")
                            Else
                                Print(1, VbCrLfCheng(CStr(rs2(0))) & ",")
                            End If
                            rs2.Close()
                        Loop
                        rs.Close()
                        PrintLine(1, "")

                        '******************************************
                        Select Case expT
                            Case 2
                                ' One row per day from expSDay to expEDay inclusive. The record
                                ' for each cell is matched on rec_day equal to DChengI of that
                                ' day.
                                Do While DateDiff(DateInterval.Day, expSDay, expEDay) >= 0
                                    sql = "select tree_key,item_code from todo_item where tree_key=" & Cheng(expTK) & " order by tree_key,item_limit,item_sort"
                                    cm.CommandText = sql
                                    rs = cm.ExecuteReader()
                                    ' FormatDateTime with 2 gives the short date text, which is
                                    ' converted back to a Date in dayT. dayT serves both as the
                                    ' row label and as the input to DChengI.
                                    dayT = FormatDateTime(expSDay, 2)
                                    DateT = DChengI(dayT)
                                    Print(1, dayT & ",")

                                    Do While rs.Read()
                                        st1 = CStr(rs(0))
                                        sql2 = "select close_flg,hy_nam,finish_date from todo_record where item_code=" & rs(1) & " and rec_day=" & DateT & " and tree_key=" & Cheng(st1)
                                        cm2.CommandText = sql2
                                        rs2 = cm2.ExecuteReader()
                                        ' Missing record: RadioButton1 writes NULLM plus an empty
                                        ' hy_nam cell, RadioButton2 writes NULLM, and RadioButton3
                                        ' writes an empty cell. An existing record writes OKM or
                                        ' NULLM from close_flg, hy_nam, or both, following the
                                        ' same choice.
                                        If rs2.Read() = False Then
                                            If RadioButton1.Checked = True Then
                                                Print(1, NULLM & ",,")
                                            Else
                                                If RadioButton2.Checked = True Then
                                                    Print(1, NULLM & ",")
                                                Else
                                                    Print(1, ",")
                                                End If
                                            End If
                                        Else
                                            If rs2(0) = True Then
                                                st2 = OKM
                                            Else
                                                st2 = NULLM
                                            End If
                                            If RadioButton1.Checked = True Then
                                                Print(1, st2 & "," & VbCrLfCheng(CStr(rs2(1))) & ",")
                                            Else
                                                If RadioButton2.Checked = True Then
                                                    Print(1, st2 & ",")
                                                Else
                                                    Print(1, VbCrLfCheng(CStr(rs2(1))) & ",")
                                                End If
                                            End If
                                        End If
                                        rs2.Close()
                                    Loop
                                    rs.Close()
                                    PrintLine(1, "")
                                    ' Moving expSDay forward is the only thing that ends this loop
                                    ' once the date passes expEDay.
                                    expSDay = DateAdd(DateInterval.Day, 1, expSDay)
                                Loop

                            Case 3
                                ' DateDiff by WeekOfYear counts week starts between the two dates,
                                ' so the loop runs while expSDay's week is not after expEDay's.
                                ' DateAdd below steps 7 days, which keeps the weekday.
                                Do While DateDiff(DateInterval.WeekOfYear, expSDay, expEDay) >= 0
                                    sql = "select tree_key,item_code from todo_item where tree_key=" & Cheng(expTK) & " order by tree_key,item_limit,item_sort"
                                    cm.CommandText = sql
                                    rs = cm.ExecuteReader()
                                    ' Weeks start on Sunday, and week 1 is the week holding 1
                                    ' January. For example, if 1 January is a Monday, the
                                    ' following Sunday starts week 2.
                                    DateT = DatePart(DateInterval.WeekOfYear, expSDay, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                                    Print(1, DateT & EMSG14 & ",")

                                    ' rec_day key for the week: the year of TodayDay times 100
                                    ' plus the week number of expSDay. For example, year Y and
                                    ' week 7 give Y*100+7, so the week sits in the last two
                                    ' digits.
                                    DateT = DatePart(DateInterval.Year, TodayDay, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) * 100 + DatePart(DateInterval.WeekOfYear, expSDay, Microsoft.VisualBasic.FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                                    Do While rs.Read()
                                        st1 = CStr(rs(0))
                                        sql2 = "select close_flg,hy_nam,finish_date from todo_record where item_code=" & rs(1) & " and rec_day=" & DateT & " and tree_key=" & Cheng(st1)
                                        cm2.CommandText = sql2
                                        rs2 = cm2.ExecuteReader()
                                        If rs2.Read() = False Then
                                            If RadioButton1.Checked = True Then
                                                Print(1, NULLM & ",,")
                                            Else
                                                If RadioButton2.Checked = True Then
                                                    Print(1, NULLM & ",")
                                                Else
                                                    Print(1, ",")
                                                End If
                                            End If
                                        Else
                                            If rs2(0) = True Then
                                                st2 = OKM
                                            Else
                                                st2 = NULLM
                                            End If
                                            If RadioButton1.Checked = True Then
                                                Print(1, st2 & "," & VbCrLfCheng(CStr(rs2(1))) & ",")
                                            Else
                                                If RadioButton2.Checked = True Then
                                                    Print(1, st2 & ",")
                                                Else
                                                    Print(1, VbCrLfCheng(CStr(rs2(1))) & ",")
                                                End If
                                            End If
                                        End If
                                        rs2.Close()
                                    Loop
                                    rs.Close()
                                    PrintLine(1, "")
                                    ' Steps one week forward; the week number is worked out again
                                    ' on the next pass.
                                    expSDay = DateAdd(DateInterval.WeekOfYear, 1, expSDay)
                                Loop

                            Case 4
                                ' One row per month, running while the month of expSDay is not
                                ' after the month of expEDay, whatever the days of the month.
                                Do While DateDiff(DateInterval.Month, expSDay, expEDay) >= 0
                                    sql = "select tree_key,item_code from todo_item where tree_key=" & Cheng(expTK) & " order by tree_key,item_limit,item_sort"
                                    cm.CommandText = sql
                                    rs = cm.ExecuteReader()
                                    dayT = FormatDateTime(expSDay, 2)
                                    ' Four-digit year followed by a two-digit month, e.g. year Y
                                    ' and March give Y then 03. It is both the rec_day value and
                                    ' the row label in front of EMSG15.
                                    DateT = CStr(dayT.Year) & Format(dayT.Month, "00")
                                    Print(1, DateT & EMSG15 & ",")

                                    Do While rs.Read()
                                        st1 = CStr(rs(0))
                                        sql2 = "select close_flg,hy_nam,finish_date from todo_record where item_code=" & rs(1) & " and rec_day=" & DateT & " and tree_key=" & Cheng(st1)
                                        cm2.CommandText = sql2
                                        rs2 = cm2.ExecuteReader()
                                        If rs2.Read() = False Then
                                            If RadioButton1.Checked = True Then
                                                Print(1, NULLM & ",,")
                                            Else
                                                If RadioButton2.Checked = True Then
                                                    Print(1, NULLM & ",")
                                                Else
                                                    Print(1, ",")
                                                End If
                                            End If
                                        Else
                                            If rs2(0) = True Then
                                                st2 = OKM
                                            Else
                                                st2 = NULLM
                                            End If
                                            If RadioButton1.Checked = True Then
                                                Print(1, st2 & "," & VbCrLfCheng(CStr(rs2(1))) & ",")
                                            Else
                                                If RadioButton2.Checked = True Then
                                                    Print(1, st2 & ",")
                                                Else
                                                    Print(1, VbCrLfCheng(CStr(rs2(1))) & ",")
                                                End If
                                            End If
                                        End If
                                        rs2.Close()
                                    Loop
                                    rs.Close()
                                    PrintLine(1, "")
                                    ' DateAdd by months clamps the day where needed, e.g. the 31st
                                    ' plus one month lands on the last day of a shorter month. The
                                    ' month test above is not affected.
                                    expSDay = DateAdd(DateInterval.Month, 1, expSDay)
                                Loop
                        End Select

                    ' Kind 5 lists, day by day, the items whose etc equals that day's DChengI
                    ' text, with the date and a time in the first two columns. The reader opened
                    ' above is not used here and is closed first.
                    Case 5
                        '累積レポート出力の場合
                        rs.Close()
                        ' Only RadioButton1 adds the EMSG11 finish column.
                        If RadioButton1.Checked = True Then
                            PrintLine(1, EMSG12 & "," & EMSG13 & "," & EMSG6 & "," & EMSG7 & "," & EMSG8 & "," & EMSG9 & "," & EMSG11 & ",")
                        Else
                            PrintLine(1, EMSG12 & "," & EMSG13 & "," & EMSG6 & "," & EMSG7 & "," & EMSG8 & "," & EMSG9 & ",")
                        End If

                        Do While DateDiff(DateInterval.Day, expSDay, expEDay) >= 0
                            dayT = FormatDateTime(expSDay, 2)
                            DateT = DChengI(dayT)
                            ' The etc filter limits each day's list to the items tagged with that
                            ' day.
                            sql = "select tree_key,item_code,item_limit from todo_item where tree_key=" & Cheng(expTK) & " and etc=" & Cheng(DateT) & " order by tree_key,item_limit,item_sort"
                            cm.CommandText = sql
                            rs = cm.ExecuteReader()

                            '出力対象のデータを抽出
                            Do While rs.Read()
                                st1 = CStr(rs(0))
                                sql2 = "select tree_nam,item_nam,close_flg,hy_nam,finish_date from todo_record where item_code=" & rs(1) & " and tree_key=" & Cheng(st1)
                                cm2.CommandText = sql2
                                rs2 = cm2.ExecuteReader()

                                If rs(2) = 0 Then
                                    ST2Temp = ""
                                Else
                                    ST1Temp = rs(2)
                                    ' item_limit is read as hours times 100 plus minutes. For
                                    ' example, 930 gives 930\100 = 9 and the last two characters
                                    ' 30, so 9:30; 1415 gives 14:15.
                                    ST2Temp = CStr(CLng(ST1Temp) \ 100) & ":" & Strings.Right(ST1Temp, 2)
                                End If

                                ' No record: the names come through cm3 and cm4 and the status is
                                ' NULLM. Under RadioButton1 one more empty cell covers the finish
                                ' column.
                                If rs2.Read() = False Then
                                    sql3 = "select tree_nam from todo_tree where tree_key=" & Cheng(st1)
                                    cm3.CommandText = sql3
                                    rs3 = cm3.ExecuteReader()
                                    rs3.Read()

                                    sql4 = "select item_nam from todo_item where item_code=" & rs(1)
                                    cm4.CommandText = sql4
                                    rs4 = cm4.ExecuteReader()
                                    rs4.Read()
                                    If RadioButton1.Checked = True Then
                                        PrintLine(1, dayT & "," & ST2Temp & "," & VbCrLfCheng(CStr(rs3(0))) & "," & VbCrLfCheng(CStr(rs4(0))) & "," & NULLM & ",,,")
                                    Else
                                        PrintLine(1, dayT & "," & ST2Temp & "," & VbCrLfCheng(CStr(rs3(0))) & "," & VbCrLfCheng(CStr(rs4(0))) & "," & NULLM & ",,")
                                    End If
                                    rs3.Close()
                                    rs4.Close()
                                Else
                                    ' Closed records appear only under RadioButton1. Open records
                                    ' appear under both options, and their finish date is written
                                    ' only under RadioButton1.
                                    If rs2(2) = True Then
                                        st2 = OKM
                                        If RadioButton1.Checked = True Then
                                            PrintLine(1, dayT & "," & ST2Temp & "," & VbCrLfCheng(CStr(rs2(0))) & "," & VbCrLfCheng(CStr(rs2(1))) & "," & st2 & "," & VbCrLfCheng(CStr(rs2(3))) & "," & rs2(4) & ",")
                                        End If
                                    Else
                                        st2 = NULLM
                                        If RadioButton1.Checked = True Then
                                            PrintLine(1, dayT & "," & ST2Temp & "," & VbCrLfCheng(CStr(rs2(0))) & "," & VbCrLfCheng(CStr(rs2(1))) & "," & st2 & "," & VbCrLfCheng(CStr(rs2(3))) & "," & rs2(4) & ",")
                                        Else
                                            PrintLine(1, dayT & "," & ST2Temp & "," & VbCrLfCheng(CStr(rs2(0))) & "," & VbCrLfCheng(CStr(rs2(1))) & "," & st2 & "," & VbCrLfCheng(CStr(rs2(3))) & ",")
                                        End If
                                    End If
                                End If
                                rs2.Close()
                            Loop
                            rs.Close()
                            expSDay = DateAdd(DateInterval.Day, 1, expSDay)
                        Loop
                End Select

                MsgBox(EMSG3, MsgBoxStyle.Information, Info)

            Else
                'レポート出力の場合
                If Japan_flg = False Then
                    ' Dates joined to strings below are formatted with the current culture.
                    ' Switching it makes both the finish_date LIKE text and the report lines
                    ' follow CultureS.
                    System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(CultureS)
                End If
                ' Empty_flg stays True only if no day in the range has a completed record. In that
                ' case nothing else is written and EMSG19 becomes the only line.
                Empty_flg = True

                Do While DateDiff(DateInterval.Day, expSDay, expEDay) >= 0
                    dayT = FormatDateTime(expSDay, 2)
                    DateT = DChengI(dayT)

                    '完了件数を取得
                    sql = "select count(*) from todo_record where close_flg=true and finish_date like '%" & dayT & "%'"
                    cm.CommandText = sql
                    rs = cm.ExecuteReader()
                    rs.Read()
                    recCnt = CInt(rs(0))
                    rs.Close()

                    ST1Temp = ""
                    ' Start part of the day's time span: hy_nam of that day's MSG69 record, if one
                    ' exists.
                    sql = "select hy_nam from todo_record where item_nam=" & Cheng(MSG69) & " and rec_day=" & DateT
                    cm.CommandText = sql
                    rs = cm.ExecuteReader()
                    If rs.Read() = True Then
                        ST1Temp = rs(0)
                    End If
                    rs.Close()

                    sql = "select hy_nam from todo_record where item_nam=" & Cheng(MSG70) & " and rec_day=" & DateT
                    cm.CommandText = sql
                    rs = cm.ExecuteReader()
                    ' End part of the span. Today uses the current time as HH:MM, taking the first
                    ' five characters of the TimeOfDay text (09:05:33.1 gives 09:05). A past day
                    ' uses the MSG70 record's hy_nam, or leaves the end empty when there is no
                    ' such record. A past day with neither record gets no span at all.
                    If rs.Read() = False Then
                        If expSDay = Today Then
                            ST1Temp = " " & ST1Temp & "-" & Strings.Left(Now.TimeOfDay.ToString, 5)
                        Else
                            If ST1Temp <> "" Then
                                ST1Temp = " " & ST1Temp & "-"
                            End If
                        End If
                    Else
                        If expSDay = Today Then
                            ST1Temp = " " & ST1Temp & "-" & Strings.Left(Now.TimeOfDay.ToString, 5)
                        Else
                            ST1Temp = " " & ST1Temp & "-" & rs(0)
                        End If
                    End If
                    rs.Close()

                    ' The day heading is written only for days that have completed records.
                    If recCnt > 0 Then
                        PrintLine(1, "")
                        PrintLine(1, dayT & ST1Temp & MSG68)
                        Empty_flg = False
                    End If

                    ' Same filter as the count, sorted by rec_day so that keys of one length come
                    ' together.
                    sql = "select rec_day,item_nam,hy_nam from todo_record where close_flg=true and finish_date like '%" & dayT & "%' order by rec_day"
                    cm.CommandText = sql
                    rs = cm.ExecuteReader()
                    lenOld = 0
                    Do While rs.Read()
                        st1 = CStr(rs(0))
                        st2 = ""
                        ' The key length picks a group heading built from the kind labels set in
                        ' Load. Four characters give kinds 0 and 1, six give kinds 3 and 4, and
                        ' eight give kinds 2 and 5. Any other length gives an empty heading.
                        Select Case st1.Length
                            Case 4
                                st2 = " " & MSG46 & MSG47
                            Case 6
                                st2 = " " & MSG49 & MSG50
                            Case 8
                                st2 = " " & MSG48 & MSG64
                        End Select
                        ' A heading is printed whenever the key is longer than the previous row's.
                        ' For example, lengths 4, 4, 6, 8 print headings before the first, third
                        ' and fourth rows. lenOld starts again at 0 for each day.
                        If st1.Length > lenOld Then
                            PrintLine(1, st2)
                        End If
                        ' Records with an empty item name are skipped. hy_nam follows after a
                        ' comma only when it is not empty.
                        If rs(1) <> "" Then
                            If rs(2) = "" Then
                                PrintLine(1, " " & MSG71 & VbCrLfCheng(CStr(rs(1))))
                            Else
                                PrintLine(1, " " & MSG71 & VbCrLfCheng(CStr(rs(1))) & "," & VbCrLfCheng(CStr(rs(2))))
                            End If
                        End If
                        lenOld = st1.Length
                    Loop
                    rs.Close()
                    expSDay = DateAdd(DateInterval.Day, 1, expSDay)
                Loop

                If Empty_flg = True Then
                    PrintLine(1, EMSG19)
                End If
                ' Sets the thread culture to ja-JP whenever it was switched to CultureS above.
                If Japan_flg = False Then
                    System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("ja-JP")
                End If
            End If

            ' File number 1 is closed before the form closes and the file is handed to
            ' Process.Start.
            FileClose(1)
            Me.Close()

            '出力したテキストファイルを実行
            On Error Resume Next
            ' Opens the written file with the program registered for its extension. On Error
            ' Resume Next lets a failure to start it pass silently, and On Error GoTo 0 ends that.
            Process.Start(fname)
            On Error GoTo 0
        End If

' Target of the folder and file-name checks. The form is not closed on those paths.
SAIGO:
    End Sub

    ''' <summary>
    ''' expSDay changes only when the selected start really moves, so repeated events for the same
    ''' day leave it alone.
    ''' </summary>
    Private Sub MonthCalendar1_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateChanged
        If expSDay <> e.Start Then
            '正月ボタンを押された場合
            If e.Start = DateAdd(DateInterval.Month, 12, expSDay) Or e.Start = DateAdd(DateInterval.Month, -12, expSDay) Then
                MonthCalendar1.SelectionEnd = MonthCalendar1.SelectionStart
            End If
            expSDay = e.Start
        End If
    End Sub
    ''' <summary>
    ''' Same rule for the end calendar and expEDay.
    ''' </summary>
    Private Sub MonthCalendar2_DateChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar2.DateChanged
        If expEDay <> e.Start Then
            '正月ボタンを押された場合
            If e.Start = DateAdd(DateInterval.Month, 12, expEDay) Or e.Start = DateAdd(DateInterval.Month, -12, expEDay) Then
                MonthCalendar2.SelectionEnd = MonthCalendar2.SelectionStart
            End If
            expEDay = e.Start
        End If
    End Sub

    ''' <summary>
    ''' The three handlers keep at most one option checked by clearing the other two. Button1_Click
    ''' tests RadioButton1, then RadioButton2, and treats anything else as RadioButton3.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            RadioButton2.Checked = False
            RadioButton3.Checked = False
        End If
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked = True Then
            RadioButton1.Checked = False
            RadioButton3.Checked = False
        End If
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
            RadioButton1.Checked = False
            RadioButton2.Checked = False
        End If
    End Sub
End Class
