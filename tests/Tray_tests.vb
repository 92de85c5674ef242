Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Tray_tests

    Private Shared Sub Tray_click(ByVal button As MouseButtons)
        ' Raise calls the named event method with a single click of the given button at 0,0.
        Raise(Tray.NotifyIcon1, "OnMouseDown", New MouseEventArgs(button, 1, 0, 0, 0))
    End Sub

    <Test>
    Public Sub The_tray_icon_shows_and_hides_the_window_and_its_lists_show_in_the_balloon()
        Program_run.In_folder(AddressOf Tray_work)
    End Sub

    Private Shared Sub Tray_work()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             ' A left click toggles the main window: the first click hides it and
                             ' the second shows it again.
                             Tray_click(MouseButtons.Left)
                             Assert.That(Main.Visible, [Is].False)
                             Tray_click(MouseButtons.Left)
                             Assert.That(Main.Visible)
                             Tray_click(MouseButtons.Middle)
                             ' A middle click shows the balloon. Its title ends with the item
                             ' count (0 here) and a Chr(0).
                             Assert.That(Tray.NotifyIcon1.BalloonTipTitle, [Is].EqualTo(MSG.BMSG1 & "0" & Chr(0)))
                             Assert.That(Tray.NotifyIcon1.BalloonTipText, [Is].EqualTo(MSG.MSG3 & Chr(0)))
                             ' The daily-task list of a new file holds two items, MSG69 and MSG70;
                             ' MSG70 is also the closing record that Settings_tests counts.
                             Click(Tray.C_Dtask)
                             Assert.That(Tray.NotifyIcon1.BalloonTipTitle, [Is].EqualTo(MSG.BMSG3 & "2" & Chr(0)))
                             Assert.That(Tray.NotifyIcon1.BalloonTipText, [Does].Contain(MSG.MSG69).And.Contain(MSG.MSG70))
                             ' Every other list is empty in a new file, so each title ends with a
                             ' count of 0.
                             For Each list In {Tray.C_limit, Tray.C_soonlimit, Tray.C_Wtask, Tray.C_Mtask, Tray.C_Stask}
                                 Click(list)
                                 Assert.That(Tray.NotifyIcon1.BalloonTipTitle, [Does].EndWith("0" & Chr(0)))
                             Next
                             ' Closing from the tray ends the program, which lets Start return.
                             Click(Tray.C_close)
                         End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

End Class
