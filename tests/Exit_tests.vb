Imports NUnit.Framework

''' <summary>
''' TODOchecker started as its own process beside a system tray (Debian's trayer), as on a desktop:
''' it must end when it is closed, and after the warning for a file that cannot be opened.
''' </summary>
<TestFixture>
Public Class Exit_tests

    ''' <summary>The shown X windows whose title fits the pattern.</summary>
    Private Shared Function Windows(ByVal title As String) As String()
        Dim search As Process = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name """ & title & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Windows = search.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        search.WaitForExit()
    End Function

    ''' <summary>
    ''' Starts the program in the folder with the arguments, waits for a new window whose title fits
    ''' the pattern, gives it the key, and returns the program's exit code once it has ended.
    ''' </summary>
    Private Shared Function Exit_code(ByVal folder As String, ByVal title As String, ByVal key As String, ParamArray args() As String) As Integer
        ' The windows of the programs that the other tests ran in this process stay on the display.
        Dim others As String() = Windows(title)
        Dim tray As Process = Process.Start("trayer")
        Threading.Thread.Sleep(1000)
        Dim program As Process = Process.Start(New ProcessStartInfo("mono", String.Join(" ", {IO.Path.Combine(folder, "TODOchecker.exe")}.Concat(args))) With {.WorkingDirectory = folder, .UseShellExecute = False})
        Try
            Dim window As String = Nothing
            For i As Integer = 1 To 300
                window = Windows(title).Except(others).FirstOrDefault()
                If window IsNot Nothing Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Process.Start("xdotool", "sleep 2 windowfocus " & window & " key " & key).WaitForExit()
            Assert.That(program.WaitForExit(15000), [Is].True, "The program did not end after " & key & ".")
            Return program.ExitCode
        Finally
            If Not program.HasExited Then program.Kill()
            If Not tray.HasExited Then tray.Kill()
        End Try
    End Function

    <Test>
    Public Sub The_program_ends_when_it_is_closed_and_after_a_file_that_cannot_be_opened()
        Dim folder As String = Program_run.In_folder(AddressOf Checker.First_start)
        Assert.That(Exit_code(folder, "TODO\.omi$", "F4"), [Is].EqualTo(0))
        Assert.That(Exit_code(folder, "^Warning$", "Return", "missing.omi"), [Is].EqualTo(0))
    End Sub

End Class
