' Opens a data file the user picks and seeds it with tutorial content. The click handler takes an
' .omi file from the dialog, File_Open closes what belonged to the old file, connects to the new
' one and reruns form startup, and First_Check then makes sure the path is registered in a shared
' status table, offering to add it. The shared flag erflg3 is checked after each connect to decide
' whether to stop, and a failed open restarts the whole application. Create_Tutorial fills two
' parallel 46-entry string arrays in Japanese or English, inserts them as items and records under
' three nodes, and then sets three status values. First_Check reads File_path, so it must run
' after File_Open has set it.
Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the dialog and opens the chosen file, then either restarts the application if the open
    ''' failed or goes on to the registration check; cancelling leaves the current file untouched.
    ''' </summary>
    Private Sub f_open_Click(eventSender As Object, eventArgs As EventArgs) Handles f_open.Click
        Dim ans As System.Windows.Forms.DialogResult

        OpenFileDialog1.Title = MSG.Openfile
        OpenFileDialog1.Filter = "OMI | *.omi"
        ' Clearing the name stops an earlier selection from being preselected when the dialog
        ' opens again.
        OpenFileDialog1.FileName = ""
        ans = OpenFileDialog1.ShowDialog
        ' Only Cancel aborts; any other result goes on with FileName.
        If ans = System.Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' チェック処理
        New_File_Path = OpenFileDialog1.FileName
        ' erflg3 is tested straight after File_Open, which returns before touching the form when
        ' the connect has set the flag.
        Call File_Open(New_File_Path)
        If erflg3 = True Then
            ' By the time the flag is set, File_Open has already closed the previous file's
            ' handles and its cn connection, so the application restarts instead of carrying on
            ' with them closed.
            System.Windows.Forms.Application.Restart()
        Else
            Call First_Check()
        End If
    End Sub
    ''' <summary>
    ''' Offers an optional action when Dac_flg is False, then looks up File_path in all_todo_status
    ''' under status_id 100 and status_subid 1 on the NDB_connect connection. If the path is
    ''' missing, it asks whether to register it and then rebuilds both path menus. Ncn is closed on
    ''' every path after a successful connect.
    ''' </summary>
    Private Sub First_Check()

        Dim i As Integer
        ' The empty Then branch means the prompt appears only when Dac_flg is False; a Yes reuses
        ' the kanri form's Button4 handler with placeholder arguments.
        If Dac_flg = True Then
        Else
            i = MsgBox(MSG.MSG17, MsgBoxStyle.YesNo, MSG.Yesno)
            If i = MsgBoxResult.Yes Then
                kanri.Button4_Click("", System.EventArgs.Empty)
            End If
        End If

        ' If NDB_connect sets erflg3 the method leaves before querying, and Ncn is not closed
        ' here.
        Call NDB_connect()
        If erflg3 = True Then Exit Sub

        ' Counts rows whose etc column equals the current path; Cheng supplies the path in the
        ' form the SQL text needs.
        Nsql = "select count(*) from all_todo_status where status_id=100 and status_subid=1 and etc=" + Cheng(File_path)
        Ncm.CommandText = Nsql
        Nrs = Ncm.ExecuteReader
        Nrs.Read()

        ' A count of one or more means the path is already registered, so only the reader and the
        ' connection need releasing.
        If Nrs(0) > 0 Then
            Nrs.Close()
            Ncn.Close()

        Else
            ' The reader is closed before the same command object runs the insert and the reselect
            ' on Ncn.
            Nrs.Close()
            i = MsgBox(MSG.MSG18, MsgBoxStyle.YesNo, MSG.Yesno)
            If i = MsgBoxResult.Yes Then
                ' The new row uses the same 100/1 key the count used, with 0 in the third column
                ' and the path as etc, so the next check on this file finds it.
                Nsql = "insert into all_todo_status values(100,1,0," + Cheng(File_path) + ")"
                Ncm.CommandText = Nsql
                Ncm.ExecuteNonQuery()

                ' Both menus are cleared and rebuilt from every registered row, including the one
                ' just added; a path stored twice would appear twice.
                Nsql = "select etc from all_todo_status where status_id=100 and status_subid=1"
                Ncm.CommandText = Nsql
                Nrs = Ncm.ExecuteReader
                b_select.DropDownItems.Clear()
                b_dell.DropDownItems.Clear()
                ' Read returns a Boolean, and comparing it with Nothing compares it with False, so
                ' the loop runs once per row and stops when the rows run out.
                Do Until Nrs.Read = Nothing
                    b_select.DropDownItems.Add(Nrs(0))
                    b_dell.DropDownItems.Add(Nrs(0))
                Loop
                Nrs.Close()
            End If
            ' Closed whether or not the user chose to register the path.
            Ncn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Releases state tied to the old file, switches File_path and the cn connection to the new
    ''' file, and only if the connect succeeds updates the caption and reruns both startup routines.
    ''' The parameter shadows the field of the same name.
    ''' </summary>
    Private Sub File_Open(New_File_Path As String)


        Call AP_close()
        Call APT_close()
        Call APH_Initialize()
        ' File_path keeps the new value even if the connect below fails, and First_Check later
        ' compares against it.
        File_path = New_File_Path
        ' The old connection is closed before reconnecting so cn is not left open on the previous
        ' file.
        cn.Close()
        Call DB_connect()

        ' On failure the caption and form stay as they were, and the caller restarts the
        ' application.
        If erflg3 = True Then Exit Sub

        Me.Text = MSG.Title + " - " + File_path
        ' Form_Start runs before Form_Start2, and both run only after the new connection is open.
        Call Form_Start()
        Form_Start2()

    End Sub
    ''' <summary>
    ''' Inserts the tutorial entries through cm into the current file. For each index n, ST1(n)
    ''' becomes an item's title and ST2(n) its record text; entries with an empty ST1 carry a
    ''' heading or prompt in ST2. Each entry gets id n+3, so the ids run from 3 to 48.
    ''' </summary>
    Private Sub Create_Tutorial()
        Dim i, k As Integer
        ' Declaring ST1(45) gives indexes 0 to 45, which is 46 entries and matches the combined
        ' range of the three loops below.
        Dim ST1(45), ST2(45) As String

        TodayDay = Today

        ' Japan_flg picks the language. Both branches must fill the same 46 indexes in the same
        ' order, because the loops assign each index to a node by its position.
        If Japan_flg = True Then
            ST1(0) = ""
            ST1(1) = "1.動き回る付箋紙"
            ST1(2) = "2.Drag&Dropによる簡単入力"
            ST1(3) = "3.作業漏れ防止の期限切れタスク通知"
            ST1(4) = "4.テレワーク時のコミュニケーション"
            ST1(5) = "5.チュートリアル"
            ST1(6) = ""
            ST1(7) = "今日の予定を追加してみよう。"
            ST1(8) = "マークを設定してみよう。"
            ST1(9) = "時間を設定してみよう。"
            ST1(10) = "付箋として貼り付けてみよう。"
            ST1(11) = "付箋を半透明にしてみよう。"
            ST1(12) = "作業が完了したら「済」にしてみよう。"
            ST1(13) = "「済表示」ボタンで完了した作業を確認してみよう。"
            ST1(14) = "「済表示」ボタンで完了した作業を非表示に戻してみよう。"
            ST1(15) = "付箋から予定を追加してみよう。"
            ST1(16) = "付箋から作業を完了してみよう。"
            ST1(17) = ""
            ST1(18) = ""
            ST1(19) = "今日の予定を印刷してみよう。"
            ST1(20) = "レポートを表示してみよう。"
            ST1(21) = "最後に初期化しよう。"
            ST1(22) = ""
            ST1(23) = ""
            ST1(24) = "TODOを追加してみよう。"
            ST1(25) = "フォルダを登録してみよう。"
            ST1(26) = "フォルダを起動してみよう。"
            ST1(27) = "ファイルを登録してみよう。"
            ST1(28) = "ファイルを起動してみよう。"
            ST1(29) = "メーラーを起動してみよう。"
            ST1(30) = "URLを起動してみよう。"
            ST1(31) = "過去日の期限を設定してみよう。"
            ST1(32) = "アプリケーションを起動しなおしてみよう。"
            ST1(33) = "付箋からURLを起動してみよう。"
            ST1(34) = "TODOを今日の予定にしてみよう。"
            ST1(35) = ""
            ST1(36) = ""
            ST1(37) = "週次タスクを追加してみよう。"
            ST1(38) = "過去の曜日を期限に設定してみよう。"
            ST1(39) = "アプリケーションを起動しなおしてみよう。"
            ST1(40) = "付箋を整列移動してみよう。"
            ST1(41) = "付箋を左に移動してみよう。"
            ST1(42) = "付箋を自動整列してみよう。"
            ST1(43) = "追加した作業を完了してみよう。"
            ST1(44) = "次の週の作業予定を見てみよう。"
            ST1(45) = ""

            ' ST2(1) to ST2(5) are video links that pair with the numbered titles in ST1(1) to
            ' ST1(5).
            ST2(0) = "チュートリアルを始める前に、各１分程度の動画をご覧ください。下の動画を選択して、「起動」ボタンで動画を再生します。"
            ST2(1) = "https://youtu.be/CUFANfDEU-s"
            ST2(2) = "https://youtu.be/WxcVakqIDJc"
            ST2(3) = "https://youtu.be/Pr5He2J0XUk"
            ST2(4) = "https://youtu.be/s_j-R66fsLI"
            ST2(5) = "https://youtu.be/AMhDW93hhhg"
            ST2(6) = "STEP1 予定の登録 以下の作業を順番に実施してください。実施したあとに「実施」欄にチェックしてください。"
            ST2(7) = "「追加」ボタンより作業を追加します。Shift+Enterで改行できます。"
            ST2(8) = "追加した作業の「マーク」セルをクリックした後にドラッグして、マークアイコンにドロップします。"
            ST2(9) = "追加した作業の「時間」セルをクリックした後にドラッグして、左下のカレンダーにドロップします。次に「時間」セルをダブルクリックして、分を指定します。"
            ST2(10) = "追加した作業を「付箋」ボタンで、付箋紙として貼り付けます。"
            ST2(11) = "付箋の上で、マウスのホイールを回して、付箋を半透明にします。"
            ST2(12) = "追加した作業の「実施」欄をチェックします。"
            ST2(13) = "「済表示」ボタンより完了作業を確認します。"
            ST2(14) = "「済表示」ボタンより完了作業を非表示に戻します。"
            ST2(15) = "タスクトレイアイコンを右クリックし、「付箋の新規作成」より新しく予定の付箋を貼り付けます。"
            ST2(16) = "貼り付けた付箋の「済」で作業を完了させます。"
            ST2(17) = "NEXT STEP2 次にTODOを見てみます。タスク種別より「TODO」を選択します。"
            ST2(18) = "STEP4 実施記録の確認"
            ST2(19) = "「印刷」ボタンを押して、今日の予定を印刷します。"
            ST2(20) = "「レポート」ボタンを押して、今日を選択して、レポートを表示してみてください。"
            ST2(21) = "「ファイル」メニューから「データファイル初期化」を選択します。"
            ST2(22) = "ここまでで完了です。お疲れさまでした。"

            ST2(23) = "STEP2 TODOの登録"
            ST2(24) = "「追加」ボタンよりTODOを追加します。"
            ST2(25) = "フォルダをドラッグして、追加したTODOにドロップします。フォルダへのパスが記録欄に記載されます。"
            ST2(26) = "追加したTODOを選択し、「起動」ボタンでエクスプローラーを起動します。"
            ST2(27) = "ファイルをドラッグして、追加したTODOにドロップします。ファイルへのパスが記録欄に記載されます。"
            ST2(28) = "追加したTODOを選択し、「起動」ボタンでファイルを起動します。"
            ST2(29) = "TODOの記録欄にメールアドレスを記載し、「起動」ボタンでメーラーを起動します。"
            ST2(30) = "TODOの記録欄にURLを記載し、「起動」ボタンでブラウザを起動します。"
            ST2(31) = "追加した作業の「期限」セルをドラッグして、左下のカレンダーにドロップします。"
            ST2(32) = "先ほど追加したTODOが付箋で通知されます。"
            ST2(33) = "付箋の「起」ボタンでホームページを起動します。"
            ST2(34) = "先ほど追加したTODOを「今日の予定へ」ボタンで今日の予定にします。"
            ST2(35) = "NEXT STEP3 週報をみてみます。タスク種別より「週報」を選択します。"
            ST2(36) = "STEP3 定期タスクの登録"
            ST2(37) = "「追加」ボタンより週次タスクを追加します。"
            ST2(38) = "追加した作業の「期限」セルをドラッグして、左下のカレンダーにドロップします。"
            ST2(39) = "先ほど追加した週次タスクが付箋で通知されます。"
            ST2(40) = "「左下」ボタンで付箋を左下から整列させます。「右上」ボタンで付箋を右上から整列に戻します。"
            ST2(41) = "付箋のタイトルをダブルクリックします。"
            ST2(42) = "スケジュール付箋を「済」で作業を完了させます。"
            ST2(43) = "付箋の「済」で作業を完了させます。"
            ST2(44) = "カレンダーで、翌週の日付を選択してください。未完了に戻ります。カレンダーの「今日へ」ボタンで戻ります。"
            ST2(45) = "NEXT STEP4 実施記録をみてみます。タスク種別より「予定帳」を選択します。"
        Else
            ST1(0) = ""
            ST1(1) = "1.Sticky notes move"
            ST1(2) = "2.Drag&Drop"
            ST1(3) = "3.Expired tasks"
            ST1(4) = "4.Work from home"
            ST1(5) = "5.tutorial"
            ST1(6) = ""
            ST1(7) = "Let's add todays Plan."
            ST1(8) = "Let's set the mark."
            ST1(9) = "Let's set the time."
            ST1(10) = "Let's stick as a Sticky-notes."
            ST1(11) = "Let's make the Sticky-notes translucent."
            ST1(12) = "Let's make work [done]."
            ST1(13) = "Let's check the completed work by the Done button."
            ST1(14) = "Let's hide the completed work with Done button."
            ST1(15) = "Let's add a Plan from Sticky-notes."
            ST1(16) = "Let's complete the work from the Sticky-notes."
            ST1(17) = ""
            ST1(18) = ""
            ST1(19) = "Let's print the today's schedule."
            ST1(20) = "Let's display the report."
            ST1(21) = "Finally, Let's initialize."
            ST1(22) = ""
            ST1(23) = ""
            ST1(24) = "Let's add TODO."
            ST1(25) = "Let's register a folder."
            ST1(26) = "Let's start explorer."
            ST1(27) = "Let's register a file."
            ST1(28) = "Let's start file."
            ST1(29) = "Let's start the mailer."
            ST1(30) = "Let's start the homepage."
            ST1(31) = "Let's set a Due-date in the past."
            ST1(32) = "Let's restart the application."
            ST1(33) = "Let's start the homepage from Sticky-notes."
            ST1(34) = "Let's change TODO to today's plan."
            ST1(35) = ""
            ST1(36) = ""
            ST1(37) = "Let's add weekly task."
            ST1(38) = "Let's set the current day of week as the Due-date."
            ST1(39) = "Let's restart the application."
            ST1(40) = "Let's move Sticky-notes."
            ST1(41) = "Let's move the Sticky-notes to the left."
            ST1(42) = "Let's arrange Sticky-notes on the right."
            ST1(43) = "Let's make work [done]."
            ST1(44) = "Let's see the work schedule for the next week."
            ST1(45) = ""

            ST2(0) = "Before starting the tutorial, please watch the video for about 1 minute each.Select the introductory video below and click the [Start] button to play the video. "
            ST2(1) = "https://youtu.be/CUFANfDEU-s"
            ST2(2) = "https://youtu.be/WxcVakqIDJc"
            ST2(3) = "https://youtu.be/Pr5He2J0XUk"
            ST2(4) = "https://youtu.be/s_j-R66fsLI"
            ST2(5) = "https://youtu.be/AMhDW93hhhg"
            ST2(6) = "STEP1 Event registration. Please do the following work in order. Please check the check-cell."
            ST2(7) = "Prease press [Add] button.You can start a new line with Shift + Enter."
            ST2(8) = "After clicking the mark-cell of the work you added, Let's drag it and drop it on the mark icon."
            ST2(9) = "After clicking the time-cell of the work you added, Let's drag it and drop it on the calendar. Next,by double clicking the time-cell, specify the minute."
            ST2(10) = "Let's paste the added work as a Sticky-notes by the [Stick] button."
            ST2(11) = "Please turn the mouse wheel on the Sticky-notes."
            ST2(12) = "Let's check the check-cell of the added work."
            ST2(13) = "Prease press the [Done] button."
            ST2(14) = "Prease press the [Done] button once again."
            ST2(15) = "Let's right-click on the task tray icon and select [New Sticky-notes]."
            ST2(16) = "Please press the [X] button on the Sticky-notes."
            ST2(17) = "NEXT STEP2. Please look at TODO. Let's select [TODO] from task."
            ST2(18) = "STEP4 Check the record."
            ST2(19) = "Please press the [Print] button to print today's schedule."
            ST2(20) = "Please press the [Report] button, select the today, and display the report."
            ST2(21) = "From the [File] menu, select [Initialize]."
            ST2(22) = "Congratulations."

            ST2(23) = "STEP2 TODO registration."
            ST2(24) = "Let's prease press [Add] button."
            ST2(25) = "Drag the folder and drop it on the added TODO. The path to the folder will be listed in the record field."
            ST2(26) = "Select the added TODO and start Explorer with the [Start] button."
            ST2(27) = "Drag the file and drop it on the added TODO. The path to the file will be listed in the record field."
            ST2(28) = "Select the added TODO and start File with the [Start] button."
            ST2(29) = "Let's write e-mail address in the record-cell and start the mailer with [Start] button."
            ST2(30) = "Let's write the URL in the record-cell and start the homepage with [Start] button."
            ST2(31) = "Let's drag the Due-date-cell and drop it on the calendar."
            ST2(32) = "TODO will be notified by Sticky-notes."
            ST2(33) = "Please press the [S] button on the Sticky-notes."
            ST2(34) = "Please press the [Todays Plan] button."
            ST2(35) = "NEXT STEP3. Please look at Weekly. Let's select [Weekly] from task."
            ST2(36) = "STEP3 Create a recurring task."
            ST2(37) = "Prease press [Add] button."
            ST2(38) = "Let's drag the Due-date-cell and drop it on the calendar."
            ST2(39) = "Weekly task will be notified by Sticky-notes."
            ST2(40) = "Prease press [DL] button. and Please press [UR] button."
            ST2(41) = "Please double-click the title of the Sticky-notes."
            ST2(42) = "Please press the [X] button on the schdule Sticky-notes."
            ST2(43) = "Please press the [X] button on the Sticky-notes."
            ST2(44) = "Please select the date of the next week in the calendar. It returns to incomplete.Please press the [Today] button on the calendar."
            ST2(45) = "NEXT STEP4. Please look at Plan. Let's select [Plan] from task."


        End If

        ' DChengI turns today's short date string into the integer key stored by the node5
        ' inserts.
        i = DChengI(Today.ToShortDateString)

        ' Ids 3 to 25 take indexes 0 to 22 (k-3) for node5; for example, k=3 stores ST1(0)/ST2(0)
        ' and k=25 stores ST1(22)/ST2(22). k is written as the item id and the record's first
        ' column, and again in the last item column and the fifth record column.
        For k = 3 To 25 Step 1
            TempS = ST1(k - 3)

            sql = "insert into todo_item values(" + CStr(k) + ",'node5'," + Cheng(TempS) + ",0,0," + CStr(i) + "," + CStr(k) + ")"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            TempS = ST1(k - 3)
            TempS2 = ST2(k - 3)

            ' The record repeats the item title and adds the ST2 text; TodayDay goes through Cheng
            ' and the final column is null.
            sql = "insert into todo_record values(" + CStr(k) + "," + CStr(i) + ",'node5'," + Cheng(MSG.MSG64) + "," + CStr(k) + "," + Cheng(TempS) + ",0," + Cheng(TempS2) + "," + Cheng(TodayDay) + ",null)"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

        Next k

        ' Ids 26 to 38 take indexes 23 to 35 under node1. These records hold the fixed value 2222
        ' where node5 used today's date key, and their items store null in that place.
        For k = 26 To 38 Step 1
            TempS = ST1(k - 3)

            sql = "insert into todo_item values(" + CStr(k) + ",'node1'," + Cheng(TempS) + ",0,0,null," + CStr(k) + ")"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            TempS = ST1(k - 3)
            TempS2 = ST2(k - 3)

            sql = "insert into todo_record values(" + CStr(k) + ",2222,'node1'," + Cheng(MSG.MSG47) + "," + CStr(k) + "," + Cheng(TempS) + ",0," + Cheng(TempS2) + "," + Cheng(TodayDay) + ",null)"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
        Next k

        ' The key is the year times 100 plus the DatePart week number, so week 7 gives the year
        ' times 100 plus 7; since the week is at most 53, it always occupies the last two digits.
        i = DatePart("yyyy", TodayDay) * 100 + DatePart("ww", TodayDay)

        ' Ids 39 to 48 take indexes 36 to 45 under node3 with the week key; 48-3 is 45, the last
        ' array index, so a higher upper bound would run past the arrays.
        For k = 39 To 48 Step 1
            TempS = ST1(k - 3)

            sql = "insert into todo_item values(" + CStr(k) + ",'node3'," + Cheng(TempS) + ",0,0,null," + CStr(k) + ")"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            TempS = ST1(k - 3)
            TempS2 = ST2(k - 3)

            sql = "insert into todo_record values(" + CStr(k) + "," + CStr(i) + ",'node3'," + Cheng(MSG.MSG49) + "," + CStr(k) + "," + Cheng(TempS) + ",0," + Cheng(TempS2) + "," + Cheng(TodayDay) + ",null)"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
        Next k

        ' The three updates set status_value to 51 for status ids 16, 17 and 19 of user 'all' with
        ' subid 0, and only change rows that already exist.
        sql = "update todo_status set status_value=51 where user_nam='all' and status_id=16 and status_subid=0"
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        sql = "update todo_status set status_value=51 where user_nam='all' and status_id=17 and status_subid=0"
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        sql = "update todo_status set status_value=51 where user_nam='all' and status_id=19 and status_subid=0"
        cm.CommandText = sql
        cm.ExecuteNonQuery()


    End Sub
End Class
