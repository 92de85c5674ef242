Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' file_Path is only read here: it goes into the ADOX connection string and the window title,
    ''' and it is never assigned even though it is passed ByRef. The steps run in a fixed order. The
    ''' file is created, then connected, then its tables are made, then it is seeded, and only then
    ''' are the forms restarted. Each step needs what the one before it produced.
    ''' </summary>
    Private Sub Create_Newfile(ByRef file_Path As String)
        ' obj is declared As Object, so the call to Create is late-bound and resolved at run time.
        ' If the ADOX.Catalog COM class cannot be created, CreateObject fails before any file is
        ' written.
        Dim obj As Object

        ' create database
        obj = CreateObject("ADOX.Catalog")
        ' Engine Type=5 makes ADOX write a Jet 4.0 format .mdb file at file_Path. The file exists
        ' on disk from this point, before any table is made.
        obj.Create("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & file_Path & ";Jet OLEDB:Engine Type=5;")
        'connect
        DB_connect()
        ' If erflg3 is set after connecting, the sub stops here and leaves the new file with no
        ' tables, no defaults and no window title change.
        If erflg3 = True Then
            Exit Sub
        End If

        'create table
        'todo_item
        sql = "create table todo_item (item_code integer not null constraint pkey primary key,tree_key varchar,item_nam memo,item_limit integer,item_level integer,etc varchar,item_sort integer)"
        cm.CommandText = sql
        ' ExecuteNonQuery throws on a failed statement, and nothing here catches it. If a later
        ' CREATE fails, the tables already made stay in the new file.
        cm.ExecuteNonQuery()
        'todo_record
        sql = "create table todo_record (rec_num integer not null constraint pkey primary key,rec_day integer,tree_key varchar,tree_nam varchar,item_code integer,item_nam memo,close_flg logical,hy_nam memo,finish_date date,etc varchar)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        'todo_tree
        sql = "create table todo_tree (tree_code integer,tree1_code integer,tree_key varchar not null constraint pkey primary key,ptree_key varchar,tree_nam varchar,etc varchar)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        'todo_fusen
        sql = "create table todo_fusen (fusen_num integer not null constraint pkey primary key,user_nam varchar,tree1_code integer,tree_key varchar,item_code integer,window_top integer,window_left integer,window_hight integer,window_width integer,yuko_flg logical,etc integer)"
        ' Each fusen_num row keeps a window's top, left, height and width. Here etc is integer,
        ' unlike the varchar etc in the other tables.
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        'todo_status
        sql = "create table todo_status (user_nam varchar,status_id integer,status_subid integer,status_value integer,etc varchar)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        'create default data
        'todo_tree
        Create_allNewstatus()
        'todo_status
        Create_Newstatus()

        ' create tutorial
        Dim response As Integer
        ' The tutorial is offered only after the tables and defaults exist, so Create_Tutorial
        ' works on a fully seeded file.
        response = MsgBox(MSG.MSG73, MsgBoxStyle.YesNo, MSG.Yesno)

        ' MsgBox returns an Integer here, and it is compared with the enum member's underlying
        ' value.
        If response = MsgBoxResult.Yes Then    ' reply YES
            ' If the reply is No, the new file holds only the default tree, the two sample items
            ' and the settings rows.
            Create_Tutorial()
        End If

        ' The title shows the full path as passed in, so it matches the Data Source used above.
        Me.Text = MSG.Title & " - " & file_Path

        ' New_todoF is cleared before Form_Start and Form_Start2 run, so both see it False.
        New_todoF = False
        ' Form_Start runs before Form_Start2, and both read the freshly seeded tables through the
        ' open connection.
        Call Form_Start()
        Call Form_Start2()
    End Sub

    ''' <summary>
    ''' Writes the default display settings for the current user only, one row per (status_id,
    ''' status_subid) pair. Every row uses the same Cheng(User_N) value as user_nam, so changing how
    ''' that value is built changes which rows belong to the user.
    ''' </summary>
    Private Sub Create_Newstatus()
        ' create user data
        ' todo_status
        '      user_nam varchar,	status_id integer,	status_subid integer,	status_value integer,		etc varchar
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,0,5,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' Jet's DDL INTEGER is a 32-bit Long. This value sits just above the Int32 minimum of
        ' -2147483648, so it fits the column.
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,1,-2147483643,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,2,-2147483640,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,3,650,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,4,1000,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,5,260,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' status_value is an integer column, so true and false are stored by Jet as -1 and 0. Code
        ' reading these rows gets numbers back, not Boolean values.
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,6,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,7,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,8,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' From subid 9 on, the group-10 subids are not contiguous: 9, 10, 11 and 17 get no row.
        ' Code that reads these settings must not assume every subid exists.
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,12,16744576,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,13,12640511,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,14,17919,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,15,15453831,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,16,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,18,50,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,19,80,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,20,2,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,21,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,22,232,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,23,80,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,24,270,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,25,10,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,26,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",10,27,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' Group 30 fills subids 1 through 8 with no subid 0, while groups 40, 50, 60 and 70 start
        ' at 0.
        sql = "insert into todo_status values(" & Cheng(User_N) & ",30,1,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",30,2,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",30,3,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",30,4,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",30,5,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",30,6,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",30,7,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",30,8,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' Groups 40, 60 and 70 store only true/false or small integers, which Jet keeps as -1, 0
        ' or the number.
        sql = "insert into todo_status values(" & Cheng(User_N) & ",40,0,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",40,1,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",40,2,100,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",40,3,0,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' Group 50 leaves etc as an empty string on some rows and null on others. Code reading etc
        ' must handle both.
        sql = "insert into todo_status values(" & Cheng(User_N) & ",50,0,0,'')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",50,1,0,'')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",50,2,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",50,3,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' The status_value of 587 is stored as given. No code here derives it or checks its range.
        sql = "insert into todo_status values(" & Cheng(User_N) & ",50,4,587,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",50,5,0,'')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",50,6,0,'')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",60,0,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",60,1,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",70,0,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",70,1,true,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",70,2,false,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        'recordtree
        sql = "insert into todo_status values(" & Cheng(User_N) & ",0,0,true,'node0')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",0,0,false,'node6')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",0,0,false,'node7')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",0,0,false,'node8')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",0,0,false,'node9')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        ' Each top-level node, node0 to node5, also gets a subid 1000 row with value 0. For node1
        ' to node5 the status_id equals the node number, so node3 uses status_id 3 for both its
        ' subid 0 and subid 1000 rows.
        sql = "insert into todo_status values(" & Cheng(User_N) & ",0,1000,0,'node0')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",1,0,false,'node1')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",1,1000,0,'node1')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",2,0,false,'node2')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",2,1000,0,'node2')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",3,0,false,'node3')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",3,1000,0,'node3')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",4,0,false,'node4')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",4,1000,0,'node4')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",5,0,false,'node5')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values(" & Cheng(User_N) & ",5,1000,0,'node5')"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        'todoform version
        sql = "insert into todo_status values(" & Cheng(User_N) & ",90," & My.Application.Info.Version.Major & "," & My.Application.Info.Version.Minor & ",null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Seeds data shared by all users: the category tree, two sample tasks and the 'all' settings
    ''' rows. Category names come from MSG, so the stored names follow the message text in use when
    ''' the file is created.
    ''' </summary>
    Private Sub Create_allNewstatus()
        ' create default data
        ' todo_tree
        ' treecode,tree1code,key,pkey,nodename,etc
        sql = "insert into todo_tree values(0,0,'node0',0," & Cheng(MSG.MSG46) & ",null)"
        ' node0 to node5 are the top-level categories. Their ptree_key is given the number 0
        ' rather than a node key, and tree1_code equals their own tree_code. For example, node4
        ' has tree_code 4 and tree1_code 4.
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_tree values(1,1,'node1',0," & Cheng(MSG.MSG47) & ",null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_tree values(2,2,'node2',0," & Cheng(MSG.MSG48) & ",null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_tree values(3,3,'node3',0," & Cheng(MSG.MSG49) & ",null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_tree values(4,4,'node4',0," & Cheng(MSG.MSG50) & ",null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_tree values(5,5,'node5',0," & Cheng(MSG.MSG64) & ",null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        ' node6 to node9 are children of node0. Their ptree_key is 'node0' and their tree1_code is
        ' 0, so tree1_code names the top-level ancestor. For example, node8 has tree_code 8,
        ' tree1_code 0 and parent 'node0'.
        sql = "insert into todo_tree values(6,0,'node6','node0'," & Cheng(MSG.MSG74) & ",null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_tree values(7,0,'node7','node0'," & Cheng(MSG.MSG75) & ",null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_tree values(8,0,'node8','node0'," & Cheng(MSG.MSG76) & ",null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_tree values(9,0,'node9','node0'," & Cheng(MSG.MSG77) & ",null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        'todo_item
        'itemcode,treekey,itemnam,limit,level,etc,sort
        sql = "insert into todo_item values(1,'node2'," & Cheng(MSG.MSG69) & ",0,0,null,1)"
        ' Both sample items go under node2, with item_limit 0 and item_level 0, and with item_sort
        ' 1 and 2 setting their order. item_code is the primary key, so running this sub again on
        ' the same file would fail with a duplicate key.
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_item values(2,'node2'," & Cheng(MSG.MSG70) & ",0,0,null,2)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()

        ' Rows under user 'all' are not tied to any one user. Create_Newstatus adds no rows with
        ' these status_id values.
        sql = "insert into todo_status values('all',15,0,10,null)"
        ' Each shared row uses subid 0, and status_ids 15 to 19 are one row apiece. They are
        ' written before Create_Newstatus runs, so they exist even though no user's rows have been
        ' made yet.
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values('all',16,0,3,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values('all',17,0,1,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values('all',18,0,1,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()
        sql = "insert into todo_status values('all',19,0,3,null)"
        cm.CommandText = sql
        cm.ExecuteNonQuery()

    End Sub

End Class
