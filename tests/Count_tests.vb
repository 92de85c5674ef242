Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Count_tests

    <Test>
    Public Sub The_status_bar_counts_follow_the_items()
        Program_run.In_folder(AddressOf Counts)
    End Sub

    Private Shared Sub Counts()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Late")
                             Click(Main.l_add)
                             Type_into_cell("Soon")
                             ' The due dates are written in the form text_cheng.DChengI gives,
                             ' bypassing the grid: one day past for Late and three days ahead for
                             ' Soon.
                             Program_run.Rows("TODO.omi", "update todo_item set item_limit=" & text_cheng.DChengI(Today.AddDays(-1)) & " where item_nam='Late'")
                             Program_run.Rows("TODO.omi", "update todo_item set item_limit=" & text_cheng.DChengI(Today.AddDays(3)) & " where item_nam='Soon'")
                             Click(Main.Tb_sch)
                         End Sub)
        ' The counters are worked out by BackgroundWorker1, so the checks wait until it has
        ' finished.
        Program_run.Step_when(Function() Not Main.BackgroundWorker1.IsBusy,
                              Sub()
                                  Assert.That(Main.Tb_limit.Text, [Is].EqualTo(MSG.BMSG1 & "1"))
                                  Assert.That(Main.Tb_soonlimit.Text, [Is].EqualTo(MSG.BMSG2 & "1"))
                                  ' Both items count here: the overdue one and the one due soon.
                                  Assert.That(Main.Tb_Dtask.Text, [Is].EqualTo(MSG.BMSG3 & "2"))
                                  Assert.That(Main.Tb_Stask.Text, [Is].EqualTo(MSG.BMSG6 & "0"))
                                  Click_node(Node(MSG.MSG64))
                                  Click(Main.l_add)
                                  Type_into_cell("Dentist")
                                  Assert.That(Main.Tb_Stask.Text, [Is].EqualTo(MSG.BMSG6 & "1"))
                                  Check_row(Main.DataGridView1.Rows.Count - 1)
                                  ' Checking the schedule item's box takes it off the open
                                  ' schedule count and adds it to the checked one.
                                  Assert.That(Main.Tb_Stask.Text, [Is].EqualTo(MSG.BMSG6 & "0"))
                                  Assert.That(Main.Tl_checkS.Text, [Is].EqualTo(MSG.BMSG7 & "1"))
                              End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

    <Test>
    Public Sub With_the_overdue_mail_on_a_start_mails_the_overdue_items()
        Using server As New Mail_server
            ' The first run only saves the mail settings and the overdue item, and the server
            ' receives nothing from it.
            Dim folder As String = Program_run.In_folder(AddressOf Set_overdue_mail, data:=CStr(server.Port))
            Assert.That(server.Mails(), [Is].Empty)
            Program_run.In_folder(AddressOf Start_with_overdue_mail, folder)
            ' The second start, in the same folder, sends exactly one mail naming the overdue
            ' item.
            Assert.That(server.Mails().Single(), [Does].Contain("Subject: TodoChecker4 Task Notifications").And.Contains("have become Due-date").And.Contains("Late"))
        End Using
    End Sub

    Private Shared Sub Set_overdue_mail()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Set_mail(True)
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Late")
                             Program_run.Rows("TODO.omi", "update todo_item set item_limit=" & text_cheng.DChengI(Today.AddDays(-1)) & " where item_nam='Late'")
                         End Sub)
        Start()
    End Sub

    Private Shared Sub Start_with_overdue_mail()
        Start()
        Assert.That(Program_run.Messages, [Is].Empty)
    End Sub

End Class
