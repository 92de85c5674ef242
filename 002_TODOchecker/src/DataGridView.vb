''' <summary>
''' The item grid. Mono's DataGridView differs from .NET Framework's in things that the grid's code
''' relies on, and this class gives them as .NET does: Rows.Add fills a new row before it joins the
''' grid, so that no CellValueChanged is raised, and a number in a check box column reads as a
''' Boolean (-1 checked); a click on a check box raises CurrentCellDirtyStateChanged; a row removed
''' while its cell's new value is being handled does not commit that value again; a cell whose
''' Selected is set becomes the current cell and the only one selected, and the current cell is
''' selected before CurrentCellChanged is raised; a press on the current text cell opens no editor,
''' and a click on it opens one; no CellClick follows a drag that a press starts; the target
''' handles a drop before DoDragDrop returns; Return commits the edit before it moves on; and a row
''' fits its lines of text, as it is added and as a value changes, when AutoSizeRowsMode is
''' AllCells.
''' </summary>
Public Class DataGridView
    Inherits System.Windows.Forms.DataGridView

    Protected Overrides Function CreateRowsInstance() As DataGridViewRowCollection
        Return New Filled_rows(Me)
    End Function

    ' .NET raises CurrentCellDirtyStateChanged when a check box is clicked, and the edit is
    ' committed while the handler removes the row.
    Protected Overrides Sub OnCellContentClick(ByVal e As DataGridViewCellEventArgs)
        MyBase.OnCellContentClick(e)
        If TypeOf CurrentCell Is DataGridViewCheckBoxCell AndAlso IsCurrentCellInEditMode Then
            CommitEdit(DataGridViewDataErrorContexts.Commit)
            OnCurrentCellDirtyStateChanged(EventArgs.Empty)
        End If
    End Sub

    Private Changing As DataGridViewCell

    ' Mono commits the edit of the current cell again when its row is removed, which would raise
    ' this event anew inside its own handler.
    Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
        Dim cell As DataGridViewCell = Item(e.ColumnIndex, e.RowIndex)
        If cell Is Changing Then Exit Sub
        Dim outer As DataGridViewCell = Changing
        Changing = cell
        Try
            MyBase.OnCellValueChanged(e)
            If e.RowIndex < RowCount Then Fit(Rows(e.RowIndex))
        Finally
            Changing = outer
        End Try
    End Sub

    ' With MultiSelect off, .NET makes the cell whose Selected is set the current cell, which ends
    ' an edit open on another, and leaves it the only one selected; Mono moves only the selection,
    ' and keeps the cells selected before it as well.
    Protected Overrides Sub OnCellStateChanged(ByVal e As DataGridViewCellStateChangedEventArgs)
        If Not MultiSelect AndAlso e.Cell.Selected Then
            For Each cell As DataGridViewCell In SelectedCells
                If cell IsNot e.Cell Then cell.Selected = False
            Next
            If CurrentCell IsNot e.Cell Then CurrentCell = e.Cell
        End If
        MyBase.OnCellStateChanged(e)
    End Sub

    ' .NET selects the new current cell before it raises CurrentCellChanged, whose handler reads
    ' SelectedCells; Mono raises it while the cell left is still the selected one.
    Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
        If Not MultiSelect AndAlso CurrentCell IsNot Nothing Then CurrentCell.Selected = True
        MyBase.OnCurrentCellChanged(e)
    End Sub

    Private Pressed As DataGridViewCell

    ' .NET opens the editor of a text cell that was already the current one when it is clicked,
    ' on the release, so that no editor is open when CellMouseDown starts a drag from it; Mono
    ' opens it on the press, before CellMouseDown is raised.
    Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
        Pressed = Nothing
        If throughMouseClick AndAlso TypeOf CurrentCell Is DataGridViewTextBoxCell AndAlso CurrentCellAddress = New Point(columnIndex, rowIndex) Then
            Pressed = CurrentCell
            throughMouseClick = False
        End If
        Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
    End Function

    Private Taken As Boolean

    ' The drag that CellMouseDown starts takes the release, and on .NET no CellClick follows it;
    ' Mono raises CellClick after CellMouseDown, for a row that the drop may have taken away.
    ' Released on the cell it was pressed on, the press was a click.
    Protected Overrides Sub OnCellMouseDown(ByVal e As DataGridViewCellMouseEventArgs)
        MyBase.OnCellMouseDown(e)
        Taken = Control.MouseButtons = MouseButtons.None
        If Taken Then Click_edit(e.Button, PointToClient(MousePosition))
    End Sub

    Protected Overrides Sub OnCellClick(ByVal e As DataGridViewCellEventArgs)
        If Not Taken Then MyBase.OnCellClick(e)
        Taken = False
    End Sub

    Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
        MyBase.OnMouseClick(e)
        Click_edit(e.Button, e.Location)
    End Sub

    Private Sub Click_edit(ByVal button As MouseButtons, ByVal point As Point)
        If button = MouseButtons.Left AndAlso Pressed IsNot Nothing AndAlso Pressed Is CurrentCell AndAlso Not IsCurrentCellInEditMode AndAlso GetCellDisplayRectangle(Pressed.ColumnIndex, Pressed.RowIndex, False).Contains(point) Then BeginEdit(True)
        Pressed = Nothing
    End Sub

    ' .NET raises the target's DragDrop before DoDragDrop returns. Mono sends the drop to the
    ' target as an X message and returns once it has handled the messages that had come by then;
    ' the answer to reading the pointer comes after that message, so the messages handled then
    ' include the drop. A drag that no target took (None) sent no drop.
    Public Shadows Function DoDragDrop(ByVal data As Object, ByVal allowedEffects As DragDropEffects) As DragDropEffects
        DoDragDrop = MyBase.DoDragDrop(data, allowedEffects)
        If DoDragDrop <> DragDropEffects.None Then
            Dim pointer As Point = Cursor.Position
            Application.DoEvents()
        End If
    End Function

    ' .NET commits the edit before Return moves to the next row, and does not move when the commit
    ' has rebuilt the rows; Mono moves first, to a row that the commit may have taken away.
    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If e.KeyData = Keys.Enter AndAlso IsCurrentCellInEditMode Then
            Dim cell As DataGridViewCell = CurrentCell
            EndEdit()
            If CurrentCell IsNot cell Then Return True
        End If
        Return MyBase.ProcessDataGridViewKey(e)
    End Function

    ' With AutoSizeRowsMode AllCells, .NET keeps a row as high as its cells' lines of text. Mono
    ' fits the rows only when the mode is set, and leaves out the room that its drawing needs, so
    ' that the text of a larger font, or a second line, is not drawn at all.
    Protected Overrides Sub OnRowsAdded(ByVal e As DataGridViewRowsAddedEventArgs)
        MyBase.OnRowsAdded(e)
        For i As Integer = e.RowIndex To e.RowIndex + e.RowCount - 1
            Fit(Rows(i))
        Next
    End Sub

    Private Sub Fit(ByVal row As DataGridViewRow)
        If AutoSizeRowsMode <> DataGridViewAutoSizeRowsMode.AllCells Then Exit Sub
        Dim height As Integer = row.GetPreferredHeight(row.Index, DataGridViewAutoSizeRowMode.AllCells, True)
        For Each cell As DataGridViewTextBoxCell In row.Cells.OfType(Of DataGridViewTextBoxCell)()
            Dim font As Font = cell.InheritedStyle.Font
            Dim lines As Integer = CInt(TextRenderer.MeasureText(CStr(cell.FormattedValue), font, New Size(cell.Size.Width, 0), TextFormatFlags.WordBreak).Height / TextRenderer.MeasureText("X", font).Height)
            height = Math.Max(height, lines * font.Height + 3)
        Next
        row.Height = height
    End Sub

    Private Class Filled_rows
        Inherits DataGridViewRowCollection

        Public Sub New(ByVal grid As System.Windows.Forms.DataGridView)
            MyBase.New(grid)
        End Sub

        Public Overrides Function Add(ParamArray values() As Object) As Integer
            For i As Integer = 0 To UBound(values)
                If TypeOf DataGridView.Columns(i) Is DataGridViewCheckBoxColumn AndAlso TypeOf values(i) Is Integer Then values(i) = CBool(values(i))
            Next
            Dim row As DataGridViewRow = CType(DataGridView.RowTemplate.Clone(), DataGridViewRow)
            row.CreateCells(DataGridView, values)
            Return Add(row)
        End Function
    End Class
End Class
