Option Explicit On

Imports System.IO

Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    '------------------------------
    Private Sub Tl_gotodo_Click(sender As Object, e As EventArgs) Handles Tl_gotodo.Click
        Tl_gotodo.Enabled = False
        Dim row, col, nowday, N_item_sort, f_i As Integer
        ' Only the first selected cell is used, so a cell must be selected or this indexing
        ' throws.
        row = DataGridView1.SelectedCells(0).RowIndex
        col = DataGridView1.SelectedCells(0).ColumnIndex
        nowday = DChengI(Today)
        N_item_sort = CountN(5)
        ' Move_itemcode holds the moved item's key for the updates below and for matching the
        ' fusen windows in the loop.
        Move_itemcode = CInt(DataGridView1.Rows(row).Tag)
        ' The item goes under the tree node keyed 'node1'. Its etc is cleared, its limit is reset
        ' to 0, and it gets the sort position returned by CountN(5).
        sql = "update todo_item set etc=null,item_sort=" & N_item_sort & ",tree_key='node1',item_limit=0 where item_code=" & Move_itemcode
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' The node's stored name is read first, so that the record rows can be given the same
        ' tree_nam.
        sql2 = "select tree_nam from todo_tree " & "where tree_key='node1'"
        cm2.CommandText = sql2
        rs2 = cm2.ExecuteReader
        rs2.Read()
        sql = "update todo_record set rec_day=2222,tree_key='node1',tree_nam=" & Cheng(rs2(0)) & " where item_code=" & Move_itemcode
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' rs2 stays open until the record update on cm has used rs2(0). cm is a separate command
        ' from cm2, which owns the reader.
        rs2.Close()
        sql = "update todo_fusen set tree1_code=1,tree_key='node1' where item_code=" & Move_itemcode
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' Owned forms are walked from the last index down to 0. Any form whose label1.Tag equals
        ' the moved item code is updated. Controls are looked up by name, so a form lacking one of
        ' these names would throw here.
        f_i = fusen.OwnedForms.Length
        Do While f_i > 0
            f_i -= 1
            If fusen.OwnedForms(f_i).Controls("label1").Tag = Move_itemcode Then
                ' The Honeydew colour is copied from label1 to label2 and the five buttons only
                ' when button2.Tag is False. The text changes below apply either way.
                If fusen.OwnedForms(f_i).Controls("button2").Tag = False Then
                    fusen.OwnedForms(f_i).Controls("label1").BackColor = Color.Honeydew
                    fusen.OwnedForms(f_i).Controls("label2").BackColor = fusen.OwnedForms(f_i).Controls("label1").BackColor
                    fusen.OwnedForms(f_i).Controls("button1").BackColor = fusen.OwnedForms(f_i).Controls("label1").BackColor
                    fusen.OwnedForms(f_i).Controls("button2").BackColor = fusen.OwnedForms(f_i).Controls("label1").BackColor
                    fusen.OwnedForms(f_i).Controls("button3").BackColor = fusen.OwnedForms(f_i).Controls("label1").BackColor
                    fusen.OwnedForms(f_i).Controls("button4").BackColor = fusen.OwnedForms(f_i).Controls("label1").BackColor
                    fusen.OwnedForms(f_i).Controls("button5").BackColor = fusen.OwnedForms(f_i).Controls("label1").BackColor
                End If
                fusen.OwnedForms(f_i).Controls("textbox1").Tag = MSG47
                fusen.OwnedForms(f_i).Controls("label2").Text = MSG47
                fusen.OwnedForms(f_i).Controls("label1").Text = fusen.OwnedForms(f_i).Controls("textbox1").Text
            End If
        Loop
        ' The flag is cleared first so the two Bold_test calls can raise it. The calendar is
        ' repainted once only if either the row's old date in column 2 or today set it.
        MCBcheng_flg = False
        Bold_test(CDate(DataGridView1.Item(2, row).Value))
        Bold_test(Today)
        If MCBcheng_flg = True Then
            MonthCalendar1.UpdateBoldedDates()
            MCBcheng_flg = False
        End If
        Sch_refresh()
        SBaloon_Help6()
        Tb_Stask.Text = BMSG6 & S6
        List_refreshD()
    End Sub
    Private Sub MonthCalendar1_DragEnter(sender As Object,
                                         e As DragEventArgs) Handles MonthCalendar1.DragEnter
        ' And binds tighter than Or, so this reads as D_flg=3 Or (D_flg=2 And node tag 5 or 1).
        ' For example, D_flg=3 accepts with any node, D_flg=2 with tag 5 accepts, and D_flg=2 with
        ' tag 3 is refused.
        If D_flg = 3 Or D_flg = 2 And (TreeView1.SelectedNode.Tag = 5 Or TreeView1.SelectedNode.Tag = 1) Then
            e.Effect = e.AllowedEffect
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub MonthCalendar1_DragLeave(sender As Object,
                   e As EventArgs) Handles MonthCalendar1.DragLeave
        Dim row As Integer
        ' A limit drag (D_flg=3) that leaves the calendar clears the row's column 3 and stores
        ' item_limit=0. The cell colour is reset and bolding is recomputed across all dates.
        If D_flg = 3 Then
            row = DataGridView1.SelectedCells(0).RowIndex
            DataGridView1.Item(3, row).Value = ""
            sql = "update todo_item set item_limit=0 where item_code=" & DataGridView1.Rows(row).Tag
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            DataGridView1.SelectedCells(0).Style.BackColor = DataGridView1.BackgroundColor
            Bold_alltest()
        ElseIf D_flg = 2 And (TreeView1.SelectedNode.Tag = 5 Or TreeView1.SelectedNode.Tag = 1) Then
            MonthCalendar1.SelectionStart = Move_beforeday
            SelectDay = Move_beforeday
            MonthCalendar1.UpdateBoldedDates()
        End If
    End Sub
    Private Sub ToolStrip5_DragOver(sender As Object,
                                    e As DragEventArgs) Handles ToolStrip5.DragOver
        ' DragEventArgs gives screen coordinates, so they are converted to strip coordinates
        ' before hit-testing the items.
        Dim Screen_point As New Point(e.X, e.Y)
        Dim Client_point As Point = ToolStrip5.PointToClient(Screen_point)
        Dim selectItem As ToolStripItem = ToolStrip5.GetItemAt(Client_point)
        Dim row As Integer
        Dim item_level As Integer
        If D_flg = 4 Then
            row = DataGridView1.SelectedCells(0).RowIndex
            ' While hovering, the row's column 0 icon previews the level from the item's Tag. The
            ' gap between items maps to level 0.
            If selectItem Is Nothing Then
                item_level = 0
            Else
                item_level = CInt(selectItem.Tag)
            End If
            DataGridView1.Item(0, row).Value = ImageList2.Images.Item(item_level)
        End If
    End Sub
    Private Sub ToolStrip5_DragDrop(sender As Object,
                                    e As DragEventArgs) Handles ToolStrip5.DragDrop
        Dim Screen_point As New Point(e.X, e.Y)
        Dim Client_point As Point = ToolStrip5.PointToClient(Screen_point)
        Dim selectItem As ToolStripItem = ToolStrip5.GetItemAt(Client_point)
        Dim row As Integer
        Dim item_level As Integer
        If D_flg = 4 Then
            ' D_flg is reset to 0 on every drop, so later drag events no longer act as a level
            ' drag.
            D_flg = 0
            row = DataGridView1.SelectedCells(0).RowIndex
            If selectItem Is Nothing Then
                item_level = 0
            Else
                item_level = CInt(selectItem.Tag)
            End If
            DataGridView1.Item(0, row).Value = ImageList2.Images.Item(item_level)
            sql = "update todo_item set item_level=" & item_level & " where item_code=" & DataGridView1.Rows(row).Tag
            cm.CommandText = sql
            cm.ExecuteNonQuery()
        Else
            D_flg = 0
        End If
    End Sub
    Private Sub ToolStrip5_DragEnter(sender As Object,
                                     e As DragEventArgs) Handles ToolStrip5.DragEnter
        If D_flg = 4 Then
            e.Effect = e.AllowedEffect
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    Private Sub ToolStrip5_DragLeave(sender As Object,
                                     e As EventArgs) Handles ToolStrip5.DragLeave
        Dim row As Integer
        ' Leaving the strip during a level drag resets both the icon and the stored level to 0.
        If D_flg = 4 Then
            row = DataGridView1.SelectedCells(0).RowIndex
            DataGridView1.Item(0, row).Value = ImageList2.Images.Item(0)
            sql = "update todo_item set item_level=0 where item_code=" & DataGridView1.Rows(row).Tag
            cm.CommandText = sql
            cm.ExecuteNonQuery()
        End If
    End Sub
    Private Sub todomain_FormClosing(sender As Object,
                                     e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim N1, N2, N3 As Integer
        Dim MSG1 As String
        MSG1 = ""
        ' The check runs only when Finish_mflg is True. Three of start's click handlers are run
        ' first, then the counts B6, B3 and B1 are read.
        If Finish_mflg = True Then
            start.C_Stask_Click(Nothing, Nothing)
            start.C_Dtask_Click(Nothing, Nothing)
            start.C_limit_Click(Nothing, Nothing)
            N1 = B6 + B3 + B1
            ' With all three counts at 0, an information box is shown and closing goes on.
            If N1 = 0 Then
                MsgBox(MSG65, MsgBoxStyle.Information, Info)
            Else
                ' Only non-zero counts get a section. With B6=2, B3=0 and B1=1, the text holds the
                ' BMSG6 and BMSG1 parts, each followed by its help text.
                If B6 > 0 Then MSG1 = BMSG6 & B6 & vbCrLf & Help_Text6 & vbCrLf
                If B3 > 0 Then MSG1 &= BMSG3 & B3 & vbCrLf & Help_Text3 & vbCrLf
                If B1 > 0 Then MSG1 &= BMSG1 & B1 & vbCrLf & Help_Text & vbCrLf
                N3 = MsgBox(MSG66 & vbCrLf & MSG1, MsgBoxStyle.OkCancel, Warning)
                ' Cancel keeps the form open. OK lets it close.
                If N3 = MsgBoxResult.Cancel Then e.Cancel = True
            End If
        End If
    End Sub
    Private Sub todomain_FormClosed(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' When erflg3 is True, AP_close and cn.Close are skipped. start is closed and the form
        ' disposed in both cases.
        If erflg3 = False Then
            AP_close()
            cn.Close()
        End If
        start.Close()
        Me.Dispose()
    End Sub
    Private Sub f_close_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles f_close.Click
        Me.Close()
    End Sub

    Private Sub MonthCalendar1_MouseEnter(sender As Object, e As EventArgs) Handles MonthCalendar1.MouseEnter
        If Help_flg = True Then
            ' Each help popup is placed at the form's location plus the location of the panel
            ' holding the control. It is shown only while Help_flg is True.
            Help.ShowPopup(MonthCalendar1, MSG19, Me.Location + Panel4.Location)
        End If
    End Sub

    Private Sub ToolStrip5_MouseEnter(sender As Object, e As EventArgs) Handles ToolStrip5.MouseEnter
        If Help_flg = True Then
            Help.ShowPopup(ToolStrip5, MSG60, Me.Location + Panel3.Location)
        End If
    End Sub

    Private Sub ToolStrip1_MouseEnter(sender As Object, e As EventArgs) Handles ToolStrip1.MouseEnter
        If Help_flg = True Then
            Help.ShowPopup(ToolStrip1, MSG20, Me.Location + Panel1.Location)
        End If
    End Sub

    Private Sub TreeView1_MouseEnter(sender As Object, e As EventArgs) Handles TreeView1.MouseEnter
        If Help_flg = True Then
            Help.ShowPopup(TreeView1, MSG21, Me.Location + SplitContainer1.Location)
        End If
    End Sub
    Private Sub DataGridView1_CurrentCellChanged(sender As Object, e As System.EventArgs) Handles DataGridView1.CurrentCellChanged

        ' The menu update is skipped while DGignore_flg is True. Errors raised inside it are
        ' ignored.
        If Not DGignore_flg Then
            On Error Resume Next

            DataGridView1_menu_contorol()

        End If

    End Sub

    Private Sub ToolStrip5_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip5.ItemClicked
        Dim row As Integer
        row = DataGridView1.SelectedCells(0).RowIndex
        ' A plain click sets the level directly from the clicked item's Tag, the same way a drop
        ' does.
        DataGridView1.Item(0, row).Value = ImageList2.Images.Item(CInt(e.ClickedItem.Tag))
        sql = "update todo_item set item_level=" & e.ClickedItem.Tag & " where item_code=" & DataGridView1.Rows(row).Tag
        cm.CommandText = sql
        cm.ExecuteNonQuery()
    End Sub
    Private Sub Create_Newinifile()
        Dim cat As Object
        cat = CreateObject("ADOX.Catalog")
        cat.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Directory_path & "\TODOchecker.ini;Jet OLEDB:Engine Type=5;")
        NDB_connect()
        If erflg3 = True Then Exit Sub
        ' The new table gets two rows that both hold File_path, one with status_id 100 and one
        ' with 200. Only status_id 100 with subid 1 rows are listed by ini_Load and the refresh
        ' code below.
        Nsql = "create table all_todo_status (status_id integer,status_subid integer,status_value integer,etc varchar)"
        Ncm.CommandText = Nsql
        Ncm.ExecuteNonQuery()
        Nsql = "insert into all_todo_status values(100,1,0," & Cheng(File_path) & ")"
        Ncm.CommandText = Nsql
        Ncm.ExecuteNonQuery()
        Nsql = "insert into all_todo_status values(200,1,0," & Cheng(File_path) & ")"
        Ncm.CommandText = Nsql
        Ncm.ExecuteNonQuery()
        Ncn.Close()
    End Sub
    Private Sub ini_Load()
        NDB_connect()
        If erflg3 = True Then Exit Sub
        Nsql = "select etc from all_todo_status where status_id=100 and status_subid=1"
        Ncm.CommandText = Nsql
        Nrs = Ncm.ExecuteReader
        ' Both menus are cleared before being refilled with the same paths, so reloading does not
        ' duplicate entries.
        b_select.DropDownItems.Clear()
        b_dell.DropDownItems.Clear()
        Do While Nrs.Read
            b_select.DropDownItems.Add(Nrs.Item(0))
            b_dell.DropDownItems.Add(Nrs.Item(0))
        Loop
        Nrs.Close()
        Ncn.Close()
    End Sub

    Private Sub b_dell_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles b_dell.DropDownItemClicked
        NDB_connect()
        If erflg3 = True Then Exit Sub
        ' Rows are matched on etc alone, so every row with that path is deleted, whatever its
        ' status_id. The path list is then rebuilt.
        Nsql = "delete from all_todo_status where etc=" & Cheng((e.ClickedItem.Text))
        Ncm.CommandText = Nsql
        Ncm.ExecuteNonQuery()
        Nsql = "select etc from all_todo_status where status_id=100 and status_subid=1"
        Ncm.CommandText = Nsql
        Nrs = Ncm.ExecuteReader
        b_select.DropDownItems.Clear()
        b_dell.DropDownItems.Clear()
        Do While Nrs.Read
            b_select.DropDownItems.Add(Nrs.Item(0))
            b_dell.DropDownItems.Add(Nrs.Item(0))
        Loop
        Nrs.Close()
        Ncn.Close()
    End Sub

    Private Sub b_select_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles b_select.DropDownItemClicked
        ' A missing file only shows a warning. Book_F is True only for the duration of File_Open.
        If Not My.Computer.FileSystem.GetFileInfo(e.ClickedItem.Text).Exists Then
            MsgBox(MSG25, MsgBoxStyle.Exclamation, Warning)
        Else
            Book_F = True
            File_Open(e.ClickedItem.Text)
            Book_F = False
        End If

    End Sub

    Private Sub b_add_Click(sender As Object, e As EventArgs) Handles b_add.Click
        NDB_connect()
        If erflg3 = True Then Exit Sub
        ' The count prevents the same path being listed twice. On a duplicate, the warning is
        ' shown after both the reader and the connection are closed.
        Nsql = "select count(*) from all_todo_status where status_id=100 and " & "status_subid=1 and etc=" & Cheng(File_path)
        Ncm.CommandText = Nsql
        Nrs = Ncm.ExecuteReader
        Nrs.Read()
        If Nrs(0) > 0 Then
            Nrs.Close()
            Ncn.Close()
            MsgBox(MSG26, MsgBoxStyle.Exclamation, Warning)
        Else
            ' The reader is closed before the insert runs on the same connection.
            Nrs.Close()
            Nsql = "insert into all_todo_status values(100,1,0," & Cheng(File_path) & ")"
            Ncm.CommandText = Nsql
            Ncm.ExecuteNonQuery()
            Nsql = "select etc from all_todo_status where status_id=100 and status_subid=1"
            Ncm.CommandText = Nsql
            Nrs = Ncm.ExecuteReader
            b_select.DropDownItems.Clear()
            b_dell.DropDownItems.Clear()
            Do While Nrs.Read
                b_select.DropDownItems.Add(Nrs.Item(0))
                b_dell.DropDownItems.Add(Nrs.Item(0))
            Loop
            Nrs.Close()
            Ncn.Close()
        End If
    End Sub

    Private Sub ToolStrip6_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip6.ItemClicked
        ' The item's Name picks which handler on start runs. Names not listed do nothing.
        Select Case e.ClickedItem.Name
            Case "Tb_Stask" : start.C_Stask_Click(Nothing, Nothing)
            Case "Tb_limit" : start.C_limit_Click(Nothing, Nothing)
            Case "Tb_soonlimit" : start.C_soonlimit_Click(Nothing, Nothing)
            Case "Tb_Dtask" : start.C_Dtask_Click(Nothing, Nothing)
            Case "Tb_Wtask" : start.C_Wtask_Click(Nothing, Nothing)
            Case "Tb_Mtask" : start.C_Mtask_Click(Nothing, Nothing)

        End Select
    End Sub
    Private Sub todomain_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' Minimising hides the form instead of leaving it on the taskbar.
        If Me.WindowState = FormWindowState.Minimized Then Me.Visible = False
    End Sub
    Private Sub f_save_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles f_save.Click
        Dim N1 As Integer
        Dim result As DialogResult
        SaveFileDialog1.Title = Savefile
        SaveFileDialog1.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        SaveFileDialog1.Filter = "OMI | *.omi"
        SaveFileDialog1.FileName = "TODO_" & DChengI(Today.ToShortDateString)
        result = SaveFileDialog1.ShowDialog()

        If result = System.Windows.Forms.DialogResult.Cancel Then Exit Sub
        New_File_Path = SaveFileDialog1.FileName
        New_Directory_Path = Path.GetDirectoryName(New_File_Path)

        ' Saving straight into C:\ or either Program Files folder is refused before anything is
        ' copied.
        If New_Directory_Path = "C:\" Or New_Directory_Path = "C:\Program Files" Or
            New_Directory_Path = "C:\Program Files (x86)" Then
            MsgBox(MSG22, MsgBoxStyle.Exclamation, Warning)
            Exit Sub
        End If

        If ChkFileName(New_File_Path) = 1 Then
            MsgBox(MSG16, MsgBoxStyle.Exclamation, Warning)
            Exit Sub
        End If
        ' AP_close runs before file_copy, and the copy goes to the chosen path.
        AP_close()
        file_copy(New_File_Path)
        N1 = MsgBox(MSG27, MsgBoxStyle.YesNo, Yesno)
        ' On Yes, cn is reopened on the copy, and cm, cm2, Bcm and Bcm2 are recreated from it.
        ' File_path and the title then name the copy. On No, cn stays on the old file.
        If N1 = MsgBoxResult.Yes Then
            cn.Close()
            cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & New_File_Path & ";"
            cn.Open()
            cm = cn.CreateCommand
            cm2 = cn.CreateCommand
            Bcm = cn.CreateCommand
            Bcm2 = cn.CreateCommand
            File_path = New_File_Path
            Me.Text = Title & " - " & File_path
        End If
        ' User_add and User_refresh run whichever answer was given.
        User_add()
        User_refresh()
    End Sub

End Class
