Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Note_tests

    <Test>
    Public Sub Notes_are_made_named_checked_placed_hidden_and_removed()
        Program_run.In_folder(AddressOf Note_work)
    End Sub

    Private Shared Sub Note_work()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Tray.Cfu_todo)
                             Dim note As fusen = Notes().Single()
                             Assert.That(note.Label1.Text, [Is].EqualTo(MSG.MSG37))
                             Assert.That(note.TextBox1.Visible)
                             note.TextBox1.Text = "Water plants"
                             Raise(note, "OnDeactivate", EventArgs.Empty)
                             Assert.That(Program_run.Rows("TODO.omi", "select count(*) from todo_item where item_nam='Water plants' and tree_key='node1'").Single()(0), [Is].EqualTo(1))
                             Click(note.Cfu_removecheck)
                             Assert.That(Notes(), [Is].Empty)
                             Assert.That(Program_run.Rows("TODO.omi", "select close_flg from todo_record where item_nam='Water plants' and rec_day=2222").Single()(0), [Is].True)
                             Assert.That(Main.Tl_checkT.Text, [Is].EqualTo(MSG.BMSG9 & "1"))
                             Click(Tray.Cfu_memo)
                             Click(Notes().Single().Cfu2_week)
                             Assert.That(Notes().Select(Function(n) CInt(n.Button1.Tag)), [Is].EqualTo({0, 3}))
                             Click(Main.Tbl_fusenRU)
                             Assert.That(Notes().Select(Function(n) n.Left + n.Width), [Is].All.EqualTo(Screen.PrimaryScreen.WorkingArea.Width))
                             Assert.That(Notes()(1).Top, [Is].EqualTo(Notes()(0).Height))
                             Click(Main.Tbl_fusen)
                             Assert.That(Notes(), [Is].Empty)
                             Click(Main.Tbl_fusen)
                             Assert.That(Notes().Length, [Is].EqualTo(2))
                             Click(Notes()(0).Cfu_remove)
                             Assert.That(Program_run.Rows("TODO.omi", "select tree1_code from todo_fusen").Single()(0), [Is].EqualTo(3))
                         End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

End Class
