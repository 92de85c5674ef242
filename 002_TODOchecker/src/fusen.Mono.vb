''' <summary>
''' One thing that Windows does and Mono does not, which the note's boxes rely on.
''' </summary>
Partial Public Class fusen
    Inherits System.Windows.Forms.Form

    ' Windows gives no keys to a hidden control: when the form is activated again, a hidden active
    ' control is passed over and the form takes the focus. Mono leaves the focus on the title box
    ' that Deactivate hid, and the keys typed on the note go into it.
    Protected Overrides Sub OnActivated(ByVal e As EventArgs)
        If ActiveControl IsNot Nothing AndAlso Not ActiveControl.Visible Then
            ActiveControl = Nothing
            Focus()
        End If
        MyBase.OnActivated(e)
    End Sub
End Class
