Imports NUnit.Framework
Imports TODOchecker

''' <summary>The rules that the jobs rest on: SQL text, day keys, the counters, the sort and the new file's settings.</summary>
<TestFixture>
Public Class Rule_tests

    <Test>
    Public Sub Text_for_SQL_is_quoted_with_doubled_apostrophes_and_day_keys_convert_both_ways()
        Dim name As String = "Bob's list"
        ' Cheng wraps the text in apostrophes and doubles inner ones: Bob's list becomes 'Bob''s
        ' list'. Because the caller's variable is changed as well, a second Cheng on name would
        ' start from the doubled text.
        Assert.That(text_cheng.Cheng(name), [Is].EqualTo("'Bob''s list'"))
        Assert.That(name, [Is].EqualTo("Bob''s list"), "Cheng doubles the apostrophes of its argument too")
        Assert.That(text_cheng.Cheng(""), [Is].EqualTo("''"))
        ' The two characters of vbCrLf become two spaces and the comma becomes a semicolon:
        ' "a\r\nb,c" gives "a  b;c".
        Assert.That(text_cheng.VbCrLfCheng("a" & vbCrLf & "b,c"), [Is].EqualTo("a  b;c"))
        ' Day keys are yyyymmdd integers: 20260305 reads as 2026/03/05, and 5 March 2026 converts
        ' back to 20260305.
        Assert.That(text_cheng.IChengS(20260305), [Is].EqualTo("2026/03/05"))
        Assert.That(text_cheng.DChengI(New Date(2026, 3, 5)), [Is].EqualTo(20260305))
    End Sub

    <Test>
    Public Sub The_sort_orders_rows_by_date_then_time_then_position_and_descending_reverses_it()
        ' With no new-row line, only the four added rows are sorted and read back.
        Dim grid As New DataGridView With {.AllowUserToAddRows = False}
        For i As Integer = 0 To 6
            grid.Columns.Add("C" & i, "C" & i)
        Next
        ' Column 2 holds the date, column 3 the time, column 4 the label and column 6 the
        ' position.
        grid.Rows.Add(Nothing, 0, "2026/03/05", "10:00", "b", "", "2")
        grid.Rows.Add(Nothing, 0, "2026/03/04", "12:00", "a", "", "3")
        grid.Rows.Add(Nothing, 0, "2026/03/05", "09:00", "c", "", "1")
        grid.Rows.Add(Nothing, 0, "2026/03/05", "09:00", "d", "", "0")
        ' Ascending trace: a (03/04) comes first. d and c share 03/05 09:00, so position 0 puts d
        ' before position 1 (c). b at 10:00 comes last.
        grid.Sort(New define.CustomComparer(SortOrder.Ascending))
        Assert.That(grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(4).Value), [Is].EqualTo({"a", "d", "c", "b"}))
        grid.Sort(New define.CustomComparer(SortOrder.Descending))
        Assert.That(grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(4).Value), [Is].EqualTo({"b", "c", "d", "a"}))
    End Sub

    <Test>
    Public Sub A_new_file_holds_the_settings_rows_and_CountN_numbers_from_status_id_plus_14()
        Program_run.In_folder(AddressOf New_file_rules)
    End Sub

    Private Shared Sub New_file_rules()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             ' Counts the default settings rows of the current user for each
                             ' status_id from 10 to 70.
                             Dim rows_per_id As Integer() = {10, 20, 30, 40, 50, 60, 70}.Select(Function(id) CInt(Program_run.Rows("TODO.omi", "select count(*) from todo_status where status_id=" & id & " and user_nam='" & define.User_N & "'").Single()(0))).ToArray()
                             Assert.That(rows_per_id, [Is].EqualTo({24, 3, 8, 4, 7, 2, 3}))
                             Dim before As Integer = CInt(Program_run.Rows("TODO.omi", "select status_value from todo_status where status_id=15").Single()(0))
                             Dim counter As Integer = 1
                             ' With counter = 1, CountN returns the stored value of status_id 15
                             ' (1 + 14) and leaves counter at 15. It also stores value + 1 and
                             ' sets New_nodeKey. For example, a stored 5 returns 5, gives the key
                             ' "node5" and stores 6.
                             Assert.That(count.CountN(counter), [Is].EqualTo(before))
                             Assert.That(counter, [Is].EqualTo(15))
                             Assert.That(define.New_nodeKey, [Is].EqualTo("node" & before))
                             Assert.That(Program_run.Rows("TODO.omi", "select status_value from todo_status where status_id=15").Single()(0), [Is].EqualTo(before + 1))
                         End Sub)
        Checker.Start()
    End Sub

End Class
