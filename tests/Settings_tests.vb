Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Settings_tests

    <Test>
    Public Sub Saved_settings_come_back_after_a_restart_and_defaults_reset_them()
        ' The inner In_folder runs Save_settings first and returns its folder. The outer call
        ' reruns the program in that same folder, so the second start reads what the first one
        ' saved.
        Program_run.In_folder(AddressOf Settings_are_back, Program_run.In_folder(AddressOf Save_settings))
    End Sub

    Private Shared Sub Save_settings()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             ' These three boxes drive Baloon2_flg, Finish_mflg and Fusen_flg, as
                             ' the next assertion shows. The number is set to 14, away from its
                             ' default of 10.
                             Change_settings(Sub(f As kanri)
                                                 f.CheckBox2.Checked = True
                                                 f.CheckBox20.Checked = True
                                                 f.CheckBox15.Checked = False
                                                 f.NumericUpDown1.Value = 14
                                             End Sub)
                             Assert.That(define.Baloon2_flg And define.Finish_mflg And Not define.Fusen_flg)
                             ' "OK" is queued for the closing message, which is checked to start
                             ' with MSG65 or MSG66.
                             Program_run.Answer("OK")
                         End Sub)
        Start()
        Assert.That(Program_run.Messages.Last(), [Does].StartWith(MSG.MSG65).Or.StartWith(MSG.MSG66))
        ' Closing writes the day's closing record (the second daily task).
        Assert.That(Program_run.Rows("TODO.omi", "select count(*) from todo_record where item_nam='" & MSG.MSG70 & "' and rec_day=" & text_cheng.DChengI(Today)).Single()(0), [Is].EqualTo(1))
    End Sub

    Private Shared Sub Settings_are_back()
        Program_run.Step(Sub()
                             ' The handler is registered before Click(Main.edit) opens the kanri
                             ' form. It checks that the saved values came back, then uses Button13
                             ' to restore the defaults: each of the three boxes flips and the
                             ' number returns to 10.
                             Program_run.Answer(Sub(f As kanri)
                                                    Assert.That(f.CheckBox2.Checked And f.CheckBox20.Checked And Not f.CheckBox15.Checked)
                                                    Assert.That(f.NumericUpDown1.Value, [Is].EqualTo(14))
                                                    f.Button13.PerformClick()
                                                    Assert.That(Not f.CheckBox2.Checked And Not f.CheckBox20.Checked And f.CheckBox15.Checked)
                                                    Assert.That(f.NumericUpDown1.Value, [Is].EqualTo(10))
                                                    f.Close()
                                                End Sub)
                             Click(Main.edit)
                             Program_run.Answer("OK")
                         End Sub)
        Start()
    End Sub

    <Test>
    Public Sub The_settings_start_todoadmin_beside_TODOchecker_with_the_files_path()
        Program_run.In_folder(AddressOf Start_todoadmin)
    End Sub

    Private Shared Function Todoadmin_command_line() As String
        For Each pid As String In IO.Directory.GetDirectories("/proc").Select(Function(d) IO.Path.GetFileName(d)).Where(Function(d) d.All(AddressOf Char.IsDigit))
            Dim line As String = ""
            Try
                ' A process can exit between the listing and the read; the IOException is then
                ' ignored, and the empty line matches nothing.
                line = IO.File.ReadAllText("/proc/" & pid & "/cmdline").Replace(vbNullChar, " ")
            Catch ex As IO.IOException
            End Try
            If line.Contains("todoadmin.exe") Then
                Diagnostics.Process.GetProcessById(CInt(pid)).Kill()
                Return line
            End If
        Next
        Return Nothing
    End Function

    Private Shared Sub Start_todoadmin()
        Dim command_line As String = Nothing
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Program_run.Answer(Sub(f As kanri)
                                                    f.Button4.PerformClick()
                                                    f.Close()
                                                End Sub)
                             Click(Main.edit)
                         End Sub)
        Program_run.Step_when(Function()
                                  command_line = Todoadmin_command_line()
                                  Return command_line IsNot Nothing
                              End Function, Sub() Assert.That(command_line, [Does].Contain(Program_run.Folder & "/todoadmin.exe").And.Contains(Program_run.Folder & "\TODO.omi")))
        Start()
    End Sub

End Class
