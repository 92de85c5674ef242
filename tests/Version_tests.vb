Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Version_tests

    Private Shared Function Shows_version(ByVal dialog As Form) As String()
        ' The form handed over is cast to Var. Each row reads "name=value" from the first two
        ' columns, and the dialog is closed so the run can go on.
        Dim list As ListView = CType(dialog, Var).ListView1
        Dim rows As String() = list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text & "=" & i.SubItems(1).Text).ToArray()
        dialog.Close()
        Return rows
    End Function

    <Test>
    Public Sub The_version_dialog_lists_the_version_information_in_either_language()
        Program_run.In_folder(AddressOf English_from_the_tray)
        Program_run.In_folder(AddressOf Japanese_from_the_menu)
    End Sub

    Private Shared Sub English_from_the_tray()
        Dim rows As String() = Nothing
        Program_run.Answer("No")
        ' rows is filled by the handler while the program runs and is checked after Start returns.
        Program_run.Answer(Sub(f As Var) rows = Shows_version(f))
        Program_run.Step(Sub() Click(Tray.C_ver))
        Start()
        ' Five rows are expected. The version comes from the assembly, while the updated date is a
        ' fixed text.
        Assert.That(rows, [Is].EqualTo({"Software=" & MSG.Title, "Version=" & TODOchecker.My.MyProject.Application.Info.Version.ToString(), "Updated date=2025/05/05", "Author=" & MSG.Auther, "Contact=" & MSG.MailtoAdress}))
        Assert.That(Version_dialog.Text, [Is].EqualTo("Version info"))
    End Sub

    Private Shared Sub Japanese_from_the_menu()
        Dim rows As String() = Nothing
        ' Setting the culture to ja-JP before the start makes the dialog use Japanese labels.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ja-JP")
        Program_run.Answer("No")
        Program_run.Answer(Sub(f As Var) rows = Shows_version(f))
        Program_run.Step(Sub() Click(Main.ver))
        Start()
        Assert.That(rows(0), [Is].EqualTo("ソフトウェア名=" & MSG.Title))
        Assert.That(Version_dialog.Button3.Text, [Is].EqualTo("ホームページ"))
    End Sub

    <Test>
    Public Sub The_introduction_mail_reaches_the_friend()
        Using server As New Mail_server
            ' The mail server's port is handed to the run as its data.
            Program_run.In_folder(AddressOf Introduce, data:=CStr(server.Port))
            Assert.That(server.Mails().Single(), [Does].Contain("To: friend@example.com").And.Contains("Hanako"))
        End Using
    End Sub

    Private Shared Sub Introduce()
        Program_run.Answer("No")
        Program_run.Step(Sub() Set_mail(False))
        Program_run.Step(Sub()
                             ' The first Button4 click, with a name and an address, sends the
                             ' single mail the server receives. The second click uses an empty
                             ' address. The two queued "OK" answers cover the two messages,
                             ' expected as VMSG5 and SMSG7 after KMSG1, which also follows
                             ' Set_mail in the timer test.
                             Program_run.Answer(Sub(f As Var)
                                                    Version_dialog.TextBox3.Text = "Hanako"
                                                    Version_dialog.TextBox4.Text = "friend@example.com"
                                                    Version_dialog.Button4.PerformClick()
                                                    Version_dialog.TextBox4.Text = ""
                                                    Version_dialog.Button4.PerformClick()
                                                    f.Close()
                                                End Sub)
                             Program_run.Answer("OK")
                             Program_run.Answer("OK")
                             Click(Main.ver)
                         End Sub)
        Start()
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73, MSG.KMSG1, MSG.VMSG5, MSG.SMSG7}))
    End Sub

End Class
