''' <summary>
''' The item grid. Mono's DataGridView differs from .NET Framework's in three things that the grid's
''' code relies on, and this class gives them as .NET does: Rows.Add fills a new row before it joins
''' the grid, so that no CellValueChanged is raised; a click on a check box raises
''' CurrentCellDirtyStateChanged; and a row removed while its cell's new value is being handled
''' does not commit that value again.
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
        Finally
            Changing = outer
        End Try
    End Sub

    Private Class Filled_rows
        Inherits DataGridViewRowCollection

        Public Sub New(ByVal grid As System.Windows.Forms.DataGridView)
            MyBase.New(grid)
        End Sub

        Public Overrides Function Add(ParamArray values() As Object) As Integer
            Dim row As DataGridViewRow = CType(DataGridView.RowTemplate.Clone(), DataGridViewRow)
            row.CreateCells(DataGridView, values)
            Return Add(row)
        End Function
    End Class
End Class
