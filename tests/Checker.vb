Imports System.Reflection
Imports TODOchecker

''' <summary>TODOchecker as a test drives it, inside the AppDomain of Program_run.</summary>
Public Module Checker

    Public ReadOnly Property Main As todomain
        Get
            Return TODOchecker.My.MyProject.Forms.todomain
        End Get
    End Property

    ''' <summary>The tray icon's form, which also holds the timer.</summary>
    Public ReadOnly Property Tray As start
        Get
            Return TODOchecker.My.MyProject.Forms.start
        End Get
    End Property

    Public ReadOnly Property Version_dialog As Var
        Get
            Return TODOchecker.My.MyProject.Forms.Var
        End Get
    End Property

    ''' <summary>The sticky notes on the screen, in the order they were shown.</summary>
    Public Function Notes() As fusen()
        Return TODOchecker.My.MyProject.Forms.fusen.OwnedForms.Cast(Of fusen)().ToArray()
    End Function

    ''' <summary>
    ''' Puts in the place of the desktop's opener (xdg-open, also Mono's help viewer) a script that
    ''' notes what it is asked to open, for the rest of this AppDomain's program run.
    ''' </summary>
    Public Sub Record_openings()
        Dim bin As String = IO.Path.Combine(Program_run.Folder, "opener")
        IO.Directory.CreateDirectory(bin)
        Dim script As String = IO.Path.Combine(bin, "xdg-open")
        IO.File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$1"" >> '" & IO.Path.Combine(bin, "opened.txt") & "'" & vbLf)
        Diagnostics.Process.Start("chmod", "+x " & script).WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", "xdg-open")
    End Sub

    ''' <summary>What the opener was asked to open, once it has noted as many things as expected.</summary>
    Public Function Opened(ByVal expected As Integer) As String()
        Dim record As String = IO.Path.Combine(Program_run.Folder, "opener", "opened.txt")
        For i As Integer = 1 To 50
            If IO.File.Exists(record) AndAlso IO.File.ReadAllLines(record).Length >= expected Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(IO.File.Exists(record), IO.File.ReadAllLines(record), {})
    End Function

    Public Sub Start(ParamArray args() As String)
        Program_run.Run(AddressOf todomain.Main, TODOchecker.My.MyProject.Application, args)
    End Sub

    ''' <summary>A first start in the program's empty folder, without the tutorial.</summary>
    Public Sub First_start()
        Program_run.Answer("No")
        Start()
    End Sub

    Public Function Node(ByVal text As String) As TreeNode
        Return All_nodes(Main.TreeView1.Nodes).First(Function(n) n.Text = text)
    End Function

    Public Function All_nodes(ByVal nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode)().SelectMany(Function(n) {n}.Concat(All_nodes(n.Nodes)))
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as a user's action would.</summary>
    Public Sub Raise(ByVal control As Object, ByVal on_event As String, ByVal args As EventArgs)
        control.GetType().GetMethod(on_event, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
    End Sub

    ''' <summary>
    ''' A click on a menu item or tool button. As in .NET Framework, it also raises the ItemClicked
    ''' of the strip that holds the item, which Mono's PerformClick leaves out.
    ''' </summary>
    Public Sub Click(ByVal item As ToolStripItem)
        item.PerformClick()
        If item.Owner IsNot Nothing Then Raise(item.Owner, "OnItemClicked", New ToolStripItemClickedEventArgs(item))
    End Sub

    ''' <summary>
    ''' Drags with the mouse from one point of the screen to another, as a user does, through
    ''' xdotool on the X display; the program sees the events once the step that called this ends.
    ''' It ends half a second after the release, so that a step that waits for it follows the drop.
    ''' </summary>
    Public Function Drag(ByVal from_point As Point, ByVal to_point As Point) As Diagnostics.Process
        Return Diagnostics.Process.Start("xdotool", String.Format("sleep 0.5 mousemove {0} {1} sleep 0.2 mousedown 1 sleep 0.2 mousemove {2} {1} sleep 0.2 mousemove {5} {6} sleep 0.2 mousemove {3} {4} sleep 0.3 mouseup 1 sleep 0.5", from_point.X, from_point.Y, from_point.X + 8, to_point.X, to_point.Y, (from_point.X + to_point.X) \ 2, (from_point.Y + to_point.Y) \ 2))
    End Function

    ''' <summary>
    ''' Clicks a cell of the grid with the mouse and then presses the keys, as a user does, through
    ''' xdotool; the program sees them once the step that called this ends.
    ''' </summary>
    Public Function Click_cell(ByVal column As Integer, ByVal row As Integer, ParamArray keys() As String) As Diagnostics.Process
        Return Click_at(On_screen(column, row), 1, keys)
    End Function

    ''' <summary>Clicks a point of the screen with a mouse button and then presses the keys, as Click_cell.</summary>
    Public Function Click_at(ByVal point As Point, ByVal button As Integer, ParamArray keys() As String) As Diagnostics.Process
        Return Diagnostics.Process.Start("xdotool", String.Format("sleep 0.3 mousemove {0} {1} mousedown {3} sleep 0.15 mouseup {3} sleep 0.5{2}", point.X, point.Y, String.Concat(keys.Select(Function(k) " key " & k & " sleep 0.3")), button))
    End Function

    ''' <summary>
    ''' Presses the keys, as a user does, through xdotool; the program sees them once the step that
    ''' called this ends.
    ''' </summary>
    Public Function Press(ParamArray keys() As String) As Diagnostics.Process
        Return Diagnostics.Process.Start("xdotool", "sleep 0.3" & String.Concat(keys.Select(Function(k) " key " & k & " sleep 0.1")))
    End Function

    ''' <summary>The middle of a tree node on the screen.</summary>
    Public Function On_screen(ByVal n As TreeNode) As Point
        Return n.TreeView.PointToScreen(New Point(n.Bounds.X + n.Bounds.Width \ 2, n.Bounds.Y + n.Bounds.Height \ 2))
    End Function

    ''' <summary>A point of the calendar on the screen that shows the given day.</summary>
    Public Function On_screen(ByVal day As Date) As Point
        Dim calendar As MonthCalendar = Main.MonthCalendar1
        For y As Integer = 0 To calendar.Height Step 2
            For x As Integer = 0 To calendar.Width Step 2
                Dim hit As MonthCalendar.HitTestInfo = calendar.HitTest(x, y)
                If hit.HitArea = MonthCalendar.HitArea.Date AndAlso hit.Time.Date = day Then Return calendar.PointToScreen(New Point(x + 3, y + 3))
            Next
        Next
        Throw New ArgumentException("The calendar does not show " & day.ToShortDateString())
    End Function

    ''' <summary>The middle of a cell of the grid on the screen.</summary>
    Public Function On_screen(ByVal column As Integer, ByVal row As Integer) As Point
        Dim cell As Rectangle = Main.DataGridView1.GetCellDisplayRectangle(column, row, False)
        Return Main.DataGridView1.PointToScreen(New Point(cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2))
    End Function

    ''' <summary>A click on a category of the tree.</summary>
    Public Sub Click_node(ByVal n As TreeNode)
        Main.TreeView1.SelectedNode = n
        Raise(Main.TreeView1, "OnNodeMouseClick", New TreeNodeMouseClickEventArgs(n, MouseButtons.Left, 1, 0, 0))
    End Sub

    ''' <summary>Edits a column of the last item (Nam), types text into it and ends the edit.</summary>
    Public Sub Type_into_cell(ByVal text As String, Optional ByVal column As Integer = 4)
        Select_cell(column, Main.DataGridView1.Rows.Count - 1)
        Click(Main.l_nam)
        Main.DataGridView1.EditingControl.Text = text
        Main.DataGridView1.EndEdit()
    End Sub

    ''' <summary>Selects a cell of the grid and sets the menus for it, as a click on it does.</summary>
    Public Sub Select_cell(ByVal column As Integer, ByVal row As Integer)
        Main.DataGridView1.CurrentCell = Main.DataGridView1.Item(column, row)
        Main.DataGridView1.CurrentCell.Selected = True
        Main.DataGridView1_menu_contorol()
    End Sub

    ''' <summary>A click on the check box of a row.</summary>
    Public Sub Check_row(ByVal row As Integer)
        Select_cell(1, row)
        Raise(Main.DataGridView1, "OnCellContentClick", New DataGridViewCellEventArgs(1, row))
    End Sub

    ''' <summary>Opens the settings (edit), lets the action fill them in, and saves (Button3, OK).</summary>
    Public Sub Change_settings(ByVal change As Action(Of kanri))
        Program_run.Answer(Sub(settings As kanri)
                               change(settings)
                               settings.Button3.PerformClick()
                           End Sub)
        Program_run.Answer("OK")
        Click(Main.edit)
    End Sub

    ''' <summary>
    ''' Sets the mail tab to the mail server stand-in whose port is the test's data, with the mail
    ''' of overdue items at start and the reminder mail on or off, and saves the settings.
    ''' </summary>
    Public Sub Set_mail(ByVal overdue_mail As Boolean, Optional ByVal reminder_mail As Boolean = False)
        Change_settings(Sub(settings As kanri)
                            settings.TextBox9.Text = "me@example.com"
                            settings.TextBox10.Text = "127.0.0.1"
                            settings.TextBox5.Text = Program_run.Data
                            settings.TextBox6.Text = "me"
                            settings.TextBox7.Text = "secret"
                            settings.CheckBox13.Checked = overdue_mail
                            settings.CheckBox12.Checked = reminder_mail
                        End Sub)
    End Sub

    ''' <summary>The next file dialog (Mono's own form) takes this path and its Save or Open button.</summary>
    Public Sub Choose_file(ByVal file_name As String)
        Program_run.Answer(Sub(f As Form)
                               f.Controls.OfType(Of ComboBox)().Last(Function(c) c.GetType() Is GetType(ComboBox)).Text = file_name
                               f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
                           End Sub)
    End Sub

    ''' <summary>The names of the grid's items, in order.</summary>
    Public Function Item_names() As String()
        Return Main.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(4).Value)).ToArray()
    End Function

End Module
