Imports System.IO
Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Report_tests

    ''' <summary>The next export dialog writes to the given file with its own defaults.</summary>
    Private Shared Sub Export_to(ByVal file_name As String)
        ' Answer registers the handler for the next export form, which clicks Button1 so the
        ' form's own defaults are kept, and Choose_file supplies the path. Both are queued before
        ' the click that opens the dialog, so callers run Export_to before clicking the report or
        ' CSV button.
        Program_run.Answer(Sub(f As export) f.Button1.PerformClick())
        Choose_file(file_name)
    End Sub

    <Test>
    Public Sub The_report_lists_the_days_finished_work_and_the_last_report_opens()
        ' In_folder runs Reports in its own folder, which Reports reads back as Program_run.Folder
        ' to place the report file.
        Program_run.In_folder(AddressOf Reports)
    End Sub

    Private Shared Sub Reports()
        Dim report As String = Path.Combine(Program_run.Folder, "report.txt")
        ' Record_openings is called before the start so that Opened(2) below holds the third
        ' recorded opening, a pair of paths.
        Record_openings()
        ' "No" declines the first yes/no prompt; Start_tests shows that "Yes" there brings in the
        ' tutorial items.
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             ' The new row goes into the MSG47 category.
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Mow the lawn")
                             ' Checking row 0 marks the task as finished, which is what puts "Mow
                             ' the lawn" into the exported report.
                             Check_row(0)
                             Export_to(report)
                             Click(Main.Tf_report)
                             Assert.That(File.ReadAllText(report), [Does].Contain("Mow the lawn"))
                             ' Compare with last year: a task finished a year and three days ago.
                             Program_run.Rows("TODO.omi", "insert into todo_record values(9999,2222,'node1','Todo',9999,'Paint the fence',true,'','" & Today.AddYears(-1).AddDays(3).ToString("yyyy\/MM\/dd") & "',null)")
                             ' The row inserted above writes its date with escaped slashes so that
                             ' the separator stays "/" in any culture. Last report opens two
                             ' files: the report exported before and a temp.txt comparison with
                             ' last year, which must show the inserted task.
                             Click(Main.Tf_Lastreport)
                             Assert.That(Opened(2)(0), [Is].EqualTo(report))
                             Assert.That(Opened(2)(1), [Does].EndWith("temp.txt"))
                             Assert.That(File.ReadAllText(Opened(2)(1)), [Does].Contain("Paint the fence"))
                         End Sub)
        Start()
    End Sub

    <Test>
    Public Sub A_category_exported_as_CSV_is_imported_into_another_and_a_wrong_file_is_refused()
        Program_run.In_folder(AddressOf Csv_round_trip)
    End Sub

    Private Shared Sub Csv_round_trip()
        Dim csv As String = Path.Combine(Program_run.Folder, "todo.csv")
        Dim wrong As String = Path.Combine(Program_run.Folder, "wrong.csv")
        ' A two-column file whose header does not start with MSG.EMSG6, unlike an exported file
        ' (asserted at the CSV check), kept as the file the import must refuse.
        File.WriteAllText(wrong, "Name,Item" & vbCrLf & "a,b" & vbCrLf)
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             ' The comma in "Fix, the bike" comes back as "Fix; the bike" after
                             ' the round trip, the same comma-to-semicolon change that VbCrLfCheng
                             ' makes in Rule_tests.
                             For Each name As String In {"Buy bread", "Fix, the bike"}
                                 Click(Main.l_add)
                                 Type_into_cell(name)
                             Next
                             Export_to(csv)
                             Program_run.Answer("OK")
                             Click(Main.t_csv)
                             Assert.That(File.ReadAllLines(csv)(0), [Does].StartWith(MSG.EMSG6 & ","))
                             Click(Main.Tb_memo)
                             Click_node(Node(MSG.MSG46))
                             ' As with Export_to, the file is chosen before the click that asks
                             ' for it.
                             Choose_file(csv)
                             Click(Main.Tt_input_csv)
                             Assert.That(Item_names(), [Is].EqualTo({"Buy bread", "Fix; the bike"}))
                             ' The import is started with MSG46 selected, yet the tree is expected
                             ' to show MSG47 afterwards.
                             Assert.That(Main.TreeView1.SelectedNode.Text, [Is].EqualTo(MSG.MSG47))
                             Choose_file(wrong)
                             Program_run.Answer("OK")
                             Click(Main.Tt_input_csv)
                         End Sub)
        Start()
        ' MSG73 is the message that several first starts show; the other two match the two queued
        ' "OK" answers, for the CSV export and for the refused import.
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73, MSG.EMSG3, MSG.MSG72}))
    End Sub

End Class
