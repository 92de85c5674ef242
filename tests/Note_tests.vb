Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Note_tests

    <Test>
    Public Sub Notes_are_made_named_checked_placed_hidden_and_removed()
        Program_run.In_folder(AddressOf Note_work)
    End Sub

    Private Shared Sub Note_work()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             ' A note made from the tray shows its default title, MSG37, with
                             ' TextBox1 open for a name.
                             Click(Tray.Cfu_todo)
                             Dim note As fusen = Notes().Single()
                             Assert.That(note.Label1.Text, [Is].EqualTo(MSG.MSG37))
                             Assert.That(note.TextBox1.Visible)
                             note.TextBox1.Text = "Water plants"
                             Raise(note, "OnDeactivate", EventArgs.Empty)
                             Assert.That(Program_run.Rows("TODO.omi", "select count(*) from todo_item where item_nam='Water plants' and tree_key='node1'").Single()(0), [Is].EqualTo(1))
                             Click(note.Cfu_removecheck)
                             Assert.That(Notes(), [Is].Empty)
                             Assert.That(Program_run.Rows("TODO.omi", "select close_flg from todo_record where item_nam='Water plants' and rec_day=2222").Single()(0), [Is].True)
                             Assert.That(Main.Tl_checkT.Text, [Is].EqualTo(MSG.BMSG9 & "1"))
                             Click(Tray.Cfu_memo)
                             ' The memo note gives a second note through Cfu2_week, and the two
                             ' notes' Button1 tags are 0 and 3.
                             Click(Notes().Single().Cfu2_week)
                             Assert.That(Notes().Select(Function(n) CInt(n.Button1.Tag)), [Is].EqualTo({0, 3}))
                             ' Right-up stacking puts each right edge at the work area's width.
                             ' The second note starts where the first one's height ends.
                             Click(Main.Tbl_fusenRU)
                             Assert.That(Notes().Select(Function(n) n.Left + n.Width), [Is].All.EqualTo(Screen.PrimaryScreen.WorkingArea.Width))
                             Assert.That(Notes()(1).Top, [Is].EqualTo(Notes()(0).Height))
                             ' Left-down stacking puts each left edge at 0 and the first note's
                             ' bottom on the work area's bottom.
                             Click(Main.Tbl_fusenLD)
                             Assert.That(Notes().Select(Function(n) n.Left), [Is].All.EqualTo(0))
                             Assert.That(Notes()(0).Top + Notes()(0).Height, [Is].EqualTo(Screen.PrimaryScreen.WorkingArea.Height))
                             Click(Main.Tbl_fusenT)
                             ' Every note's TopMost follows define.Fusen_tflg.
                             Assert.That(Notes().Select(Function(n) n.TopMost), [Is].All.EqualTo(define.Fusen_tflg))
                             ' The first click hides every note, and the second shows both again.
                             Click(Main.Tbl_fusen)
                             Assert.That(Notes(), [Is].Empty)
                             Click(Main.Tbl_fusen)
                             Assert.That(Notes().Length, [Is].EqualTo(2))
                             Click(Notes()(0).Cfu_remove)
                             Assert.That(Program_run.Rows("TODO.omi", "select tree1_code from todo_fusen").Single()(0), [Is].EqualTo(3))
                         End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

    <Test>
    Public Sub Keys_typed_on_a_note_go_only_into_the_box_shown()
        ' A window manager (Debian's openbox) activates and deactivates the windows, as on a desktop.
        Dim manager As Diagnostics.Process = Diagnostics.Process.Start("openbox")
        Try
            Program_run.In_folder(AddressOf Typing_on_a_note)
        Finally
            ' In Finally, so the window manager ends even when the test fails and later tests run
            ' without it.
            manager.Kill()
        End Try
    End Sub

    Private Shared Sub Typing_on_a_note()
        Dim user As Diagnostics.Process = Nothing
        ' A click here lands on the main window, which deactivates any note, and deactivation
        ' saves what was typed.
        Dim away As Point = Main.DataGridView1.PointToScreen(New Point(200, 200))
        Program_run.Answer("No")
        ' A new note is named by typing at once, and a click on the main window saves the name.
        Program_run.Step(Sub()
                             Click(Tray.Cfu_todo)
                             ' No click comes first: the new note takes "bills" at once.
                             user = Press("b", "i", "l", "l", "s")
                         End Sub)
        Program_run.Step_when(Function() user.HasExited, Sub() user = Click_at(away, 1))
        ' Keys typed after Edit record from the note's menu, before a click into the box, go nowhere.
        Program_run.Step_when(Function() user.HasExited, Sub() user = Click_at(Notes().Single().Label2.PointToScreen(New Point(20, 5)), 3))
        Program_run.Step_when(Function() user.HasExited AndAlso Notes().Single().ContextMenuStrip1.Visible,
                              Sub()
                                  Dim item As ToolStripItem = Notes().Single().Cfu_kiroku
                                  ' Clicks Cfu_kiroku inside its bounds, then types "call".
                                  user = Click_at(item.Owner.PointToScreen(New Point(item.Bounds.X + 20, item.Bounds.Y + 5)), 1, "c", "a", "l", "l")
                              End Sub)
        Program_run.Step_when(Function() user.HasExited, Sub() user = Click_at(away, 1))
        Program_run.Step_when(Function() user.HasExited,
                              Sub()
                                  ' This time Cfu_kiroku is followed by a click into TextBox2, so
                                  ' "pay" reaches the record.
                                  Click(Notes().Single().Cfu_kiroku)
                                  user = Click_at(Notes().Single().TextBox2.PointToScreen(New Point(20, 5)), 1, "p", "a", "y")
                              End Sub)
        Program_run.Step_when(Function() user.HasExited, Sub() user = Click_at(away, 1))
        ' The record holds "bills" and "pay", with no "call" in it.
        Program_run.Step_when(Function() user.HasExited,
                              Sub() Assert.That(Program_run.Rows("TODO.omi", "select item_nam,hy_nam from todo_record where rec_day=2222").Single(), [Is].EqualTo({"bills", "pay"})))
        Start()
    End Sub

    <Test>
    Public Sub A_notes_record_buttons_size_wheel_and_move()
        Program_run.In_folder(AddressOf Note_details)
    End Sub

    Private Shared Function Note_row(ByVal columns As String) As Object()
        Return Program_run.Rows("TODO.omi", "select " & columns & " from todo_fusen").Single()
    End Function

    Private Shared Sub Note_details()
        Dim mouse As Diagnostics.Process = Nothing
        Dim first_place As Point
        Record_openings()
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             ' A new note is kept where it is shown: half way down a work area in which half
                             ' a pixel is left over.
                             define.Yp = 1002
                             Click(Tray.Cfu_todo)
                             Dim note As fusen = Notes().Single()
                             ' The saved top and left match where the note is shown.
                             Assert.That(Note_row("window_top,window_left"), [Is].EqualTo({note.Top, note.Left}))
                             note.TextBox1.Text = "Read the news"
                             Raise(note, "OnDeactivate", EventArgs.Empty)
                             ' Its record: the back (B), written and saved by turning it over again (F).
                             note.Button1.PerformClick()
                             Assert.That(note.TextBox2.Visible)
                             note.TextBox2.Text = "http://localhost/news"
                             note.Button1.PerformClick()
                             Assert.That(Program_run.Rows("TODO.omi", "select hy_nam from todo_record where item_nam='Read the news'").Single()(0), [Is].EqualTo("http://localhost/news"))
                             ' Button4 copies the record to the clipboard, and Button5 opens it,
                             ' so it shows in Opened.
                             note.Button4.PerformClick()
                             Assert.That(Clipboard.GetText(), [Is].EqualTo("http://localhost/news"))
                             note.Button5.PerformClick()
                             Assert.That(Opened(1), [Is].EqualTo({"http://localhost/news"}))
                             ' Its colour, from the colour dialog.
                             Program_run.Answer(Sub(f As Form) f.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick())
                             note.Button3.PerformClick()
                             ' etc holds the OLE value of the title's new back colour.
                             Assert.That(Note_row("etc")(0), [Is].EqualTo(ColorTranslator.ToOle(note.Label1.BackColor)))
                             ' Its size, kept, and made the default for new notes.
                             note.Height = 150
                             ' The end of a resize saves the height in window_hight.
                             Raise(note, "OnResizeEnd", EventArgs.Empty)
                             Assert.That(Note_row("window_hight")(0), [Is].EqualTo(150))
                             ' Cfu_dvalue makes the note's 150 the default height for new notes.
                             Click(note.Cfu_dvalue)
                             Assert.That(define.Fusen_Dheight, [Is].EqualTo(150))
                             ' The wheel makes every note more or less transparent.
                             Dim opacity As Double = note.Opacity
                             Raise(note, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 0, 0, -120))
                             ' One notch of -120 lowers the opacity by 0.12, within 0.01.
                             Assert.That(note.Opacity, [Is].EqualTo(opacity - 0.12).Within(0.01))
                             Raise(note, "OnDeactivate", EventArgs.Empty)
                             ' Deactivating turns the note back to its front, hiding TextBox2.
                             Assert.That(note.TextBox2.Visible, [Is].False)
                             first_place = note.Location
                             ' Drags the title 100 pixels right and 50 down.
                             mouse = Drag(note.Label1.PointToScreen(New Point(10, 10)), note.Label1.PointToScreen(New Point(110, 60)))
                         End Sub)
        ' A note is moved by dragging its title, and its place is kept where it is dropped.
        Program_run.Step_when(Function()
                                  ' Until the note has moved, each finished drag that left it in
                                  ' place is repeated, and the condition stays false.
                                  If Not mouse.HasExited Then Return False
                                  If Notes().Single().Location <> first_place Then Return True
                                  Dim label As Label = Notes().Single().Label1
                                  mouse = Drag(label.PointToScreen(New Point(10, 10)), label.PointToScreen(New Point(110, 60)))
                                  Return False
                              End Function,
                              Sub()
                                  Dim note As fusen = Notes().Single()
                                  ' The saved top and left follow the note to where it was
                                  ' dropped.
                                  Assert.That(Note_row("window_top,window_left"), [Is].EqualTo({note.Top, note.Left}))
                              End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

End Class
