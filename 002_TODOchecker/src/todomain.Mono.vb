''' <summary>
''' Two things that Windows does and Mono does not, which Print (Tl_print_Click) relies on, and
''' one that Mono does and Windows does not, at the start.
''' </summary>
Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    ' Windows keeps a window within SystemInformation.MaxWindowTrackSize. Tl_print_Click enlarges
    ' the main window to lay out the grid before drawing it.
    Protected Overrides Sub SetBoundsCore(ByVal x As Integer, ByVal y As Integer, ByVal width As Integer, ByVal height As Integer, ByVal specified As BoundsSpecified)
        Dim largest As Size = SystemInformation.MaxWindowTrackSize
        MyBase.SetBoundsCore(x, y, Math.Min(width, largest.Width), Math.Min(height, largest.Height), specified)
    End Sub

    ' The grid's picture for printing. Bitmap.Save and Image.FromFile open the file in libgdiplus,
    ' past MONO_IOMAP, so the path is given with the system's own separators.
    Private Shared Function Picture_path() As String
        Return (Temp_Directory_path & "\imagetmp.png").Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    ' Windows raises no Shown for a form that Load has closed, as DB_connect does when the file
    ' cannot be opened; Mono raises it on the disposed form.
    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        If Not IsDisposed Then MyBase.OnShown(e)
    End Sub
End Class
