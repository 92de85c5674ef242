Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Item_tests

    Private Shared Function Items_in_file() As String()
        Return Program_run.Rows("TODO.omi", "select item_nam from todo_item where tree_key='node1' order by item_sort").Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Test>
    Public Sub Items_are_added_edited_moved_copied_marked_checked_and_deleted()
        Program_run.In_folder(AddressOf Item_work)
    End Sub

    Private Shared Sub Item_work()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Buy milk")
                             Click(Main.l_add)
                             Type_into_cell("Call Bob")
                             Assert.That(Items_in_file(), [Is].EqualTo({"Buy milk", "Call Bob"}))
                         End Sub)
        Program_run.Step(Sub()
                             Select_cell(4, 1)
                             Click(Main.l_up)
                             Assert.That(Item_names(), [Is].EqualTo({"Call Bob", "Buy milk"}))
                             Assert.That(Items_in_file(), [Is].EqualTo({"Call Bob", "Buy milk"}))
                             Select_cell(4, 1)
                             Click(Main.l_copy)
                             Assert.That(Items_in_file(), [Is].EqualTo({"Call Bob", "Buy milk", "Buy milk"}))
                             Click(Main.l_line)
                             Assert.That(Items_in_file(), [Is].EqualTo({"Call Bob", "Buy milk", "Buy milk", ""}))
                         End Sub)
        Program_run.Step(Sub()
                             Select_cell(0, 0)
                             Click(Main.ToolStripButton7)
                             Assert.That(Program_run.Rows("TODO.omi", "select item_level from todo_item where item_nam='Call Bob'").Single()(0), [Is].EqualTo(7))
                             Select_cell(4, 2)
                             Click(Main.l_dell)
                             Assert.That(Items_in_file(), [Is].EqualTo({"Call Bob", "Buy milk", ""}))
                             Check_row(0)
                         End Sub)
        Program_run.Step(Sub()
                             Assert.That(Item_names(), [Is].EqualTo({"Buy milk", ""}))
                             Assert.That(Program_run.Rows("TODO.omi", "select item_nam,close_flg from todo_record where rec_day=2222").Single(), [Is].EqualTo({"Call Bob", True}))
                             Click(Main.Tl_cflg)
                             Assert.That(Item_names(), [Is].EqualTo({"Call Bob", "Buy milk", ""}))
                         End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

    <Test>
    Public Sub A_due_date_is_set_by_dropping_the_items_date_cell_on_the_calendar()
        Program_run.In_folder(AddressOf Drop_on_the_calendar)
    End Sub

    Private Shared Sub Drop_on_the_calendar()
        Dim due As Date = New Date(Today.Year, Today.Month, If(Today.Day = 20, 21, 20))
        Dim mouse As Diagnostics.Process = Nothing
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Pay rent")
                             mouse = Drag(On_screen(3, 0), On_screen(due))
                         End Sub)
        ' Mono now and then misses the start of a drag from a grid cell; the user then drags again.
        Program_run.Step_when(Function()
                                  If Not mouse.HasExited Then Return False
                                  If CInt(Program_run.Rows("TODO.omi", "select item_limit from todo_item where item_nam='Pay rent'").Single()(0)) <> 0 Then Return True
                                  mouse = Drag(On_screen(3, 0), On_screen(due))
                                  Return False
                              End Function,
                              Sub()
                                  Assert.That(Program_run.Rows("TODO.omi", "select item_limit from todo_item where item_nam='Pay rent'").Single()(0), [Is].EqualTo(CInt(due.ToString("yyyyMMdd"))))
                                  Click(Main.l_add)
                                  Type_into_cell("No date")
                                  Click(Main.Tl_sort)
                                  Assert.That(Item_names(), [Is].EqualTo({"No date", "Pay rent"}))
                                  Select_cell(3, 1)
                                  Click(Main.l_clear)
                                  Assert.That(Program_run.Rows("TODO.omi", "select item_limit from todo_item where item_nam='Pay rent'").Single()(0), [Is].EqualTo(0))
                              End Sub)
        Start()
    End Sub

End Class
