Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Category_tests

    <Test>
    Public Sub A_folder_is_added_renamed_and_deleted()
        Program_run.In_folder(AddressOf Add_rename_delete)
    End Sub

    Private Shared Sub Add_rename_delete()
        ' Set in the first step and read in the second, so it lives outside both lambdas.
        Dim key As String = Nothing
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.t_add)
                             Assert.That(Main.TreeView1.SelectedNode.Text, [Is].EqualTo(MSG.MSG34))
                             key = Main.TreeView1.SelectedNode.Name
                             ' The rename goes through the tree's label-edit text box, which
                             ' exists only while the new node is being edited; EndEdit(False)
                             ' commits the edit rather than cancelling it.
                             Main.TreeView1.Controls.OfType(Of TextBox)().Single().Text = "Shop's list"
                             Main.TreeView1.SelectedNode.EndEdit(False)
                             Assert.That(Main.TreeView1.SelectedNode.Text, [Is].EqualTo("Shop's list"))
                             ' The name holds an apostrophe, and the query finds the folder by its
                             ' key, so the stored name is compared exactly as the program wrote
                             ' it.
                             Assert.That(Program_run.Rows("TODO.omi", "select tree_nam from todo_tree where tree_key='" & key & "'").Single()(0), [Is].EqualTo("Shop's list"))
                         End Sub)
        ' The next dialog, raised by the delete, gets Yes.
        Program_run.Answer("Yes")
        Program_run.Step(Sub()
                             Click(Main.t_dell)
                             Assert.That(Program_run.Rows("TODO.omi", "select tree_nam from todo_tree where tree_key='" & key & "'"), [Is].Empty)
                             ' After the delete, the selection falls back to the node whose text
                             ' is MSG.MSG47, which the folder was added under.
                             Assert.That(Main.TreeView1.SelectedNode.Text, [Is].EqualTo(MSG.MSG47))
                         End Sub)
        Start()
        ' Exactly two messages were shown during the run, in this order.
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73, MSG.MSG5}))
    End Sub

    <Test>
    Public Sub A_folder_dragged_onto_another_moves_under_it()
        Program_run.In_folder(AddressOf Drag_folder)
    End Sub

    Private Shared Sub Drag_folder()
        Dim mouse As Diagnostics.Process = Nothing
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             For Each name As String In {"Home", "Work"}
                                 Click_node(Node(MSG.MSG47))
                                 Click(Main.t_add)
                                 Main.TreeView1.Controls.OfType(Of TextBox)().Single().Text = name
                                 Main.TreeView1.SelectedNode.EndEdit(False)
                             Next
                             ' Both folders must be expanded and laid out so that their bounds
                             ' give real screen points for the drag.
                             Main.TreeView1.ExpandAll()
                             mouse = Drag(On_screen(Node("Home")), On_screen(Node("Work")))
                         End Sub)
        ' The drag runs in a separate xdotool process, which the program sees only after the
        ' previous step ends; this step waits until that process has exited, half a second after
        ' the release.
        Program_run.Step_when(Function() mouse.HasExited,
                              Sub()
                                  Dim work_key As String = Node("Work").Name
                                  ' The dropped folder's parent key now names the Work folder.
                                  Assert.That(Program_run.Rows("TODO.omi", "select ptree_key from todo_tree where tree_nam='Home'").Single()(0), [Is].EqualTo(work_key))
                              End Sub)
        Start()
    End Sub

    <Test>
    Public Sub An_item_dropped_on_a_folder_moves_into_it_and_its_record_names_the_folder()
        Program_run.In_folder(AddressOf Drop_item)
    End Sub

    Private Shared Sub Drop_item()
        Dim mouse As Diagnostics.Process = Nothing
        Dim folder As TreeNode = Nothing
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.t_add)
                             folder = Main.TreeView1.SelectedNode
                             ' The name holds an ampersand and an apostrophe, and the later checks
                             ' expect both to be kept.
                             Main.TreeView1.Controls.OfType(Of TextBox)().Single().Text = "Home & Garden's"
                             folder.EndEdit(False)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Pay")
                             Click(Main.l_add)
                             ' Types the second item's name on the keyboard, starting with a
                             ' shifted c, and commits it with Return.
                             mouse = Press("shift+c", "a", "l", "l", "Return", "Left")
                         End Sub)
        ' The second item is dragged by the name just clicked, as a user who picks it first does, into
        ' a folder that then lists fewer rows.
        Program_run.Step_when(Function() mouse.HasExited, Sub() mouse = Click_cell(4, 1))
        ' Row 1 is the second item, Call; the drop point is the middle of the folder's node.
        Program_run.Step_when(Function() mouse.HasExited, Sub() mouse = Drag(On_screen(4, 1), On_screen(folder)))
        Program_run.Step_when(Function() mouse.HasExited,
                              Sub()
                                  Assert.That(Program_run.Rows("TODO.omi", "select tree_key from todo_item where item_nam='Call'").Single()(0), [Is].EqualTo(folder.Name))
                                  ' The item's first record, typed in the folder, is stored under the folder's name.
                                  Type_into_cell("Before noon", 5)
                                  ' The record keeps the folder's full name, apostrophe and
                                  ' ampersand included.
                                  Assert.That(Program_run.Rows("TODO.omi", "select tree_nam from todo_record where item_nam='Call'").Single()(0), [Is].EqualTo("Home & Garden's"))
                                  Assert.That(folder.Text, [Is].EqualTo("Home & Garden's"))
                              End Sub)
        Start()
    End Sub

End Class
