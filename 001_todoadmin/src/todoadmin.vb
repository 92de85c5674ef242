Public Class todoadmin
    ''' <summary>
    ''' Holds the etc column of the status row with status_id 200 and status_subid 1. On load it is
    ''' compared with the Run value, and on save it is written as that value.
    ''' </summary>
    Dim File_path As String
    Private Sub todoadmin_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' When the current culture is not ja-JP, the thread culture is switched to ja-JP and
        ' msga.Menu_english is called before any message text is used.
        If (Globalization.CultureInfo.CurrentCulture.ToString() <> "ja-JP") Then

            Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("ja-JP")
            msga.Menu_english()

        End If

        Dim conn As New System.Data.OleDb.OleDbConnection
        Dim cmd As New System.Data.OleDb.OleDbCommand
        Dim err As Boolean = True
        Dim strCmd As String
        ' The error trap covers only building and opening the connection. err stays True unless
        ' the open succeeds, so a failure jumps to errGoTo, shows MSG2 and closes the form.
        On Error GoTo errGoTo
        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & My.Application.Info.DirectoryPath & "\TODOchecker.ini;"
        conn.Open()
        cmd = conn.CreateCommand
        On Error GoTo 0
        err = False

        'レジストリ設定情報を取得
        Dim select_record As System.Data.OleDb.OleDbDataReader
        ' Counting first means a missing settings row shows MSG1 and closes the form, instead of
        ' reading a value from an empty result.
        strCmd = "select count(*) from all_todo_status where status_id=200 and status_subid=1"
        cmd.CommandText = strCmd
        select_record = cmd.ExecuteReader()
        select_record.Read()
        If select_record(0) = 0 Then
            select_record.Close()
            conn.Close()
            MsgBox(msga.MSG1, MsgBoxStyle.Exclamation, msga.Warning)
            Me.Close()
            Exit Sub
        End If
        select_record.Close()
        strCmd = "select etc from all_todo_status where status_id=200 and status_subid=1"
        cmd.CommandText = strCmd
        select_record = cmd.ExecuteReader()
        select_record.Read()
        File_path = select_record(0)

        select_record.Close()
        conn.Close()

        ' The association counts as present when the default value of the omifile open command key
        ' exists. The radio buttons are enabled only in that case.
        If My.Computer.Registry.GetValue("HKEY_CLASSES_ROOT\omifile\Shell\Open\Command", "", Nothing) Is Nothing Then
            CheckBox1.Checked = False
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            RadioButton3.Enabled = False
        Else
            CheckBox1.Checked = True
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            RadioButton3.Enabled = True
        End If


        ' Run value maps to a choice: missing gives RadioButton2, equal to File_path gives
        ' RadioButton3, and any other value gives RadioButton1. CheckBox1 is enabled only in the
        ' missing case, as in the RadioButton2 handler.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "TODOchecker", Nothing) Is Nothing Then
            RadioButton1.Checked = False
            RadioButton2.Checked = True
            RadioButton3.Checked = False
            CheckBox1.Enabled = True
        ElseIf My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "TODOchecker", Nothing) = File_path Then
            RadioButton1.Checked = False
            RadioButton2.Checked = False
            RadioButton3.Checked = True
            CheckBox1.Enabled = False
        Else
            RadioButton1.Checked = True
            RadioButton2.Checked = False
            RadioButton3.Checked = False
            CheckBox1.Enabled = False
        End If

' A successful load also falls through to this label, but err is False then, so nothing happens.
errGoTo:
        If err Then
            MsgBox(msga.MSG2, MsgBoxStyle.Exclamation, msga.Warning)
            err = False
            Me.Close()
        End If

    End Sub


    '初期値に戻すボタン
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Setting these fires the change handlers. Unchecking CheckBox1 disables the radio
        ' buttons, and checking RadioButton2 enables CheckBox1 again.
        CheckBox1.Checked = False
        RadioButton1.Checked = False
        RadioButton2.Checked = True
        RadioButton3.Checked = False
    End Sub

    Private Sub CheckBox1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            RadioButton1.Enabled = True
            RadioButton2.Enabled = True
            RadioButton3.Enabled = True

        Else
            RadioButton1.Enabled = False
            RadioButton2.Enabled = False
            RadioButton3.Enabled = False
        End If

    End Sub

    'ラジオボタンテスト
    'スタートアップファイルを変更しない
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        ' Unchecking the other two buttons fires their handlers, which do nothing when their own
        ' button is unchecked, so the calls do not loop.
        If RadioButton1.Checked Then
            RadioButton2.Checked = False
            RadioButton3.Checked = False
            CheckBox1.Enabled = False
        End If
    End Sub
    'スタートアップファイルを設定しない
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            RadioButton1.Checked = False
            RadioButton3.Checked = False
            CheckBox1.Enabled = True
        End If
    End Sub
    '現在のファイルをスタートアップに登録
    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked Then
            RadioButton1.Checked = False
            RadioButton2.Checked = False
            CheckBox1.Enabled = False
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim err1 As Boolean
        Dim out_msg As MsgBoxResult

        Const prg_name As String = "TODOchecker"
        Dim exe_path As String = My.Application.Info.DirectoryPath
        Dim icon_name As String = exe_path & "\" & prg_name & ".exe"
        ' ",0" picks the first icon resource in the executable for DefaultIcon.
        Dim icon_path As String = icon_name & ",0"
        ' exe_path is reused to hold the open command: the quoted executable path followed by a
        ' quoted %1, which is the path of the file being opened.
        exe_path = """" & icon_name & """ ""%1"""

        out_msg = MsgBox(msga.MSG3, MsgBoxStyle.OkCancel, msga.Yesno)
        ' Cancel writes nothing but still closes the dialog, without a warning.
        If out_msg = MsgBoxResult.Ok Then
            err1 = True
            ' From here any error jumps to finish with err1 True, and MSG5 is shown. Keys written
            ' before the failure stay in place.
            On Error GoTo finish
            '-<拡張子である.omiの設定>-
            '.omiという拡張子を作成する
            My.Computer.Registry.ClassesRoot.CreateSubKey(".omi").Close()
            '.omiの値に"omifile"を設定する
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\.omi", "", "omifile")

            My.Computer.Registry.ClassesRoot.CreateSubKey("omifile").Close()

            '-<拡張子のアイコン設定>-
            My.Computer.Registry.ClassesRoot.CreateSubKey("omifile\" & "DefaultIcon").Close()
            'DefaultIconの値にアイコンのパスを設定する
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\omifile\DefaultIcon", "", icon_path)

            '-<拡張子が関連付けられているソフト>-
            'omifileの下に、新しく"Shell"というキーを作成する
            My.Computer.Registry.ClassesRoot.CreateSubKey("omifile\Shell").Close()
            'Shellの値を"Open"にする
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\omifile\Shell", "", "Open")

            'Shellの下に新しく"Open"というキーを作成する
            My.Computer.Registry.ClassesRoot.CreateSubKey("omifile\Shell\Open").Close()
            'Openの値にメニューの表示名を設定する
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\omifile\Shell\Open", "", msga.MSG4)

            '右クリックメニューの起動設定を追加
            My.Computer.Registry.ClassesRoot.CreateSubKey("omifile\Shell\Open\Command").Close()
            My.Computer.Registry.SetValue("HKEY_CLASSES_ROOT\omifile\Shell\Open\Command", "", exe_path)

            '拡張子(.omi)と関連付けの設定を削除する
            If CheckBox1.Checked Then
                ' 何もしない
            Else
                ' When the box is unchecked, the keys just created are deleted again, children
                ' before parents, because DeleteSubKey throws on a key that still has subkeys.
                My.Computer.Registry.ClassesRoot.DeleteSubKey(".omi")
                My.Computer.Registry.ClassesRoot.DeleteSubKey("omifile\Shell\Open\Command")
                My.Computer.Registry.ClassesRoot.DeleteSubKey("omifile\Shell\Open")
                My.Computer.Registry.ClassesRoot.DeleteSubKey("omifile\Shell")
                My.Computer.Registry.ClassesRoot.DeleteSubKey("omifile\DefaultIcon")
                My.Computer.Registry.ClassesRoot.DeleteSubKey("omifile")
            End If

            '起動時に実行する設定
            If RadioButton1.Checked Then
                ' 何もしない

            Else
                'レジストリに値を設定する
                Const run_key_name As String =
                     "Software\Microsoft\Windows\CurrentVersion\Run"
                ' For RadioButton2 and RadioButton3 the value is written first. For RadioButton2
                ' it is then deleted at once, so the net result is removal, and DeleteValue always
                ' finds an existing value.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\" &
                    run_key_name, "TODOchecker", File_path)

                If RadioButton3.Checked Then

                Else
                    ' The key must be opened writable for DeleteValue, and is closed after it.
                    Dim run_key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(run_key_name, True)
                    run_key.DeleteValue("TODOchecker")
                    run_key.Close()
                End If

            End If
            On Error GoTo 0
            err1 = False

        End If
' Reached after success and after Cancel, where err1 is False, and after a trapped error, where it
' is True.
finish:
        If err1 Then
            MsgBox(msga.MSG5, MsgBoxStyle.Exclamation, msga.Warning)

        End If

        ' The form closes in every case.
        Me.Close()

    End Sub



End Class
