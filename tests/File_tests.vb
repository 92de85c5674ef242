Imports System.IO
Imports NUnit.Framework
Imports TODOchecker

''' <summary>
''' Walks one run of the program through its file menu: making a new file, opening the first one
''' again, saving a copy under a new name, managing the recent-files list, rebuilding with a backup,
''' and initializing. Each file dialog is answered by Choose_file and each question by a queued
''' Answer, set up just before the click that raises them, so their order must match the order of
''' the dialogs.
''' </summary>
<TestFixture>
Public Class File_tests

    Private Shared Function Recent_files() As String()
        Return Main.b_select.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Test>
    Public Sub New_open_save_as_recent_files_initialize_rebuild_and_close()
        Program_run.In_folder(AddressOf File_work)
    End Sub

    Private Shared Sub File_work()
        ' Built with a backslash, the form in which the recent-files list is compared; the dialog
        ' is given it with forward slashes.
        Dim first As String = Program_run.Folder & "\TODO.omi"
        Dim made As String = Path.Combine(Program_run.Folder, "made.omi")
        Dim saved As String = Path.Combine(Program_run.Folder, "saved.omi")
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Kept")
                             ' New: the new file, no tutorial, no todoadmin, into the recent files.
                             Choose_file(made)
                             Program_run.Answer("No")
                             Program_run.Answer("No")
                             Program_run.Answer("Yes")
                             Click(Main.f_new)
                             Assert.That(Main.Text, [Is].EqualTo(MSG.Title & " - " & made))
                             Assert.That(Recent_files(), [Is].EqualTo({first, made}))
                             ' Open the first file again; it is in the recent files already.
                             Choose_file(first.Replace("\", "/"))
                             ' Opening the first file asks one question, answered No.
                             Program_run.Answer("No")
                             Click(Main.f_open)
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Assert.That(Item_names(), [Is].EqualTo({"Kept"}))
                             ' Save as, and go on with the copy.
                             Choose_file(saved)
                             Program_run.Answer("Yes")
                             Click(Main.f_save)
                             Assert.That(Main.Text, [Is].EqualTo(MSG.Title & " - " & saved))
                             ' The copy holds the item typed into the first file.
                             Assert.That(Program_run.Rows("saved.omi", "select item_nam from todo_item where tree_key='node1'").Single()(0), [Is].EqualTo("Kept"))
                             ' b_add puts the file now open, saved.omi, at the end of the list.
                             Click(Main.b_add)
                             Assert.That(Recent_files(), [Is].EqualTo({first, made, saved}))
                             ' Removes the second entry, made.omi, leaving the first file and the
                             ' copy.
                             Click(Main.b_dell.DropDownItems(1))
                             Assert.That(Recent_files(), [Is].EqualTo({first, saved}))
                             Click(Main.b_select.DropDownItems(0))
                             ' The title may show the path with either slash, so both forms are
                             ' accepted.
                             Assert.That(Main.Text, [Is].EqualTo(MSG.Title & " - " & first.Replace("\", "/")).Or.EqualTo(MSG.Title & " - " & first))
                             ' Rebuild with a backup copy.
                             Program_run.Answer("OK")
                             Click(Main.f_fefreshcopy)
                             Assert.That(Directory.GetFiles(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "todochecker", "backupfile")), [Is].Not.Empty)
                             ' The rebuild keeps the item.
                             Assert.That(Program_run.Rows("TODO.omi", "select item_nam from todo_item where tree_key='node1'").Single()(0), [Is].EqualTo("Kept"))
                             ' Initialize: everything goes, the default categories come back.
                             Program_run.Answer("OK")
                             Program_run.Answer("No")
                             Click(Main.f_start)
                             ' After initializing, no item is left under node1.
                             Assert.That(Program_run.Rows("TODO.omi", "select count(*) from todo_item where tree_key='node1'").Single()(0), [Is].EqualTo(0))
                             Click(Main.f_close)
                         End Sub)
        Start()
    End Sub

End Class
