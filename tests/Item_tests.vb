Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Item_tests

    Private Shared Function Items_in_file() As String()
        ' Rows counts the select's columns from the commas before " from ", so each row here holds
        ' one value, item_nam.
        Return Program_run.Rows("TODO.omi", "select item_nam from todo_item where tree_key='node1' order by item_sort").Select(Function(r) CStr(r(0))).ToArray()
    End Function

    <Test>
    Public Sub Items_are_added_edited_moved_copied_marked_checked_and_deleted()
        Program_run.In_folder(AddressOf Item_work)
    End Sub

    Private Shared Sub Item_work()
        ' The queued "No" goes to the first message box. Any box after it finds no string answer,
        ' and Answer_dialog picks No or Cancel there.
        Program_run.Answer("No")
        ' A step runs on the program's UI thread once the main window is visible and no modal
        ' dialog is open. Each click inside it completes before the next.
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
                             ' Column 4, row 1 is the name cell of "Call Bob". Up moves it above
                             ' "Buy milk", and the move shows in both the grid and the file.
                             Select_cell(4, 1)
                             Click(Main.l_up)
                             Assert.That(Item_names(), [Is].EqualTo({"Call Bob", "Buy milk"}))
                             Assert.That(Items_in_file(), [Is].EqualTo({"Call Bob", "Buy milk"}))
                             ' After the move, row 1 holds "Buy milk", so Copy duplicates it
                             ' directly after itself: Call Bob, Buy milk, Buy milk.
                             Select_cell(4, 1)
                             Click(Main.l_copy)
                             Assert.That(Items_in_file(), [Is].EqualTo({"Call Bob", "Buy milk", "Buy milk"}))
                             ' Line adds a fourth item with an empty name at the end.
                             Click(Main.l_line)
                             Assert.That(Items_in_file(), [Is].EqualTo({"Call Bob", "Buy milk", "Buy milk", ""}))
                         End Sub)
        Program_run.Step(Sub()
                             ' Row 0 is "Call Bob". The file then holds item_level 7 for it.
                             Select_cell(0, 0)
                             Click(Main.ToolStripButton7)
                             Assert.That(Program_run.Rows("TODO.omi", "select item_level from todo_item where item_nam='Call Bob'").Single()(0), [Is].EqualTo(7))
                             ' Row 2 is the copied "Buy milk", so deleting it leaves three names.
                             Select_cell(4, 2)
                             Click(Main.l_dell)
                             Assert.That(Items_in_file(), [Is].EqualTo({"Call Bob", "Buy milk", ""}))
                             ' Check_row(0) ticks "Call Bob". Its effects are asserted in the next
                             ' step, after the message loop has run.
                             Check_row(0)
                         End Sub)
        Program_run.Step(Sub()
                             Assert.That(Item_names(), [Is].EqualTo({"Buy milk", ""}))
                             Assert.That(Program_run.Rows("TODO.omi", "select item_nam,close_flg from todo_record where rec_day=2222").Single(), [Is].EqualTo({"Call Bob", True}))
                             Click(Main.Tl_cflg)
                             Assert.That(Item_names(), [Is].EqualTo({"Call Bob", "Buy milk", ""}))
                         End Sub)
        ' Answer and Step only queue their work, so nothing above has run before this line.
        Start()
        ' Messages holds every message box text in the order shown; exactly one, MSG73, is
        ' expected over the whole run.
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

    <Test>
    Public Sub Clicks_and_keys_on_the_grid_act_on_the_cell_under_the_mouse()
        Program_run.In_folder(AddressOf Mouse_and_keys)
    End Sub

    Private Shared Sub Mouse_and_keys()
        ' Holds the process that plays real mouse and key input. Every Step_when below waits for
        ' user.HasExited, so a step never starts while input is still being delivered.
        Dim user As Diagnostics.Process = Nothing
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             For Each name As String In {"One", "Two", "Three", "Four"}
                                 Click(Main.l_add)
                                 Type_into_cell(name)
                             Next
                             ' Click_cell returns at once with the input process. The condition of
                             ' the next step waits for it to end and for row 0 to be current.
                             user = Click_cell(0, 0)
                         End Sub)
        ' (The splash form stays over the middle of the grid where no window manager hides it.)
        Program_run.Step_when(Function() user.HasExited AndAlso Main.DataGridView1.CurrentCell.RowIndex = 0, Sub() user = Click_cell(0, 2))
        ' The click on row 3 of 4 leaves that cell alone selected, so that up and down are offered.
        Program_run.Step_when(Function() user.HasExited AndAlso Main.DataGridView1.CurrentCell.RowIndex = 2,
                              Sub()
                                  ' Only row 2 remains selected, so the selection is one cell
                                  ' rather than the rows dragged over.
                                  Assert.That(Main.DataGridView1.SelectedCells.Cast(Of DataGridViewCell)().Select(Function(c) c.RowIndex), [Is].EqualTo({2}))
                                  Assert.That(Main.l_up.Enabled And Main.l_down.Enabled)
                                  ' An empty name entered with Return is refused and the list comes back.
                                  Program_run.Answer("OK")
                                  ' Trace: F2 opens the editor on row 1's name, End and shift+Home
                                  ' select all of "Two", BackSpace empties it, and Return commits
                                  ' "". The queued "OK" answers the refusal box.
                                  user = Click_cell(4, 1, "F2", "End", "shift+Home", "BackSpace", "Return")
                              End Sub)
        ' Two messages means MSG73 and the refusal (MSG13 in the final list) have both been shown.
        Program_run.Step_when(Function() user.HasExited AndAlso Program_run.Messages.Count = 2,
                              Sub()
                                  ' "Two" is still in the file, so the empty name was not saved.
                                  Assert.That(Items_in_file(), [Is].EqualTo({"One", "Two", "Three", "Four"}))
                                  ' A done item shows a ticked box, and one click opens it again.
                                  Check_row(1)
                                  ' Tl_cflg shows done items, so the ticked "Two" stays visible,
                                  ' and column 1 of row 1 formats as True.
                                  Click(Main.Tl_cflg)
                                  Assert.That(Main.DataGridView1(1, 1).FormattedValue, [Is].EqualTo(True))
                                  ' One click on that box clears it. The next step checks
                                  ' close_flg False for "Two" in the file.
                                  user = Click_cell(1, 1)
                              End Sub)
        Program_run.Step_when(Function() user.HasExited,
                              Sub()
                                  Assert.That(Program_run.Rows("TODO.omi", "select close_flg from todo_record where item_nam='Two'").Single()(0), [Is].EqualTo(False))
                                  ' F2 alone opens the editor with nothing typed. The next
                                  ' condition waits for IsCurrentCellInEditMode before pressing
                                  ' Up.
                                  user = Click_cell(4, 1, "F2")
                              End Sub)
        ' Up under an edit box with nothing typed in it, and a click elsewhere, rename nothing.
        Program_run.Step_when(Function() user.HasExited AndAlso Main.DataGridView1.IsCurrentCellInEditMode,
                              Sub()
                                  Click(Main.l_up)
                                  user = Click_cell(0, 1)
                              End Sub)
        ' A name typed after Add goes to the new item.
        Program_run.Step_when(Function() user.HasExited,
                              Sub()
                                  ' Up moved "Two" above "One", and the click on row 0 left its
                                  ' name unchanged.
                                  Assert.That(Items_in_file(), [Is].EqualTo({"Two", "One", "Three", "Four"}))
                                  Click(Main.l_add)
                                  ' shift+f types a capital F, so the keys make "Five", and Return
                                  ' commits it to the item that Add just made.
                                  user = Press("shift+f", "i", "v", "e", "Return")
                              End Sub)
        Program_run.Step_when(Function() user.HasExited,
                              Sub()
                                  Assert.That(Items_in_file(), [Is].EqualTo({"Two", "One", "Three", "Four", "Five"}))
                                  ' Row 3 is "Four" (order Two, One, Three, Four, Five). F2 then
                                  ' Return commits it unchanged and moves to row 4, the last row,
                                  ' where Up is offered and Down is not.
                                  user = Click_cell(4, 3, "F2", "Return")
                              End Sub)
        ' The toolbar follows the cell that Return and the arrow keys move to.
        Program_run.Step_when(Function() user.HasExited,
                              Sub()
                                  Assert.That(Main.l_up.Enabled And Not Main.l_down.Enabled)
                                  ' From row 4, four Ups reach row 0 and Left moves to column 3.
                                  ' On the first row, Down and Clear are offered and Up is not.
                                  user = Press("Up", "Up", "Up", "Up", "Left")
                              End Sub)
        Program_run.Step_when(Function() user.HasExited,
                              Sub()
                                  Assert.That(Not Main.l_up.Enabled And Main.l_down.Enabled And Main.l_clear.Enabled)
                                  ' In a 14 point font the rows grow to show the names.
                                  Change_settings(Sub(f As kanri) f.NumericUpDown1.Value = 14)
                                  ' The row must be taller than the name column's font height plus
                                  ' one pixel, so the row has grown to fit the text.
                                  Assert.That(Main.DataGridView1.Rows(0).Height, [Is].GreaterThan(Main.DataGridView1.Columns(4).DefaultCellStyle.Font.Height + 1))
                              End Sub)
        Start()
        ' Three boxes in this order: MSG73, the refusal MSG13, then KMSG1.
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73, MSG.MSG13, MSG.KMSG1}))
    End Sub

    <Test>
    Public Sub Ten_minutes_more_on_a_planned_time_carry_into_the_next_hour()
        Program_run.In_folder(AddressOf Later_by_ten_minutes)
    End Sub

    Private Shared Sub Later_by_ten_minutes()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_sch)
                             Click_node(Node(MSG.MSG64))
                             Click(Main.l_add)
                             Type_into_cell("Meeting")
                             ' This is a non-select statement, so Rows carries it out and returns
                             ' none. Clicking the node again reloads the grid from the file, which
                             ' shows 1255 as "12:55".
                             Program_run.Rows("TODO.omi", "update todo_item set item_limit=1255 where item_nam='Meeting'")
                             Click_node(Node(MSG.MSG64))
                             ' The row is found by name, since the schedule list may hold other
                             ' items before it.
                             Dim row As Integer = Array.IndexOf(Item_names(), "Meeting")
                             Assert.That(Main.DataGridView1(3, row).Value, [Is].EqualTo("12:55"))
                             Select_cell(3, row)
                             ' l_nam adds ten minutes. 12:55 becomes 13:05 and is stored as 1305,
                             ' not 1265, so the minutes carry into the hour.
                             Click(Main.l_nam)
                             Assert.That(Main.DataGridView1(3, row).Value, [Is].EqualTo("13:05"))
                             Assert.That(Program_run.Rows("TODO.omi", "select item_limit from todo_item where item_nam='Meeting'").Single()(0), [Is].EqualTo(1305))
                         End Sub)
        Start()
    End Sub

    <Test>
    Public Sub A_due_date_is_set_by_dropping_the_items_date_cell_on_the_calendar()
        Program_run.In_folder(AddressOf Drop_on_the_calendar)
    End Sub

    Private Shared Sub Drop_on_the_calendar()
        ' Four days of this month other than today, dropped on one after another, the first from a
        ' cell that is not the current one and the others from the cell that the drag before made current.
        Dim days As Date() = Enumerable.Range(20, 5).Where(Function(d) d <> Today.Day).Take(4).Select(Function(d) New Date(Today.Year, Today.Month, d)).ToArray()
        ' The last day dropped, so the final due date.
        Dim due As Date = days(3)
        Dim mouse As Diagnostics.Process = Nothing
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Pay rent")
                             ' Drags from the date cell (column 3, row 0) onto the calendar's day,
                             ' returning the input process.
                             mouse = Drag(On_screen(3, 0), On_screen(days(0)))
                         End Sub)
        For i As Integer = 1 To 3
            ' Copied into locals of the loop body, so each queued step keeps its own pair of days
            ' instead of reading i later.
            Dim dropped As Date = days(i - 1), day As Date = days(i)
            Program_run.Step_when(Function() mouse.HasExited,
                                  Sub()
                                      ' The due date is stored as the integer whose digits are the
                                      ' year, month and day, yyyyMMdd.
                                      Assert.That(Program_run.Rows("TODO.omi", "select item_limit from todo_item where item_nam='Pay rent'").Single()(0), [Is].EqualTo(CInt(dropped.ToString("yyyyMMdd"))))
                                      mouse = Drag(On_screen(3, 0), On_screen(day))
                                  End Sub)
        Next
        Program_run.Step_when(Function() mouse.HasExited,
                              Sub()
                                  Assert.That(Program_run.Rows("TODO.omi", "select item_limit from todo_item where item_nam='Pay rent'").Single()(0), [Is].EqualTo(CInt(due.ToString("yyyyMMdd"))))
                                  Click(Main.l_add)
                                  Type_into_cell("No date")
                                  ' After sorting, the item without a date comes before "Pay
                                  ' rent", which is now row 1.
                                  Click(Main.Tl_sort)
                                  Assert.That(Item_names(), [Is].EqualTo({"No date", "Pay rent"}))
                                  Select_cell(3, 1)
                                  ' Clearing the date cell of row 1 stores item_limit 0.
                                  Click(Main.l_clear)
                                  Assert.That(Program_run.Rows("TODO.omi", "select item_limit from todo_item where item_nam='Pay rent'").Single()(0), [Is].EqualTo(0))
                              End Sub)
        Start()
    End Sub

End Class
