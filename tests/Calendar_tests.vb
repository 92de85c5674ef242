Imports NUnit.Framework
Imports TODOchecker

''' <summary>
''' Checks over two runs of the program in one folder that a schedule item's date, changed in the
''' grid's date column, moves its bold mark on the month calendar, is stored, and is shown after a
''' restart. The inner In_folder call runs first and returns its folder, which the outer call
''' reuses, so the second start reads the file the first run wrote.
''' </summary>
<TestFixture>
Public Class Calendar_tests

    ''' <summary>
    ''' Shared so that both runs compare against the same day, two days after today.
    ''' </summary>
    Private Shared ReadOnly Moved_to As Date = Today.AddDays(2)

    <Test>
    Public Sub A_date_picked_in_the_date_column_moves_the_schedule_item()
        Program_run.In_folder(AddressOf Shows_the_moved_item, Program_run.In_folder(AddressOf Pick_a_date))
    End Sub

    Private Shared Sub Pick_a_date()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click_node(Node(MSG.MSG64))
                             Click(Main.l_add)
                             Type_into_cell("Dentist")
                             ' A new item starts on today, so today is bolded before the edit.
                             Assert.That(Main.MonthCalendar1.BoldedDates, [Has].Member(Today))
                             Select_cell(2, 0)
                             Main.DataGridView1.BeginEdit(True)
                             CType(Main.DataGridView1.EditingControl, DateTimePicker).Value = Moved_to
                             Main.DataGridView1.EndEdit()
                             Assert.That(Main.MonthCalendar1.BoldedDates, [Has].Member(Moved_to).And.No.Member(Today))
                         End Sub)
        Start()
        ' Read after the program has ended; the etc column holds the day as eight digits: year,
        ' month, day.
        Assert.That(Program_run.Rows("TODO.omi", "select etc from todo_item where item_nam='Dentist'").Single()(0), [Is].EqualTo(Moved_to.ToString("yyyyMMdd")))
    End Sub

    Private Shared Sub Shows_the_moved_item()
        Program_run.Step(Sub()
                             Main.MonthCalendar1.SetDate(Moved_to)
                             Assert.That(Item_names(), [Has].Member("Dentist"))
                             Assert.That(Main.DataGridView1.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(4).Value) = "Dentist").Cells(2).FormattedValue, [Is].EqualTo(Moved_to.ToString("yyyy/MM/dd")))
                         End Sub)
        Start()
    End Sub

End Class
