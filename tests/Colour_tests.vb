Imports NUnit.Framework
Imports TODOchecker

''' <summary>
''' Checks over two runs in one folder that a new file shows dark text on a light tree and grid, and
''' that colours picked in the settings are stored and applied again when the program restarts.
''' </summary>
<TestFixture>
Public Class Colour_tests

    <Test>
    Public Sub A_new_file_is_dark_on_light_and_chosen_colours_come_back_after_a_restart()
        Program_run.In_folder(AddressOf Chosen_colours_are_back, Program_run.In_folder(AddressOf Choose_colours))
    End Sub

    Private Shared Sub Choose_colours()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             For Each c As Control In {Main.TreeView1, Main.DataGridView1}
                                 ' GetBrightness runs from 0 to 1, so these bounds require a
                                 ' near-white background and near-black text.
                                 Assert.That(c.BackColor.GetBrightness(), [Is].GreaterThan(0.8))
                                 Assert.That(c.ForeColor.GetBrightness(), [Is].LessThan(0.2))
                             Next
                             ' Picking the second colour scheme in the settings gives the tree a
                             ' LightGoldenrodYellow background at once.
                             Change_settings(Sub(f As kanri) f.ComboBox1.SelectedIndex = 1)
                             Assert.That(Main.TreeView1.BackColor.ToArgb(), [Is].EqualTo(Color.LightGoldenrodYellow.ToArgb()))
                         End Sub)
        Start()
    End Sub

    Private Shared Sub Chosen_colours_are_back()
        Program_run.Step(Sub()
                             Assert.That(Main.TreeView1.BackColor.ToArgb(), [Is].EqualTo(Color.LightGoldenrodYellow.ToArgb()))
                             Assert.That(Main.DataGridView1.BackgroundColor.ToArgb(), [Is].EqualTo(Color.LightGoldenrodYellow.ToArgb()))
                             Assert.That(Main.ToolStripStatusLabel1.BackColor.ToArgb(), [Is].EqualTo(Color.DarkSlateBlue.ToArgb()))
                         End Sub)
        Start()
    End Sub

End Class
