Imports System.IO
Imports System.IO.Compression
Imports Windows.Services.Store
Imports Microsoft.VisualBasic.FileIO

Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    Private Sub Status_Load()
        ' Any runtime error jumps to L0, which selects the first root node instead. Such errors
        ' include fewer rows than Read calls, a value that cannot convert, or a node key missing
        ' from the tree.
        On Error GoTo L0
        Dim i As Integer
        '-- ステータス関連　準備 --
        'ステータスを読込みオブジェクトに適用
        If Start_F Then
            ' Rows with status_id 10 come back sorted by status_subid. Adding or removing one
            ' stored row shifts every setting read after it onto the wrong control.
            sql = "select status_value from todo_status where user_nam=" & Cheng(User_N) &
            " and status_id=10 order by status_subid"
            cm.CommandText = sql
            rs = cm.ExecuteReader()
            ' The title text color row is read only to advance the reader. Its value is not
            ' applied here.
            rs.Read() 'タイトル文字色
            rs.Read() '背景色
            ' Values are OLE color integers, turned into Color by ColorTranslator.FromOle. The raw
            ' background value is also kept in B_color.
            B_color = rs(0)
            TreeView1.BackColor = ColorTranslator.FromOle(rs(0))
            DataGridView1.BackgroundColor = ColorTranslator.FromOle(rs(0))
            DataGridView1.DefaultCellStyle.BackColor = ColorTranslator.FromOle(rs(0))
            MonthCalendar1.BackColor = ColorTranslator.FromOle(rs(0))
            ListView1.BackColor = ColorTranslator.FromOle(rs(0))
            rs.Read() 'メニュー文字色
            F_color = rs(0)
            TreeView1.ForeColor = ColorTranslator.FromOle(rs(0))
            DataGridView1.ForeColor = ColorTranslator.FromOle(rs(0))
            MonthCalendar1.ForeColor = ColorTranslator.FromOle(rs(0))
            ListView1.ForeColor = ColorTranslator.FromOle(rs(0))
            rs.Read() '画面サイズY
            ' When Book_F is True the current size is kept, but the row is still read so later
            ' settings stay aligned.
            If Book_F = False Then
                Me.Height = rs(0)
            End If
            rs.Read() '画面サイズX
            If Book_F = False Then
                Me.Width = rs(0)
            End If
            rs.Read() 'ステータスバー高さ
            H_wide = rs(0)
            rs.Read() 'ノード完了処理フラグ
            Close_flg = rs(0)
            ' Sets the checkbox from the flag. The nested If means the box changes only when the
            ' value compares as True or False.
            If Close_flg = True Then
                Tl_cflg.Checked = True
            Else
                If Close_flg = False Then
                    Tl_cflg.Checked = False
                End If
            End If
            rs.Read() 'リスト表示フラグ
            Sort_flg = rs(0)
            ' Same pattern for the list display flag and the Tl_sort menu item.
            If Sort_flg = True Then
                Tl_sort.Checked = True
            Else
                If Sort_flg = False Then
                    Tl_sort.Checked = False
                End If
            End If
            rs.Read() 'ヘルプflg
            ' Help_flg keeps its current value when Book_F is True. The row is consumed either
            ' way.
            If Book_F = False Then
                Help_flg = rs(0)
            End If
            rs.Read() '枠の色
            ' The frame color goes to the status strips and labels of this form and of the export,
            ' kanri and var forms. Those forms therefore pick it up before they are shown.
            TB_color = rs(0)
            StatusStrip1.BackColor = ColorTranslator.FromOle(rs(0))
            StatusStrip2.BackColor = ColorTranslator.FromOle(rs(0))
            StatusStrip3.BackColor = ColorTranslator.FromOle(rs(0))
            StatusStrip4.BackColor = ColorTranslator.FromOle(rs(0))
            StatusStrip5.BackColor = ColorTranslator.FromOle(rs(0))
            StatusStrip6.BackColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel1.BackColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel2.BackColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel3.BackColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel4.BackColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel5.BackColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel6.BackColor = ColorTranslator.FromOle(rs(0))
            MonthCalendar1.TitleBackColor = ColorTranslator.FromOle(rs(0))
            'export
            export.StatusStrip1.BackColor = ColorTranslator.FromOle(rs(0))
            export.StatusStrip2.BackColor = ColorTranslator.FromOle(rs(0))
            export.ToolStripStatusLabel1.BackColor = ColorTranslator.FromOle(rs(0))
            export.ToolStripStatusLabel2.BackColor = ColorTranslator.FromOle(rs(0))
            export.MonthCalendar1.TitleBackColor = ColorTranslator.FromOle(rs(0))
            export.MonthCalendar2.TitleBackColor = ColorTranslator.FromOle(rs(0))
            kanri.StatusStrip1.BackColor = ColorTranslator.FromOle(rs(0))
            kanri.StatusStrip2.BackColor = ColorTranslator.FromOle(rs(0))
            kanri.StatusStrip3.BackColor = ColorTranslator.FromOle(rs(0))
            kanri.StatusStrip4.BackColor = ColorTranslator.FromOle(rs(0))
            kanri.StatusStrip5.BackColor = ColorTranslator.FromOle(rs(0))
            kanri.ToolStripStatusLabel1.BackColor = ColorTranslator.FromOle(rs(0))
            kanri.ToolStripStatusLabel2.BackColor = ColorTranslator.FromOle(rs(0))
            kanri.ToolStripStatusLabel3.BackColor = ColorTranslator.FromOle(rs(0))
            kanri.ToolStripStatusLabel4.BackColor = ColorTranslator.FromOle(rs(0))
            kanri.ToolStripStatusLabel5.BackColor = ColorTranslator.FromOle(rs(0))
            var.StatusStrip1.BackColor = ColorTranslator.FromOle(rs(0))
            var.StatusStrip2.BackColor = ColorTranslator.FromOle(rs(0))
            var.StatusStrip3.BackColor = ColorTranslator.FromOle(rs(0))
            var.ToolStripStatusLabel1.BackColor = ColorTranslator.FromOle(rs(0))
            var.ToolStripStatusLabel2.BackColor = ColorTranslator.FromOle(rs(0))
            var.ToolStripStatusLabel3.BackColor = ColorTranslator.FromOle(rs(0))
            rs.Read()
            ' TB_color is overwritten here. From this point it holds the status bar text color,
            ' not the frame color read above.
            TB_color = rs(0) 'ｽﾃｰﾀｽバー文字色
            ToolStripStatusLabel1.ForeColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel2.ForeColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel3.ForeColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel4.ForeColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel5.ForeColor = ColorTranslator.FromOle(rs(0))
            ToolStripStatusLabel6.ForeColor = ColorTranslator.FromOle(rs(0))
            MonthCalendar1.TitleForeColor = ColorTranslator.FromOle(rs(0))
            'export
            export.ToolStripStatusLabel1.ForeColor = ColorTranslator.FromOle(rs(0))
            export.ToolStripStatusLabel2.ForeColor = ColorTranslator.FromOle(rs(0))
            export.MonthCalendar1.TitleForeColor = ColorTranslator.FromOle(rs(0))
            export.MonthCalendar2.TitleForeColor = ColorTranslator.FromOle(rs(0))
            kanri.ToolStripStatusLabel1.ForeColor = ColorTranslator.FromOle(rs(0))
            kanri.ToolStripStatusLabel2.ForeColor = ColorTranslator.FromOle(rs(0))
            kanri.ToolStripStatusLabel3.ForeColor = ColorTranslator.FromOle(rs(0))
            kanri.ToolStripStatusLabel4.ForeColor = ColorTranslator.FromOle(rs(0))
            kanri.ToolStripStatusLabel5.ForeColor = ColorTranslator.FromOle(rs(0))
            var.ToolStripStatusLabel1.ForeColor = ColorTranslator.FromOle(rs(0))
            var.ToolStripStatusLabel2.ForeColor = ColorTranslator.FromOle(rs(0))
            var.ToolStripStatusLabel3.ForeColor = ColorTranslator.FromOle(rs(0))
            rs.Read()
            ' Limit_color is for overdue items and SLimit_color for items close to their deadline,
            ' per the row comments. Both stay as OLE integers here.
            Limit_color = rs(0) '期限越え色
            rs.Read()
            SLimit_color = rs(0) '期限近い色
            rs.Read()
            Start_sflg = rs(0) '起動する flg
            rs.Read() 'タイトル表示位置Y
            If Book_F = False Then
                Me.Top = rs(0)
            End If
            rs.Read() 'タイトル表示位置X
            If Book_F = False Then
                Me.Left = rs(0)
            End If
            ' The title width row is read only to advance the reader. Its value is not applied.
            rs.Read()
            'タイトル表示位置W
            rs.Read()
            Finish_mflg = rs(0)
            rs.Read()
            ' The splitter distance must fall inside SplitContainer1's allowed range. An
            ' out-of-range value raises an error and sends control to L0, skipping all remaining
            ' settings.
            SplitContainer1.SplitterDistance = rs(0) 'SPLITTERの位置
            rs.Read()
            Fusen_Dheight = rs(0) '付箋の高さ
            rs.Read()
            Fusen_Dwidth = rs(0) '付箋の幅
            rs.Read()
            Font_Size = rs(0) 'フォントサイズ
            ' Japan_flg still holds its value from before this load. It picks the font family for
            ' columns 4 and 5, their headers and the tree, sized by Font_Size.
            If Japan_flg = True Then
                DataGridView1.Columns(4).DefaultCellStyle.Font = New Font("Yu Gothic UI", Font_Size)
                DataGridView1.Columns(5).DefaultCellStyle.Font = New Font("Yu Gothic UI", Font_Size)
                DataGridView1.Columns(4).HeaderCell.Style.Font = New Font("Yu Gothic UI", Font_Size)
                DataGridView1.Columns(5).HeaderCell.Style.Font = New Font("Yu Gothic UI", Font_Size)
                TreeView1.Font = New Font("Yu Gothic UI", Font_Size)
            Else
                DataGridView1.Columns(4).DefaultCellStyle.Font = New Font("Arial", Font_Size)
                DataGridView1.Columns(5).DefaultCellStyle.Font = New Font("Arial", Font_Size)
                DataGridView1.Columns(4).HeaderCell.Style.Font = New Font("Arial", Font_Size)
                DataGridView1.Columns(5).HeaderCell.Style.Font = New Font("Arial", Font_Size)
                TreeView1.Font = New Font("Arial", Font_Size)
            End If
            rs.Read()
            Lang_Auto = rs(0) '言語自動 flg
            rs.Read()
            ' When Lang_Auto is True the stored language row is read but ignored. Otherwise the
            ' menus are rebuilt only when the stored value differs from the current Japan_flg.
            If Lang_Auto Then
            Else
                If rs(0) = Japan_flg Then
                Else
                    Japan_flg = rs(0)
                    If Japan_flg Then
                        Menu_japanese()
                        ' OSMV values below 9 get Meiryo UI and values above 9 get Yu Gothic UI. A
                        ' value of exactly 9 matches neither case, so Panel3 keeps its font.
                        Select Case OSMV
                            Case Is < 9         'OS関連=========================================
                                Panel3.Font = New Font("Meiryo UI", 9)
                            Case Is > 9         'OS関連=========================================
                                Panel3.Font = New Font("Yu Gothic UI", 9)
                        End Select
                    Else
                        If Japan_flg = False Then
                            Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("ja-JP")
                            Menu_english()
                            Panel3.Font = New Font("Arial", 9)
                        End If
                    End If
                    ' SplitContainer1 takes whatever font Panel3 ends up with, so both panels
                    ' match after a language switch.
                    SplitContainer1.Font = Panel3.Font
                End If
            End If
            ' The reader is closed before cm runs its next query. Each settings group then opens a
            ' fresh reader on the same command.
            rs.Close()
            'Privacy
            sql = "select status_value from todo_status where user_nam=" & Cheng(User_N) &
            " and status_id=30"
            cm.CommandText = sql
            ' Eight flags for status_id 30 are read in the order the rows are returned. This query
            ' has no ORDER BY.
            rs = cm.ExecuteReader()
            rs.Read()
            Baloon1_flg = rs(0)
            rs.Read()
            Baloon2_flg = rs(0)
            rs.Read()
            Baloon3_flg = rs(0)
            rs.Read()
            Baloon4_flg = rs(0) 'WEBFLG
            rs.Read()
            Baloon5_flg = rs(0)
            rs.Read()
            Baloon6_flg = rs(0)
            rs.Read()
            Baloon7_flg = rs(0)
            rs.Read()
            Baloon8_flg = rs(0)
            rs.Close()
            'メール関連
            sql = "select status_value,etc from todo_status where user_nam=" & Cheng(User_N) &
            " and status_id=50"
            cm.CommandText = sql
            ' Mail settings mix columns. The address, SMTP server, user and password come from etc
            ' (column 1), while the two flags and the port come from status_value (column 0).
            rs = cm.ExecuteReader()
            rs.Read()
            Mail_adress = rs(1)
            rs.Read()
            Mail_smtp = rs(1)
            rs.Read()
            Mail_flg = rs(0)
            rs.Read()
            Mail2_flg = rs(0)
            rs.Read()
            Mail_port = rs(0)
            rs.Read()
            Mail_user = rs(1)
            rs.Read()
            Mail_password = rs(1)
            rs.Close()
            '付箋関連
            sql = "select status_value,etc from todo_status where user_nam=" & Cheng(User_N) &
            " and status_id=60"
            cm.CommandText = sql
            ' Two sticky-note flags are read from status_id 60.
            rs = cm.ExecuteReader()
            rs.Read()
            Fusen_flg = rs(0)
            rs.Read()
            Fusen2_flg = rs(0)
            rs.Close()
            '3D関連
            sql = "select status_value,etc from todo_status where user_nam=" & Cheng(User_N) &
            " and status_id=70"
            cm.CommandText = sql
            ' Three flags are read from status_id 70. Below, DDD1_flg sets the toolbar rendering
            ' and DDD2_flg sets the C2 style.
            rs = cm.ExecuteReader()
            rs.Read()
            DDD1_flg = rs(0)
            rs.Read()
            DDD2_flg = rs(0)
            rs.Read()
            DDD3_flg = rs(0)
            rs.Close()
            'MENUのデザイン設定
            If DDD1_flg = False Then
                ' When DDD1_flg is False the listed tool strips use ManagerRenderMode. When it is
                ' True they use the System renderer.
                ToolStrip1.RenderMode = ToolStripRenderMode.ManagerRenderMode
                ToolStrip2.RenderMode = ToolStripRenderMode.ManagerRenderMode
                ToolStrip3.RenderMode = ToolStripRenderMode.ManagerRenderMode
                ToolStrip4.RenderMode = ToolStripRenderMode.ManagerRenderMode
                ToolStrip5.RenderMode = ToolStripRenderMode.ManagerRenderMode
                ToolStrip6.RenderMode = ToolStripRenderMode.ManagerRenderMode
                ToolStrip8.RenderMode = ToolStripRenderMode.ManagerRenderMode
            Else
                ToolStrip1.RenderMode = ToolStripRenderMode.System
                ToolStrip2.RenderMode = ToolStripRenderMode.System
                ToolStrip3.RenderMode = ToolStripRenderMode.System
                ToolStrip4.RenderMode = ToolStripRenderMode.System
                ToolStrip5.RenderMode = ToolStripRenderMode.System
                ToolStrip6.RenderMode = ToolStripRenderMode.System
                ToolStrip8.RenderMode = ToolStripRenderMode.System
            End If
            'Windowsデフォルトスタイルだが煩ければ以下をエンド
            If DDD2_flg = False Then
                ' When DDD2_flg is False, C2 is drawn flat. When it is True, C2 uses the standard
                ' style.
                C2.FlatStyle = FlatStyle.Flat
            Else
                C2.FlatStyle = FlatStyle.Standard
            End If
            '-----
        End If
        '-- 読み込み以降は下記 --
        'Select_B = 選択ノード
        sql = "select count(*) from todo_status where user_nam=" & Cheng(User_N) &
        " and status_id=" & Select_B
        cm.CommandText = sql
        rs = cm.ExecuteReader()
        rs.Read()
        'etc = ノードID
        sql2 = "select etc,status_value from todo_status where user_nam=" & Cheng(User_N) &
        " and status_id=" & Select_B
        cm2.CommandText = sql2
        rs2 = cm2.ExecuteReader()
        rs2.Read()
        i = 0
        ' Every row but the last holds a node key in etc and an expanded flag in status_value. For
        ' example, with a count of 4 the loop runs for i = 0, 1 and 2, expanding rows 1 to 3 where
        ' the flag is True. rs2 then stands on row 4, whose key becomes the selection.
        While i < rs(0) - 1
            If rs2(1) = True Then
                TreeView1.Nodes.Find(rs2(0), True)(0).Expand()
            End If
            i = i + 1
            rs2.Read()
        End While
        ' Nodes.Find searches all levels by key. Taking element 0 raises an error when no node
        ' matches, which leads to the L0 fallback.
        TreeView1.SelectedNode = TreeView1.Nodes.Find(rs2(0), True)(0)
        rs.Close()
        rs2.Close()
        ' The list is refreshed only after the selection is set, so it reflects the restored node.
        List_refresh()
        On Error GoTo 0
        Exit Sub
L0:
        ' Resume Next lets the cleanup run even when a reader was never opened or is already
        ' closed.
        On Error Resume Next
        rs.Close()
        rs2.Close()
        ' The fallback selects the first root node, so the list still shows something after a
        ' failed restore.
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        List_refresh()
    End Sub

    Private Sub f_new_Click(eventSender As Object, eventArgs As EventArgs) Handles f_new.Click
        SaveFileDialog1.Title = MSG.Newfile
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        SaveFileDialog1.Filter = "OMI | *.omi"
        SaveFileDialog1.FileName = "TODO_" & DChengI(CDate(Today.ToShortDateString))
        Dim Result As DialogResult = SaveFileDialog1.ShowDialog()
        If Result = DialogResult.Cancel Then
            Exit Sub
        Else
            New_File_Path = SaveFileDialog1.FileName()
            New_Directory_Path = System.IO.Path.GetDirectoryName(New_File_Path)
            ' Only these three exact directory strings are refused. A subfolder of any of them
            ' passes this check.
            If New_Directory_Path = "C:\" Or New_Directory_Path = "C:\Program Files" Or New_Directory_Path = "C:\Program Files (x86)" Then
                MsgBox(MSG.MSG22, MsgBoxStyle.Exclamation, MSG.Warning)
                Exit Sub
            End If
            ' A result of 1 from ChkFileName rejects the name before anything is deleted or
            ' closed.
            If ChkFileName(New_File_Path) = 1 Then              'ファイル名チェック
                MsgBox(MSG.MSG16, MsgBoxStyle.Exclamation, MSG.Warning)
                Exit Sub
            End If
            If My.Computer.FileSystem.GetFileInfo(New_File_Path).Exists Then        '既存の場合 削除
                ' An existing file at the chosen path is deleted outright before the current file
                ' is closed.
                My.Computer.FileSystem.GetFileInfo(New_File_Path).Delete()
            End If
            ' The order matters. AP and APT are closed, APH is reinitialised, File_path is
            ' switched, and cn is closed. Only then is the new file created and First_Check run
            ' against the new path.
            AP_close()
            APT_close()
            APH_Initialize()
            File_path = New_File_Path
            cn.Close()
            ' The title bar shows the new path before the file is created, so it changes even if
            ' Create_Newfile later fails.
            Me.Text = MSG.Title & " - " & File_path
            Create_Newfile(File_path)
            First_Check()
        End If
    End Sub
End Class
