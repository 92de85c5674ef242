Imports System.Diagnostics

''' <summary>
''' Process.Start as Windows runs it, for what Mono does not do here: a web address, a mail
''' address or a document goes to the desktop's opener (xdg-open), which Mono's shell execute does
''' not reach; and a program's backslash path is handed on with the system's separators, since
''' Mono takes the started program's folder from the path as it is written.
''' </summary>
Public NotInheritable Class Process

    Public Shared Function Start(ByVal fileName As String, Optional ByVal arguments As String = "") As System.Diagnostics.Process
        Dim program As String = fileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
        If program.EndsWith(".exe", StringComparison.OrdinalIgnoreCase) Then Return System.Diagnostics.Process.Start(program, arguments)
        If fileName = "" Then Throw New ArgumentException("Nothing to open.")
        Return System.Diagnostics.Process.Start(New ProcessStartInfo("xdg-open", """" & If(IO.File.Exists(program) OrElse IO.Directory.Exists(program), program, fileName) & """") With {.UseShellExecute = False})
    End Function

    Public Shared Function GetCurrentProcess() As System.Diagnostics.Process
        Return System.Diagnostics.Process.GetCurrentProcess()
    End Function
End Class
