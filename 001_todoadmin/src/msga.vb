''' <summary>
''' The texts of todoadmin. The initializers hold the Japanese set; Menu_english switches them, and
''' the dialog's own texts, to English.
''' </summary>
Module msga
    Public Warning As String = "警告"
    Public Yesno As String = "確認"
    'TODOchecker.iniに起動ファイルの行がない
    Public MSG1 As String = "TODOchecker.iniに起動ファイルの設定がありません。TODOcheckerを一度起動してから設定してください。"
    'TODOchecker.iniを開けない
    Public MSG2 As String = "TODOchecker.iniを開けません。TODOchecker.exeと同じフォルダで起動してください。"
    'レジストリへの書き込みの確認
    Public MSG3 As String = "レジストリに設定を書き込みます。よろしいですか？"
    '関連付けで開くコマンドの名前
    Public MSG4 As String = "TODOcheckerで開く"
    'レジストリへの書き込みの失敗
    Public MSG5 As String = "レジストリに書き込めませんでした。管理者として実行してください。"

    ''' <summary>
    ''' Overwrites each text in place, and nothing here sets the Japanese texts back, so they hold
    ''' only until this runs; texts already read into a control before the call keep their Japanese
    ''' wording.
    ''' </summary>
    Public Sub Menu_english()
        Warning = "Warning"
        Yesno = "Confirmation"
        MSG1 = "TODOchecker.ini has no startup file setting. Start TODOchecker once, then set it here."
        MSG2 = "TODOchecker.ini cannot be opened. Start this program in the folder of TODOchecker.exe."
        MSG3 = "The settings will be written to the registry. Are you sure?"
        MSG4 = "Open with TODOchecker"
        MSG5 = "The settings could not be written to the registry. Run this program as administrator."
        todoadmin.Text = "Startup settings"
        todoadmin.ToolStripStatusLabel1.Text = "Registry settings"
        todoadmin.CheckBox1.Text = "Associate .omi files with TODOchecker"
        todoadmin.Button1.Text = "Reset"
        todoadmin.Button2.Text = "Apply"
        todoadmin.RadioButton1.Text = "Do not change the startup file"
        todoadmin.RadioButton2.Text = "Do not set a startup file"
        todoadmin.RadioButton3.Text = "Register the current file for startup"
    End Sub
End Module
