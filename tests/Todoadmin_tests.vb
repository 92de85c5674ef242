Imports System.IO
Imports NUnit.Framework

<TestFixture>
Public Class Todoadmin_tests

    Private Shared ReadOnly Property Admin As Global.todoadmin.todoadmin
        Get
            Return Global.todoadmin.My.MyProject.Forms.todoadmin
        End Get
    End Property

    Private Shared Sub Start_admin()
        Program_run.Run(AddressOf Global.todoadmin.todoadmin.Main, Global.todoadmin.My.MyProject.Application)
    End Sub

    ' TODOchecker's first start, which leaves TODOchecker.ini and TODO.omi in the folder.
    Friend Shared Sub First_start()
        Program_run.Answer("No")
        Program_run.Run(AddressOf TODOchecker.todomain.Main, TODOchecker.My.MyProject.Application)
    End Sub

    <Test>
    Public Sub The_dialog_shows_the_state_of_the_registry_for_the_file_of_TODOchecker_ini()
        Program_run.In_folder(AddressOf Loads_state, Program_run.In_folder(AddressOf First_start))
    End Sub

    Private Shared Sub Loads_state()
        Program_run.Step(Sub()
                             Assert.That(Admin.RadioButton2.Checked And Not Admin.RadioButton1.Checked And Not Admin.RadioButton3.Checked)
                             Assert.That(Admin.CheckBox1.Checked, [Is].False)
                             Assert.That(Admin.CheckBox1.Enabled And Not Admin.RadioButton2.Enabled)
                         End Sub)
        Start_admin()
        Assert.That(Program_run.Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub Without_TODOchecker_ini_it_warns_and_closes()
        Program_run.In_folder(AddressOf Warns_without_ini)
    End Sub

    Private Shared Sub Warns_without_ini()
        Start_admin()
        Assert.That(Program_run.Messages, [Is].EqualTo({Global.todoadmin.msga.MSG2}))
        Assert.That(Global.todoadmin.msga.MSG2, [Does].StartWith("TODOchecker.ini cannot be opened"))
    End Sub

    <Test>
    Public Sub Without_the_startup_row_it_warns_and_closes()
        Program_run.In_folder(AddressOf Warns_without_row, Program_run.In_folder(AddressOf First_start))
    End Sub

    Private Shared Sub Warns_without_row()
        Program_run.Rows("TODOchecker.ini", "delete from all_todo_status where status_id=200")
        Start_admin()
        Assert.That(Program_run.Messages, [Is].EqualTo({Global.todoadmin.msga.MSG1}))
    End Sub

End Class
