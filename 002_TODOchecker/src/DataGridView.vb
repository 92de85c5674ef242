''' <summary>
''' The item grid. Mono's DataGridView differs from .NET Framework's in two things that the grid's
''' code relies on, and this class gives them as .NET does: Rows.Add fills a new row before it joins
''' the grid, so that no CellValueChanged is raised; and a click on a check box raises
''' CurrentCellDirtyStateChanged.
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
