Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Category_tests

    <Test>
    Public Sub A_folder_is_added_renamed_and_deleted()
        Program_run.In_folder(AddressOf Add_rename_delete)
    End Sub

    Private Shared Sub Add_rename_delete()
        Dim key As String = Nothing
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.t_add)
                             Assert.That(Main.TreeView1.SelectedNode.Text, [Is].EqualTo(MSG.MSG34))
                             key = Main.TreeView1.SelectedNode.Name
                             Main.TreeView1.Controls.OfType(Of TextBox)().Single().Text = "Shop's list"
                             Main.TreeView1.SelectedNode.EndEdit(False)
                             Assert.That(Main.TreeView1.SelectedNode.Text, [Is].EqualTo("Shop's list"))
                             Assert.That(Program_run.Rows("TODO.omi", "select tree_nam from todo_tree where tree_key='" & key & "'").Single()(0), [Is].EqualTo("Shop's list"))
                         End Sub)
        Program_run.Answer("Yes")
        Program_run.Step(Sub()
                             Click(Main.t_dell)
                             Assert.That(Program_run.Rows("TODO.omi", "select tree_nam from todo_tree where tree_key='" & key & "'"), [Is].Empty)
                             Assert.That(Main.TreeView1.SelectedNode.Text, [Is].EqualTo(MSG.MSG47))
                         End Sub)
        Start()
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
                             Main.TreeView1.ExpandAll()
                             mouse = Drag(On_screen(Node("Home")), On_screen(Node("Work")))
                         End Sub)
        ' Mono now and then misses the start of a drag; the user then drags again.
        Program_run.Step_when(Function()
                                  If Not mouse.HasExited Then Return False
                                  If Node("Home").Parent.Text = "Work" Then Return True
                                  mouse = Drag(On_screen(Node("Home")), On_screen(Node("Work")))
                                  Return False
                              End Function,
                              Sub()
                                  Dim work_key As String = Node("Work").Name
                                  Assert.That(Program_run.Rows("TODO.omi", "select ptree_key from todo_tree where tree_nam='Home'").Single()(0), [Is].EqualTo(work_key))
                              End Sub)
        Start()
    End Sub

End Class
