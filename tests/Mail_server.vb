Imports System.IO
Imports System.Net.Sockets

''' <summary>
''' The mail server stand-in: Debian's aiosmtpd on a free port of 127.0.0.1, keeping what it
''' receives in a new Maildir.
''' </summary>
Public Class Mail_server
    Implements IDisposable

    Public ReadOnly Port As Integer
    Private ReadOnly Box As String = Path.Combine(Path.GetTempPath(), "todo_mail_" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Server As Process

    Public Sub New()
        ' Binding port 0 lets the system choose a free port. The listener is stopped so that the
        ' server process can take that port.
        Dim listener As New TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Port = CType(listener.LocalEndpoint, Net.IPEndPoint).Port
        listener.Stop()
        ' The Mailbox handler keeps each received mail as a file of a Maildir at Box. Mails reads
        ' it from the "new" subfolder.
        Server = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m aiosmtpd -n -l 127.0.0.1:" & Port & " -c aiosmtpd.handlers.Mailbox " & Box) With {.UseShellExecute = False})
        ' Tries to connect up to 100 times, 100 ms apart (about 10 seconds), so the constructor
        ' returns once the server accepts connections. If it never does, it returns after the last
        ' try without an error.
        For i As Integer = 1 To 100
            Try
                Using client As New TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>The mails received, each as its header and its decoded body.</summary>
    Public Function Mails() As String()
        Dim arrived As String = Path.Combine(Box, "new")
        ' No "new" folder means no mail has arrived yet, so the result is empty.
        If Not Directory.Exists(arrived) Then Return {}
        Return Directory.GetFiles(arrived).Select(Function(f) Decoded(File.ReadAllText(f))).ToArray()
    End Function

    Private Shared Function Decoded(ByVal mail As String) As String
        ' The header ends at the first blank line (two line feeds). A base64 body after it is
        ' decoded as UTF-8 and joined back to the header.
        Dim header_end As Integer = mail.IndexOf(vbLf & vbLf)
        If Not mail.Substring(0, header_end).Contains("Content-Transfer-Encoding: base64") Then Return mail
        Return mail.Substring(0, header_end + 2) & Text.Encoding.UTF8.GetString(Convert.FromBase64String(mail.Substring(header_end + 2)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' WaitForExit makes sure the server process is gone before Dispose returns.
        Server.Kill()
        Server.WaitForExit()
    End Sub
End Class
