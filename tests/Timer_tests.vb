Imports NUnit.Framework
Imports TODOchecker

''' <summary>
''' The reminders of start.Timer1 come at set minutes of the clock: run.sh runs these tests with the
''' clock at 08:59:57 (faketime), so that the tick is at 09:00 and reminds of what is due at 09:10.
''' </summary>
<TestFixture, Category("Clock")>
Public Class Timer_tests

    <Test>
    Public Sub At_ten_to_an_items_time_the_timer_reminds_with_a_balloon_a_note_and_a_mail()
        Using server As New Mail_server
            Program_run.In_folder(AddressOf Remind, data:=CStr(server.Port))
            Assert.That(server.Mails().Single(), [Does].Contain("Dentist").And.Contains("Stretch"))
        End Using
    End Sub

    Private Shared Sub Remind()
        Program_run.Answer("No")
        ' The first step waits for 09:00; run.sh starts the clock a few seconds before.
        Program_run.Step_when(Function() TimeOfDay.Hour * 100 + TimeOfDay.Minute = 900,
                         Sub()
                             Set_mail(False, True)
                             Click_node(Node(MSG.MSG64))
                             Click(Main.l_add)
                             Type_into_cell("Dentist")
                             Program_run.Rows("TODO.omi", "update todo_item set item_limit=910 where item_nam='Dentist' or item_nam='" & MSG.MSG69.Replace("'", "''") & "'")
                             Program_run.Rows("TODO.omi", "update todo_item set item_nam='Stretch' where item_nam='" & MSG.MSG69.Replace("'", "''") & "'")
                             Raise(Tray.Timer1, "OnTick", EventArgs.Empty)
                             Assert.That(Tray.NotifyIcon1.BalloonTipTitle, [Is].EqualTo(MSG.SMSG12 & Chr(0)))
                             Assert.That(Tray.NotifyIcon1.BalloonTipText, [Does].Contain("Dentist").And.Contains("Stretch"))
                             Assert.That(Notes().Select(Function(n) n.Label1.Text), [Is].EquivalentTo({"Dentist", "Stretch"}))
                         End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73, MSG.KMSG1}))
    End Sub

End Class
