Imports System.IO
Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Start_tests

    <Test>
    Public Sub A_first_start_in_an_empty_folder_creates_the_files_with_the_default_categories()
        Program_run.In_folder(AddressOf First_start)
    End Sub

    Private Shared Sub First_start()
        Program_run.Answer("No")
        Program_run.Run(AddressOf todomain.Main, TODOchecker.My.MyProject.Application)
        Dim names As IEnumerable(Of Object) = Program_run.Rows("TODO.omi", "select tree_nam from todo_tree").Select(Function(r) r(0))
        Assert.That(names, [Is].EquivalentTo({MSG.MSG46, MSG.MSG47, MSG.MSG48, MSG.MSG49, MSG.MSG50, MSG.MSG64, MSG.MSG74, MSG.MSG75, MSG.MSG76, MSG.MSG77}))
        Assert.That(Program_run.Rows("TODOchecker.ini", "select etc from all_todo_status where status_id=200").Single()(0), [Is].EqualTo(Program_run.Folder & "\TODO.omi"))
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

    <Test>
    Public Sub A_first_start_with_the_tutorial_then_a_start_with_another_file()
        Dim folder As String = Program_run.In_folder(AddressOf With_tutorial)
        IO.File.Copy(Path.Combine(folder, "TODO.omi"), Path.Combine(folder, "copy.omi"))
        Program_run.In_folder(AddressOf With_file_argument, folder)
    End Sub

    Private Shared Sub With_tutorial()
        ' "Yes" accepts the tutorial, which adds tutorial items such as the one checked here.
        Program_run.Answer("Yes")
        Program_run.Step(Sub() Assert.That(Checker.Item_names(), [Has].Member("Let's add todays Plan.")))
        Checker.Start()
    End Sub

    Private Shared Sub With_file_argument()
        Dim other As String = Path.Combine(Program_run.Folder, "copy.omi")
        Program_run.Rows("copy.omi", "update todo_item set item_nam='Only in the copy' where item_nam='Let''s set the mark.'")
        Program_run.Step(Sub()
                             Assert.That(Checker.Main.Text, [Is].EqualTo(MSG.Title & " - " & other))
                             Assert.That(Checker.Item_names(), [Has].Member("Only in the copy"))
                         End Sub)
        Checker.Start(other)
        ' Opening an existing file shows no message, unlike the first starts, which show MSG73.
        Assert.That(Program_run.Messages, [Is].Empty)
    End Sub

End Class
