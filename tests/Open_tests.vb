Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Open_tests

    <Test>
    Public Sub Start_opens_an_items_record_and_Clip_copies_it()
        Program_run.In_folder(AddressOf Start_and_clip)
    End Sub

    Private Shared Sub Start_and_clip()
        Record_openings()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             ' Each pass adds an item and types a different record into column 5
                             ' of the new last row, then Start opens it.
                             For Each record As String In {"http://localhost/plan.html", Program_run.Folder, "friend@example.com"}
                                 Click(Main.l_add)
                                 Type_into_cell("Look at it")
                                 Type_into_cell(record, 5)
                                 Select_cell(5, Main.DataGridView1.Rows.Count - 1)
                                 Click(Main.Tl_start)
                             Next
                             ' The mail address is opened with a mailto: prefix, while the web
                             ' page and folder are opened as typed.
                             Assert.That(Opened(3), [Is].EqualTo({"http://localhost/plan.html", Program_run.Folder, "mailto:friend@example.com"}))
                             Click(Main.Tl_clip)
                             ' Clip copies the record of the current cell, the last row's address
                             ' without the prefix.
                             Assert.That(Clipboard.GetText(), [Is].EqualTo("friend@example.com"))
                         End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

    <Test>
    Public Sub Help_and_the_version_dialogs_web_page_button_open_their_pages()
        Program_run.In_folder(AddressOf Help_and_home_page)
    End Sub

    Private Shared Sub Help_and_home_page()
        Record_openings()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.S_help)
                             ' Queued before ver is clicked, because the dialog opens modally. Its
                             ' Button3 opens the web page, then it is closed.
                             Program_run.Answer(Sub(f As Var)
                                                    f.Button3.PerformClick()
                                                    f.Close()
                                                End Sub)
                             Click(Main.ver)
                             ' Help opens first, then the web page, in this order.
                             Assert.That(Opened(2), [Is].EqualTo({MSG.URL_help, MSG.URL_donation}))
                         End Sub)
        Start()
    End Sub

End Class
