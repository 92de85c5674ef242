' Copies the open Jet database into a new file, swaps that copy in as the working database, prints
' the grid as a scaled image, and opens the OLE DB connections the form works through. file_copy
' reads five tables through cm and rebuilds each one in a freshly created database, one literal
' INSERT per row. f_fefreshcopy_Click runs AP_close, calls file_copy into a timestamped file,
' closes cn, copies the result over File_path, then reconnects through DB_connect. Printing runs
' Tl_print_Click, then Create_bmp, which saves the grid bitmap to Picture_path(), then
' PrintDocument1_PrintPage, which loads that image and scales it onto the page. The three connect
' routines share one failure path: show a message, set erflg3 and close the form.
Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    Private Sub file_copy(Fnam As String)
        Dim wCat                As Object
        Dim wcn                 As New OleDb.OleDbConnection
        Dim wcm                 As New OleDb.OleDbCommand
        Dim x                   As String
        Dim clm1                As String
        Dim clm2                As String
        Dim clm3                As String
        Dim clm4                As String
        Dim clm5                As Date
        Dim clm6                As String
        Dim clm7                As String
        Dim clm8                As String
        Dim sort                As Integer
        Dim sort1               As Integer

        ' An existing file at Fnam is removed first so that Catalog.Create starts with no file at
        ' that path.
        If My.Computer.FileSystem.GetFileInfo(Fnam).Exists = True Then
            My.Computer.FileSystem.GetFileInfo(Fnam).Delete()
        End If

        ' ADOX is late-bound through CreateObject; Engine Type 5 makes Create produce a Jet 4.0
        ' format file.
        wCat = CreateObject("ADOX.Catalog")                              'テーブル作成準備
        wCat.Create("Provider=Microsoft.Jet.OLEDB.4.0;" & _
                    "Data Source=" & Fnam & ";" & _
                            "Jet OLEDB:Engine Type=5;")

        wcn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                               "Data Source=" & Fnam & ";"
        wcn.Open()
        wcm = wcn.CreateCommand()

        ' Rows are read in item_sort order so the renumbering below keeps the existing order.
        sql = "select * from todo_item order by item_sort"
        cm.CommandText = sql
        rs = cm.ExecuteReader

        x = "create table todo_item (item_code integer not null constraint pkey primary key," + _
                    "tree_key varchar,item_nam memo,item_limit integer,item_level integer," + _
                     "etc varchar,item_sort integer)"
        wcm.CommandText = x
        wcm.ExecuteNonQuery()

        ' sort1 renumbers item_sort from 1 in read order, closing gaps: stored sorts 3, 7, 10 are
        ' written as 1, 2, 3.
        sort1 = 0
        Do Until rs.Read = False
            clm1 = rs(1)              'キー
            clm2 = rs(2)               '項目名
            ' Assigning DBNull to a String throws, so a null etc column is turned into an empty
            ' string; columns 1 and 2 must not be null.
            If IsDBNull(rs(5)) Then
                clm6 = ""
            Else
                clm6 = rs(5)
            End If
            sort1 = sort1 + 1
            ' Numeric columns 0, 3 and 4 are concatenated as they are, while text values pass
            ' through text_cheng.Cheng before they go into the SQL.
            x = "insert into todo_item values(" & rs(0) & "," & text_cheng.Cheng(clm1) & "," & text_cheng.Cheng(clm2) & "," & rs(3) & "," & rs(4) & "," & text_cheng.Cheng(clm6) & "," & sort1 & ")"
            wcm.CommandText = x
            wcm.ExecuteNonQuery()
        Loop
        ' Each reader is closed before cm gets its next statement, because an OleDb connection
        ' cannot run another command while a reader is still open on it.
        rs.Close()

        sort = sort1 + 1       '171118
        sql = "update todo_status set status_value=" & sort & " where status_id=19"
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        sql = "select * from todo_record"
        cm.CommandText = sql
        rs = cm.ExecuteReader

        x = "create table todo_record (rec_num integer not null constraint pkey primary key,rec_day integer," + _
                    "tree_key varchar,tree_nam varchar,item_code integer,item_nam memo,close_flg logical,hy_nam memo" + _
                    ",finish_date date,etc varchar)"
        wcm.CommandText = x
        wcm.ExecuteNonQuery()

        ' Columns 2, 3, 5, 7 and 8 must be non-null because they go straight into String and Date
        ' variables; only column 9 becomes an empty string when null.
        Do Until rs.Read = False
            clm1 = rs(2)           'キー
            clm2 = rs(3)           '名前
            clm3 = rs(5)           '項目名
            clm4 = rs(7)           'コメント
            clm5 = rs(8)           '日付
            If IsDBNull(rs(9)) Then
                clm8 = ""
            Else
                clm8 = rs(9)
            End If
            x = "insert into todo_record values(" & rs(0) & "," & rs(1) & "," & text_cheng.Cheng(clm1) & "," & text_cheng.Cheng(clm2) & "," & rs(4) & "," & text_cheng.Cheng(clm3) & "," & rs(6) & "," & text_cheng.Cheng(clm4) & "," & text_cheng.Cheng(clm5) & "," & text_cheng.Cheng(clm8) & ")"
            wcm.CommandText = x
            wcm.ExecuteNonQuery()
        Loop
        rs.Close()

        '------------------------

        sql = "select * from todo_tree"
        cm.CommandText = sql
        rs = cm.ExecuteReader

        ' In this table the primary key is tree_key, not the first column.
        x = "create table todo_tree (tree_code integer,tree1_code integer,tree_key varchar not null constraint pkey primary key," + _
                    "ptree_key varchar,tree_nam varchar,etc varchar)"
        wcm.CommandText = x
        wcm.ExecuteNonQuery()

        Do Until rs.Read = False
            clm1 = rs(2)           'キー
            clm2 = rs(3)           '上位キー
            clm3 = rs(4)           '名前
            If IsDBNull(rs(5)) Then
                clm4 = ""
            Else
                clm4 = rs(5)
            End If
            x = "insert into todo_tree values(" & rs(0) & "," & rs(1) & "," & text_cheng.Cheng(clm1) & "," & text_cheng.Cheng(clm2) & "," & text_cheng.Cheng(clm3) & "," & text_cheng.Cheng(clm4) & ")"
            wcm.CommandText = x
            wcm.ExecuteNonQuery()
        Loop
        rs.Close()

        sql = "select * from todo_fusen"
        cm.CommandText = sql
        rs = cm.ExecuteReader

        x = "create table todo_fusen (fusen_num integer not null constraint pkey primary key," + _
                    "user_nam varchar,tree1_code integer,tree_key varchar,item_code integer," + _
                     "window_top integer,window_left integer,window_hight integer,window_width integer," + _
                      "yuko_flg logical,etc integer)"
        wcm.CommandText = x
        wcm.ExecuteNonQuery()

        ' Only column 10 has a null guard here. It is passed through Cheng even though the new etc
        ' column is declared integer.
        Do Until rs.Read = False
            clm1 = rs(1)
            clm2 = rs(3)
            If IsDBNull(rs(10)) Then
                clm4 = ""
            Else
                clm4 = rs(10)
            End If
            x = "insert into todo_fusen values(" & rs(0) & "," & text_cheng.Cheng(clm1) & "," & rs(2) & "," & text_cheng.Cheng(clm2) & "," & rs(4) & "," & rs(5) & "," & rs(6) & "," & rs(7) & "," & rs(8) & "," & rs(9) & "," & _
                                              text_cheng.Cheng(clm4) & ")"
            wcm.CommandText = x
            wcm.ExecuteNonQuery()
        Loop
        rs.Close()
        '----------------------

        sql = "select * from todo_status"
        cm.CommandText = sql
        rs = cm.ExecuteReader

        x = "create table todo_status (user_nam varchar,status_id integer,status_subid integer," + _
                      "status_value integer,etc varchar)"
        wcm.CommandText = x
        wcm.ExecuteNonQuery()

        Do Until rs.Read = False
            If IsDBNull(rs(0)) Then
                clm1 = ""
            Else
                clm1 = rs(0)           'キー
            End If
            If IsDBNull(rs(4)) Then
                clm3 = ""
            Else
                clm3 = rs(4)           '　コメント
            End If

            x = "insert into todo_status values(" & text_cheng.Cheng(clm1) & "," & rs(1) & "," & rs(2) & "," & rs(3) & "," & _
                                                    text_cheng.Cheng(clm3) & ")"         '170914
            wcm.CommandText = x
            wcm.ExecuteNonQuery()
        Loop
        rs.Close()

        ' Closing wcn releases the new file so the caller can copy it.
        wcn.Close()
    End Sub
    ''' <summary>
    ''' Order matters: AP_close saves state through cm while cn is still open, Timer1 is stopped,
    ''' the copy is made, and only then is cn closed so File_path can be replaced.
    ''' </summary>
    Private Sub f_fefreshcopy_Click(sender As Object, e As EventArgs) Handles f_fefreshcopy.Click   '180102
        Dim FF              As String
        Dim BF              As String
        Dim Nam             As String
        ' Only the name part of File_path is kept, so the backup is named by the timestamp
        ' followed by the original file name.
        FF = My.Computer.FileSystem.GetFileInfo(File_path).Name
        Nam = Temp_Directory_path & "\" & "backupfile"
        ' Year, month, day, hour, minute and second are joined, each padded, so month 1, day 2
        ' at 03:04:05 gives the year followed by "0102030405", then the file name.
        BF = Format(Now, "yyyyMMddHHmmss") & FF
        AP_close()
        start.Timer1.Stop()
        If My.Computer.FileSystem.GetDirectoryInfo(Nam).Exists = False Then
            My.Computer.FileSystem.CreateDirectory(Nam)
        End If

        file_copy(Nam & "\" & BF)
        cn.Close()
        ' When ChkFileName returns 1 the original file is kept and the new copy stays only in the
        ' backup folder.
        If ChkFileName(File_path) = 1 Then
            MsgBox(MSG28, MsgBoxStyle.Exclamation, MSG.Warning)
        Else
            ' The original is deleted and replaced by the rebuilt copy, which carries the
            ' renumbered item_sort values.
            My.Computer.FileSystem.DeleteFile(File_path)                        '180102
            My.Computer.FileSystem.CopyFile(Nam & "\" & BF, File_path, True)
            MsgBox(MSG29 & Temp_Directory_path & "\" & "backup\", MsgBoxStyle.Information, MSG.Info)
        End If
        DB_connect()
        ' If DB_connect failed, the form is already closing, so the timer is not restarted.
        If erflg3 Then Exit Sub
        start.Timer1.Start()
        User_add()
        User_refresh()
    End Sub
    ''' <summary>
    ''' The form size and the width of grid column 4 are saved first and restored after capture.
    ''' Only a Normal window is hidden and resized to 10000 by 100000 pixels; a maximized or
    ''' minimized form is captured at its current size.
    ''' </summary>
    Private Sub Tl_print_Click(sender As Object, e As EventArgs) Handles Tl_print.Click    '171012
        Dim ws As Integer, wh As Integer, wc4 As Integer
        ws = Width()
        wh = Height()
        wc4 = DataGridView1.Columns(4).Width()
        If WindowState = FormWindowState.Normal Then
            Visible = False
            Width = 100 * 100  '170904
            Height = 10 * 10000
        End If

        Create_bmp()
        If WindowState = FormWindowState.Normal Then
            Width = ws
            Height = wh
            DataGridView1.Columns(4).Width() = wc4      '171012
            Visible = True
        End If

        PrintPreviewDialog1.Document = PrintDocument1

        ' With no valid printer the temporary image is deleted and no preview is shown.
        If PrintDocument1.PrinterSettings.IsValid = False Then      '171012sta
            MsgBox(MSG30, MsgBoxStyle.Exclamation, MSG.Warning)
            My.Computer.FileSystem.DeleteFile(Temp_Directory_path & "\imagetmp.png")
            Exit Sub
        End If      '171012fin

        ' Margins are in hundredths of an inch, so 50 gives half an inch on each side.
        PrintDocument1.DefaultPageSettings.Margins = New Printing.Margins(50, 50, 50, 50)
        PrintDocument1.DefaultPageSettings.Landscape = True			' True:横　　印刷
        PrintPreviewDialog1.ShowDialog()

        My.Computer.FileSystem.DeleteFile(Temp_Directory_path & "\imagetmp.png")
    End Sub
    ''' <summary>
    ''' Renders the whole grid control at its current size into a bitmap and saves it to
    ''' Picture_path() for PrintPage to read.
    ''' </summary>
    Private Sub Create_bmp()
        Dim bmp As New Bitmap(DataGridView1.Width, DataGridView1.Height)   '171120

        DataGridView1.DrawToBitmap(bmp, New Rectangle(0, 0, DataGridView1.Width, DataGridView1.Height))

        bmp.Save(Picture_path())    ' 180328
        bmp.Dispose()
    End Sub
    ''' <summary>
    ''' Draws one page: a title line with the selected tree node's full path, then the grid image.
    ''' TreeView1 needs a selected node here.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim img                 As Image
        Dim sw                  As Single, sh As Single, sc As Single
        Dim rect                As RectangleF

        ' Image.FromFile keeps the file locked until Dispose, which must happen before
        ' Tl_print_Click can delete the image.
        img = Image.FromFile(Picture_path())    ' 180328    

        sw = e.MarginBounds.Width / img.Width
        sh = e.MarginBounds.Height / img.Height
        ' The smaller ratio keeps the aspect ratio and fits the image inside the margin box. For
        ' margins 1000 by 700 and an image 2000 by 1000, sw is 0.5 and sh is 0.7, so the image is
        ' drawn at 1000 by 500.
        sc = Math.Min(sw, sh)
        ' The image is placed at a fixed offset of 80, 60, not at the margin origin.
        rect = New RectangleF( _
            80, 60, _
                        img.Width * sc, _
            img.Height * sc)
        e.Graphics.DrawString(MSG.Title & TreeView1.SelectedNode.FullPath, DataGridView1.Font, Brushes.Black, 60, 40)     '171012
        e.Graphics.DrawImage(img, rect)

        img.Dispose()
    End Sub
    ''' <summary>
    ''' Re-selects the current cell by first selecting the cell one row above it, then the cell
    ''' itself. Row 5, column 2 selects (2,4) and then (2,5).
    ''' </summary>
    Private Sub DG_CVC()
        Dim sw As Integer, Sh As Integer
        Dim rownum As Integer       '180516 応急処置 残り少ないメモリからの参照を無効化
        sw = -1
        ' Once set, On Error Resume Next stays in effect for the rest of the routine. If there is
        ' no selected cell, rownum keeps 0 and cell (0,0) is selected.
        On Error Resume Next                                    '180516
        rownum = DataGridView1.SelectedCells(0).RowIndex
        On Error Resume Next                                    '180516
        Sh = DataGridView1.SelectedCells(0).ColumnIndex
        If rownum = 0 Then
            DataGridView1(0, 0).Selected = True
            Exit Sub
        End If

        If rownum > 0 Then
            DataGridView1(Sh, rownum - 1).Selected = True
        End If
        On Error Resume Next                                    '180516
        DataGridView1(Sh, rownum).Selected = True
    End Sub
    ''' <summary>
    ''' Prepares the form for shutdown or a file swap. It re-selects the grid cell, brings the
    ''' window back to Normal (a minimized one first gets opacity 0 so it stays invisible), saves
    ''' status, then updates the status_id 20 rows for this user and for the other users.
    ''' </summary>
    Private Sub AP_close()

        DG_CVC()
        If WindowState = FormWindowState.Minimized Then
            Opacity = 0
            Visible = True
            WindowState = FormWindowState.Normal
        ElseIf WindowState = FormWindowState.Maximized Then
            WindowState = FormWindowState.Normal
        End If
        Status_Save()          '170706
        sql = "update todo_status set etc=0 where status_id=20 and status_subid=0 and user_nam=" & text_cheng.Cheng(User_N)
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "update todo_status set status_value=1 where status_id=20 and status_subid=0 and user_nam<>" & text_cheng.Cheng(User_N)
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "update todo_status set status_value=1,etc=" & text_cheng.Cheng(User_N) & " where status_id=20 and status_subid=2 and user_nam<>" & text_cheng.Cheng(User_N)
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        Dim tday            As Date
        Dim tnow            As TimeSpan

        tday = DateTime.Now
        tnow = tday.TimeOfDay()

        ' W_count counts items named MSG70 and D_count counts today's records for them. Exactly
        ' one item with no record today inserts one, one with one record updates it, and any other
        ' counts change nothing.
        Dim W_count As Integer                  '180110
        sql = "select count(*) from todo_item where item_nam=" & text_cheng.Cheng(MSG70)
        cm.CommandText = sql
        rs = cm.ExecuteReader
        rs.Read()
        W_count = rs(0)         '180110
        rs.Close()

        sql = "select count(*) from todo_record where item_nam=" & text_cheng.Cheng(MSG70) & " and rec_day=" & text_cheng.DChengI(Date.Today.ToShortDateString())
        cm.CommandText = sql
        rs = cm.ExecuteReader

        rs.Read()
        Dim D_count As Integer
        D_count = rs(0)
        rs.Close()
        If W_count = 1 And D_count = 0 Then

            sql = "select * from todo_item where item_nam=" & text_cheng.Cheng(MSG70)
            cm.CommandText = sql
            rs = cm.ExecuteReader

            rs.Read()

            ' rec_num comes from count.CountN(3). hy_nam holds the first five characters of the
            ' time of day, so 09:07:33.1234 becomes "09:07". The write goes through cm2 while rs
            ' is still open on cm.
            sql2 = "insert into todo_record values(" & count.CountN(3) & "," & text_cheng.DChengI(Date.Today.ToShortDateString()) & "," & text_cheng.Cheng(rs(1)) & ",'日次タスク'," & rs(0) & "," & text_cheng.Cheng(MSG70) & ",0," & text_cheng.Cheng(Strings.Left(tnow.ToString, 5)) & "," & text_cheng.Cheng(TodayDay) & ",null)"
            cm2.CommandText = sql2
            cm2.ExecuteNonQuery()
        ElseIf W_count = 1 And D_count = 1 Then                               '180613   登録作業完了ボタンの場合

            sql = "select * from todo_item where item_nam=" & text_cheng.Cheng(MSG70)
            cm.CommandText = sql
            rs = cm.ExecuteReader

            rs.Read()

            ' Updates the existing record for today with the current time and TodayDay.
            sql2 = "update todo_record set hy_nam=" & text_cheng.Cheng(Strings.Left(tnow.ToString, 5)) & ",finish_date=" & text_cheng.Cheng(TodayDay) & " where item_code=" & rs(0) & " and rec_day=" & text_cheng.DChengI(Date.Today.ToShortDateString())
            cm2.CommandText = sql2
            cm2.ExecuteNonQuery()
        End If

        rs.Close()

    End Sub
    ''' <summary>
    ''' Timer1 is stopped before fusen_unload runs.
    ''' </summary>
    Public Sub APT_close()
        start.Timer1.Stop()

        fusen_unload()
    End Sub
    ''' <summary>
    ''' Resets the form-level selection, drag, move and flag fields to empty or zero.
    ''' </summary>
    Public Sub APH_Initialize()
        D_flg = 0
        NodX = Nothing : LItem = Nothing : DGItem = Nothing

        DGCell = Nothing
        DGCellflg = False
        Close_flg = False
        Sort_flg = False
        SelectDay = Nothing
        NowT = 0
        Select_B = 0
        Select_BK = ""
        RemoveF = False
        draggedNode = Nothing
        DGignore_flg = False
        Book_F = False
        TB_push_flg = False
        Move_itemcode = 0
        Move_beforeday = Nothing
        Move_etc = ""
        M_Cheng = 0
        New_todoF = False
        DGCignore_flg = False
        MCBcheng_flg = False
        Select_D = 0                            '170723
        H_wide = 0                               '170904
        Sday = 0
        Rep_flg = False
        Empty_flg = False
        Inverse = 0

    End Sub
    ''' <summary>
    ''' Clears the calendar's bolded dates and calls Bold_test once for each day of SelectDay's
    ''' month, so a 30-day month gives 30 calls.
    ''' </summary>
    Public Sub Bold_alltest()
        Dim mmmday          As Date
        MonthCalendar1.RemoveAllBoldedDates()

        ' The first day of the month is built as a "year.month.1" string and converted to a Date.
        mmmday = SelectDay.Year & "." & SelectDay.Month & ".1"

        MCBcheng_flg = False

        ' The loop ends when adding one day moves mmmday into the next month.
        Do Until SelectDay.Month <> mmmday.Month
            Bold_test(mmmday)
            mmmday = DateAdd("d", 1, mmmday)
        Loop

        ' The calendar is redrawn only when the loop left MCBcheng_flg set.
        If MCBcheng_flg = True Then                       '171114
            MonthCalendar1.UpdateBoldedDates()
            MCBcheng_flg = False
        End If
    End Sub
    ''' <summary>
    ''' Opens cn on File_path and creates cm, cm2, Bcm and Bcm2, all on that single connection. On
    ''' failure erflg3 is set and the form closes, so callers check erflg3 afterward.
    ''' </summary>
    Public Sub DB_connect()         '仮
        On Error GoTo Db_err
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + File_path + ";"     '180319

        cn.Open()
        cm = cn.CreateCommand()
        cm2 = cn.CreateCommand()
        Bcm = cn.CreateCommand()
        Bcm2 = cn.CreateCommand()
        On Error GoTo 0
        Exit Sub
Db_err:
        MsgBox(MSG31, MsgBoxStyle.Exclamation, MSG.Warning)
        erflg3 = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens a second connection, Ccn, to the same File_path, with its own two commands.
    ''' </summary>
    Public Sub CDB_connect()         '仮
        On Error GoTo Db_err
        Ccn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + File_path + ";"     '180319

        Ccn.Open()
        Ccm = Ccn.CreateCommand()
        Ccm2 = Ccn.CreateCommand()
        On Error GoTo 0
        Exit Sub
Db_err:
        MsgBox(MSG31, MsgBoxStyle.Exclamation, MSG.Warning)
        erflg3 = True
        Me.Close()
    End Sub
    Public Sub NDB_connect()         '180309
        On Error GoTo Db_err
        Ncn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + Directory_path + "\TODOchecker.ini;"     '180319

        Ncn.Open()
        Ncm = Ncn.CreateCommand()
        Ncm2 = Ncn.CreateCommand()
        On Error GoTo 0
        Exit Sub
Db_err:
        MsgBox(MSG32, MsgBoxStyle.Exclamation, MSG.Warning)
        erflg3 = True
        Me.Close()
    End Sub

End Class
