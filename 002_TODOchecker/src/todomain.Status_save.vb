Option Explicit On
Imports System.Windows.Forms
Imports System.Data.OleDb

Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    Private Sub Status_Save()
        ' Clearing every row under status_id Select_B first means the inserts at the end replace,
        ' rather than add to, the node rows saved last time; without this delete each save would
        ' add another row per node.
        sql = "delete from todo_status where user_nam=" & Cheng(User_N) & " and status_id=" & Select_B
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' Like each UPDATE below, this only rewrites a row that already exists for the user; if
        ' the row is missing, the statement matches nothing and the value is not stored, so these
        ' rows must exist beforehand.
        sql = "update todo_status set status_value=" & Select_B & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=0"
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        ' When TB_push_flg is True the whole settings block is skipped, and only the tree state
        ' for Select_B is saved.
        If TB_push_flg = False Then
            ' ColorTranslator.ToOle gives the colour as an OLE integer in blue-green-red order, so
            ' pure red (255,0,0) is stored as 255; known system colours give their OLE
            ' system-colour code instead.
            B_color = System.Drawing.ColorTranslator.ToOle(TreeView1.BackColor).ToString
            F_color = System.Drawing.ColorTranslator.ToOle(TreeView1.ForeColor).ToString
            sql = "update todo_status set status_value=" & B_color & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=1"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & F_color & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=2"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            ' The window's Height, Width, Top and Left are stored as whatever the form reports at
            ' save time, whatever its window state.
            sql = "update todo_status set status_value=" & Me.Height & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=3"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Me.Width & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=4"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            ' Only the width of the fifth grid column (index 4) is kept; with fewer than five
            ' columns this throws, and the error is not trapped because On Error is set only
            ' further down.
            sql = "update todo_status set status_value=" & DataGridView1.Columns(4).Width & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=5"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            sql = "update todo_status set status_value=" & Close_flg & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=6"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Sort_flg & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=7"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Help_flg & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=8"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            ' The status bar colours use the same OLE encoding as the tree colours, under subids
            ' 12 and 13.
            TB_color = System.Drawing.ColorTranslator.ToOle(ToolStripStatusLabel1.BackColor).ToString
            TF_color = System.Drawing.ColorTranslator.ToOle(ToolStripStatusLabel1.ForeColor).ToString
            sql = "update todo_status set status_value=" & TB_color & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=12"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & TF_color & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=13"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Limit_color & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=14"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & SLimit_color & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=15"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Start_sflg & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=16"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            sql = "update todo_status set status_value=" & Me.Top & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=18"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Me.Left & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=19"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Finish_mflg & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=21"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & SplitContainer1.SplitterDistance & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=22"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            sql = "update todo_status set status_value=" & Fusen_Dheight & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=23"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Fusen_Dwidth & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=24"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            sql = "update todo_status set status_value=" & Font_Size & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=25"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            sql = "update todo_status set status_value=" & Lang_Auto & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=26"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Japan_flg & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=27"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            ' Status_id 30 holds the eight Baloon flags as subids 1 to 8; 40 and 60 hold the Fusen
            ' flags, 50 the mail settings and 70 the DDD flags.
            sql = "update todo_status set status_value=" & Baloon1_flg & " where user_nam=" & Cheng(User_N) & " and status_id=30 and status_subid=1"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Baloon2_flg & " where user_nam=" & Cheng(User_N) & " and status_id=30 and status_subid=2"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Baloon3_flg & " where user_nam=" & Cheng(User_N) & " and status_id=30 and status_subid=3"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Baloon4_flg & " where user_nam=" & Cheng(User_N) & " and status_id=30 and status_subid=4"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Baloon5_flg & " where user_nam=" & Cheng(User_N) & " and status_id=30 and status_subid=5"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Baloon6_flg & " where user_nam=" & Cheng(User_N) & " and status_id=30 and status_subid=6"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Baloon7_flg & " where user_nam=" & Cheng(User_N) & " and status_id=30 and status_subid=7"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Baloon8_flg & " where user_nam=" & Cheng(User_N) & " and status_id=30 and status_subid=8"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            sql = "update todo_status set status_value=" & Fusen_vflg & " where user_nam=" & Cheng(User_N) & " and status_id=40 and status_subid=0"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Fusen_tflg & " where user_nam=" & Cheng(User_N) & " and status_id=40 and status_subid=1"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Fusen_visible & " where user_nam=" & Cheng(User_N) & " and status_id=40 and status_subid=2"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Fusen3_flg & " where user_nam=" & Cheng(User_N) & " and status_id=40 and status_subid=3"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            ' The mail address, server, user and password go into the text column etc through
            ' Cheng, while the port and the two mail flags are written to status_value as bare
            ' values.
            sql = "update todo_status set etc=" & Cheng(Mail_adress) & " where user_nam=" & Cheng(User_N) & " and status_id=50 and status_subid=0"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set etc=" & Cheng(Mail_smtp) & " where user_nam=" & Cheng(User_N) & " and status_id=50 and status_subid=1"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Mail_flg & " where user_nam=" & Cheng(User_N) & " and status_id=50 and status_subid=2"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Mail2_flg & " where user_nam=" & Cheng(User_N) & " and status_id=50 and status_subid=3"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Mail_port & " where user_nam=" & Cheng(User_N) & " and status_id=50 and status_subid=4"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set etc=" & Cheng(Mail_user) & " where user_nam=" & Cheng(User_N) & " and status_id=50 and status_subid=5"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set etc=" & Cheng(Mail_password) & " where user_nam=" & Cheng(User_N) & " and status_id=50 and status_subid=6"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            sql = "update todo_status set status_value=" & Fusen_flg & " where user_nam=" & Cheng(User_N) & " and status_id=60 and status_subid=0"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & Fusen2_flg & " where user_nam=" & Cheng(User_N) & " and status_id=60 and status_subid=1"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & DDD1_flg & " where user_nam=" & Cheng(User_N) & " and status_id=70 and status_subid=0"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & DDD2_flg & " where user_nam=" & Cheng(User_N) & " and status_id=70 and status_subid=1"
            cm.CommandText = sql
            cm.ExecuteNonQuery()
            sql = "update todo_status set status_value=" & DDD3_flg & " where user_nam=" & Cheng(User_N) & " and status_id=70 and status_subid=2"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

            ' Select_D records which period button is checked: Tb_oneday gives 0, otherwise
            ' Tb_weekday gives 1, and anything else gives 2; the value is stored under subid 20.
            If Tb_oneday.Checked = True Then
                Select_D = 0
            Else
                If Tb_weekday.Checked = True Then
                    Select_D = 1
                Else
                    Select_D = 2
                End If
            End If
            sql = "update todo_status set status_value=" & Select_D & " where user_nam=" & Cheng(User_N) & " and status_id=10 and status_subid=20"
            cm.CommandText = sql
            cm.ExecuteNonQuery()

        End If

        Dim yyy As String
        ' Ordering by tree_code makes the node rows go in in the same sequence on every save.
        sql = "select tree_key from todo_tree where tree1_code=" & Select_B & " order by tree_code"
        cm.CommandText = sql
        rs = cm.ExecuteReader
        ' From here on any runtime error jumps to L0, so a failed lookup or insert ends the save
        ' after closing the reader; errors in the statements above are not trapped here.
        On Error GoTo L0
        While rs.Read = True
            yyy = rs(0)
            ' Each node's expanded state goes in with status_subid 0 and the node's key in the
            ' last column; the & operator turns IsExpanded into the text True or False. Find
            ' searches every level and takes the first match, so a key with no node in TreeView1
            ' raises an index error and jumps to L0, leaving the remaining nodes and the selected
            ' node unsaved.
            sql = "insert into todo_status values(" & Cheng(User_N) & "," & Select_B & ",0," & TreeView1.Nodes.Find(rs(0), True)(0).IsExpanded & "," & Cheng(yyy) & ")"
            ' cm2 is used because rs still holds cm's reader open while these inserts run.
            cm2.CommandText = sql
            cm2.ExecuteNonQuery()
        End While
        rs.Close()
        ' SelectedNode is Nothing when no node is selected; the resulting error jumps to L0, so no
        ' selected-node row is written.
        yyy = TreeView1.SelectedNode.Name
        ' Subid 1000 marks the selected-node row, keeping it apart from the per-node rows at subid
        ' 0 under the same status_id.
        sql = "insert into todo_status values(" & Cheng(User_N) & "," & Select_B & ",1000,0," & Cheng(yyy) & ")"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        On Error GoTo 0
        Exit Sub
' The handler closes the reader under Resume Next so that the close cannot raise a further error,
' including when rs was already closed before the failure.
L0:
        On Error Resume Next
        rs.Close()
    End Sub

End Class
