Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class User_tests

    <Test>
    Public Sub A_note_sent_to_another_user_of_the_shared_file_reaches_that_user()
        Dim folder As String = Program_run.In_folder(AddressOf Alice_starts)
        Program_run.In_folder(AddressOf Bob_sends_a_note, folder)
        Program_run.In_folder(AddressOf Alice_receives_it, folder)
    End Sub

    Private Shared Sub Alice_starts()
        define.User_N = "alice"
        Checker.First_start()
    End Sub

    Private Shared Sub Bob_sends_a_note()
        define.User_N = "bob"
        Program_run.Step(Sub()
                             ' The user list shows the current user first, then the other user of
                             ' the file.
                             Assert.That(Main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text), [Is].EqualTo({"bob", "alice"}))
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Call the client")
                             ' Moving the selection from bob to alice makes alice the recipient of
                             ' the note.
                             Main.ListView1.Items(0).Selected = False
                             Main.ListView1.Items(1).Selected = True
                             Select_cell(4, 0)
                             Click(Main.l_fusen)
                             Assert.That(Notes(), [Is].Empty)
                             Assert.That(Program_run.Rows("TODO.omi", "select user_nam from todo_fusen").Single()(0), [Is].EqualTo("alice"))
                         End Sub)
        Start()
    End Sub

    Private Shared Sub Alice_receives_it()
        define.User_N = "alice"
        Program_run.Step(Sub()
                             ' On her next start, alice gets exactly one note, carrying the item's
                             ' text.
                             Assert.That(Notes().Single().Label1.Text, [Is].EqualTo("Call the client"))
                             Click(Main.Tbl_fusenSP)
                             ' Tbl_fusenSP lists the notes in the balloon, each starting with the
                             ' sender's name followed by FMSG10.
                             Assert.That(Tray.NotifyIcon1.BalloonTipText, [Does].StartWith("bob" & MSG.FMSG10))
                         End Sub)
        Start()
    End Sub

End Class
