Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class View_tests

    <Test>
    Public Sub The_task_types_ranges_and_days_switch_the_view()
        Program_run.In_folder(AddressOf Switch_views)
    End Sub

    ''' <summary>
    ''' Answer and Step are set before Start is called, and the final assertion requires the whole
    ''' run to yield exactly one message, MSG73.
    ''' </summary>
    Private Shared Sub Switch_views()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             ' Each button is paired with the root text its view must show, so
                             ' each click is checked against its own root node.
                             For Each type_and_root In {Tuple.Create(Main.Tb_todo, MSG.MSG47), Tuple.Create(Main.Tb_memo, MSG.MSG46), Tuple.Create(Main.Tb_day, MSG.MSG48), Tuple.Create(Main.Tb_week, MSG.MSG49), Tuple.Create(Main.Tb_month, MSG.MSG50), Tuple.Create(Main.Tb_sch, MSG.MSG64)}
                                 Click(type_and_root.Item1)
                                 Assert.That(Main.TreeView1.Nodes(0).Text, [Is].EqualTo(type_and_root.Item2))
                             Next
                             ' After the last pair (Tb_sch), t_next wraps to the first pair's
                             ' root, MSG47, and t_before wraps back to the last pair's root,
                             ' MSG64.
                             Click(Main.t_next)
                             Assert.That(Main.TreeView1.Nodes(0).Text, [Is].EqualTo(MSG.MSG47))
                             Click(Main.t_before)
                             Assert.That(Main.TreeView1.Nodes(0).Text, [Is].EqualTo(MSG.MSG64))
                             ' An item added under the MSG64 root makes the calendar bold today's
                             ' date.
                             Click_node(Node(MSG.MSG64))
                             Click(Main.l_add)
                             Type_into_cell("Today's plan")
                             Assert.That(Main.MonthCalendar1.BoldedDates, [Has].Member(Today))
                             Click(Main.Tb_next)
                             Assert.That(Main.MonthCalendar1.SelectionStart, [Is].EqualTo(Today.AddDays(1)))
                             Click(Main.Tb_oneday)
                             ' The label is built from unpadded month and day, so the fifth of
                             ' March would read "3/5".
                             Assert.That(Main.ToolStripStatusLabel2.Text, [Is].EqualTo(Today.AddDays(1).Month & "/" & Today.AddDays(1).Day))
                             ' Seven days ahead the list is empty; one Tb_before click brings back
                             ' a range that holds the item added for today.
                             Main.MonthCalendar1.SetDate(Today.AddDays(7))
                             Assert.That(Item_names(), [Is].Empty)
                             Click(Main.Tb_before)
                             Assert.That(Item_names(), [Is].EqualTo({"Today's plan"}))
                             Click(Main.Tb_weekday)
                             ' With Tb_weekday active, a date three days back still lists the item
                             ' added for today.
                             Main.MonthCalendar1.SetDate(Today.AddDays(-3))
                             Assert.That(Item_names(), [Is].EqualTo({"Today's plan"}))
                             Click(Main.Tb_now)
                             Assert.That(Main.MonthCalendar1.SelectionStart, [Is].EqualTo(Today))
                         End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

    <Test>
    Public Sub Todays_work_moves_items_between_the_todo_list_and_todays_schedule()
        Program_run.In_folder(AddressOf Todays_work)
    End Sub

    Private Shared Function Place_of(ByVal name As String) As Object()
        Return Program_run.Rows("TODO.omi", "select tree_key,etc from todo_item where item_nam='" & name & "'").Single()
    End Function

    Private Shared Sub Todays_work()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Report")
                             ' The second argument is the row, so row 0 here is the item just
                             ' added; the Report row is found below by its position in Item_names.
                             Select_cell(4, 0)
                             Click(Main.Tl_todaywork)
                             ' Tl_todaywork moves the item to node5 and stores today as eight
                             ' digits in year, month, day order.
                             Assert.That(Place_of("Report"), [Is].EqualTo({"node5", Today.ToString("yyyyMMdd")}))
                             Click(Main.Tb_sch)
                             Click_node(Node(MSG.MSG64))
                             Assert.That(Item_names(), [Has].Member("Report"))
                             Select_cell(4, Array.IndexOf(Item_names(), "Report"))
                             Click(Main.Tl_gotodo)
                             ' Tl_gotodo returns the item to node1 and sets its etc column to
                             ' NULL.
                             Assert.That(Place_of("Report"), [Is].EqualTo({"node1", DBNull.Value}))
                             Main.MonthCalendar1.SetDate(Today.AddDays(-2))
                             Click(Main.l_add)
                             Type_into_cell("Overdue plan")
                             ' The item is dated two days back, and Tl_alltodaywork moves it to
                             ' node5 with today's date.
                             Click(Main.Tb_weekday)
                             Click(Main.Tl_alltodaywork)
                             Assert.That(Place_of("Overdue plan"), [Is].EqualTo({"node5", Today.ToString("yyyyMMdd")}))
                         End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

End Class
