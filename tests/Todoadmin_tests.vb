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
                             ' For a fresh file, RadioButton2 is chosen and disabled, and
                             ' CheckBox1 is unchecked but enabled.
                             Assert.That(Admin.RadioButton2.Checked And Not Admin.RadioButton1.Checked And Not Admin.RadioButton3.Checked)
                             Assert.That(Admin.CheckBox1.Checked, [Is].False)
                             Assert.That(Admin.CheckBox1.Enabled And Not Admin.RadioButton2.Enabled)
                         End Sub)
        Start_admin()
        Assert.That(Program_run.Messages, [Is].Empty)
    End Sub

    <Test>
    Public Sub Apply_writes_the_association_and_the_startup_entry_and_reset_puts_the_choices_back()
        ' The three runs share one folder and depend on their order. Apply_no_association expects
        ' the choices applied by the first run, and the last run deletes the Run value it sets.
        Dim folder As String = Program_run.In_folder(AddressOf First_start)
        Program_run.In_folder(AddressOf Apply_association_and_startup, folder)
        Program_run.In_folder(AddressOf Apply_no_association, folder)
        Program_run.In_folder(AddressOf Another_startup_file_is_left_alone, folder)
    End Sub

    Private Shared Function Registry_value(ByVal key As String, ByVal name As String) As Object
        ' Registry.GetValue gives Nothing for a missing value and also when the key itself is
        ' missing.
        Return Microsoft.Win32.Registry.GetValue(key, name, Nothing)
    End Function

    Private Shared Sub Apply_association_and_startup()
        Program_run.Step(Sub()
                             ' CheckBox1 writes the .omi association and RadioButton3 writes the
                             ' Run entry with the data file's path, as the assertions after Start
                             ' check. Button2 applies them, and "OK" answers the MSG3 message.
                             Admin.CheckBox1.Checked = True
                             Admin.RadioButton3.Checked = True
                             Program_run.Answer("OK")
                             Admin.Button2.PerformClick()
                         End Sub)
        Start_admin()
        Assert.That(Registry_value("HKEY_CLASSES_ROOT\.omi", ""), [Is].EqualTo("omifile"))
        Assert.That(CStr(Registry_value("HKEY_CLASSES_ROOT\omifile\Shell\Open\Command", "")), [Does].Contain("TODOchecker.exe"))
        Assert.That(Registry_value("HKEY_CLASSES_ROOT\omifile\Shell\Open", ""), [Is].EqualTo(Global.todoadmin.msga.MSG4))
        Assert.That(Registry_value("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "TODOchecker"), [Is].EqualTo(Program_run.Folder & "\TODO.omi"))
        Assert.That(Program_run.Messages, [Is].EqualTo({Global.todoadmin.msga.MSG3}))
    End Sub

    Private Shared Sub Another_startup_file_is_left_alone()
        ' A Run entry that points to another file makes the dialog choose RadioButton1 and disable
        ' CheckBox1. The entry is deleted after the run so the registry does not keep it.
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "TODOchecker", "/elsewhere/other.omi")
        Program_run.Step(Sub() Assert.That(Admin.RadioButton1.Checked And Not Admin.CheckBox1.Enabled))
        Start_admin()
        Using run As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            run.DeleteValue("TODOchecker")
        End Using
    End Sub

    Private Shared Sub Apply_no_association()
        Program_run.Step(Sub()
                             Assert.That(Admin.CheckBox1.Checked And Admin.RadioButton3.Checked)
                             ' Button1 puts the choices back to RadioButton2 with CheckBox1
                             ' unchecked. Applying them removes the open command and the Run
                             ' value.
                             Admin.Button1.PerformClick()
                             Assert.That(Admin.RadioButton2.Checked And Not Admin.CheckBox1.Checked)
                             Program_run.Answer("OK")
                             Admin.Button2.PerformClick()
                         End Sub)
        Start_admin()
        Assert.That(Registry_value("HKEY_CLASSES_ROOT\omifile\Shell\Open\Command", ""), [Is].Null)
        Assert.That(Registry_value("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "TODOchecker"), [Is].Null)
        Assert.That(Program_run.Messages, [Is].EqualTo({Global.todoadmin.msga.MSG3}))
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
