Option Explicit On
Imports System.IO
Imports System.Globalization 'DATETIME
Imports Microsoft.Win32 'レジストリ
Imports Microsoft.VisualBasic.FileIO

Partial Public Class todomain
    Inherits System.Windows.Forms.Form

    Public WithEvents TreeView1 As System.Windows.Forms.TreeView

	Dim D_flg As Int32 = 0
	Dim DGCellflg As Boolean = False
	Dim RemoveF As Boolean = False
	Dim DGignore_flg As Boolean = False
	Dim Book_F As Boolean = False
	Dim TB_push_flg As Boolean = False
	Dim M_Cheng As Int32 = 0    '同じ日付の場合処理を軽くする
	Dim New_todoF As Boolean = False
	Dim DGCignore_flg As Boolean = False
	Dim MCBcheng_flg As Boolean = False

    ''' <summary>
    ''' The handler is registered here, before the Load handler runs, so unhandled exceptions raised
    ''' later on the UI thread go to ShowErrorMessage.
    ''' </summary>
    Public Sub New()
        'この呼び出しはデザイナーで必要です。
        InitializeComponent()
        'Application.ThreadException基づきエラーをトラップするために追加。
        AddHandler Application.ThreadException, AddressOf Application_ThreadException
        'InitializeComponent() の呼び出しの後で初期化を追加します。
    End Sub

    'イベントハンドラの作成
    Public Shared Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        ShowErrorMessage(e.Exception, "Application_ThreadException_Error")
    End Sub
    ''' <summary>
    ''' Logs the exception and then asks the user whether to restart or exit, so the application
    ''' never continues after an error reaches it.
    ''' </summary>
    Public Shared Sub ShowErrorMessage(ByVal ex As Exception, ByVal extraMessage As String)
        ' Any failure while opening or writing the log is skipped, so the user still gets the
        ' restart prompt; On Error GoTo 0 restores normal error handling afterwards.
        On Error Resume Next
        Dim Log_file As String
        Log_file = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) & "\todochecker" & "\logs" & "\error" & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & ".log"

        ' File number 1 is opened in Output mode, which replaces an existing file of the same
        ' name.
        FileOpen(1, Log_file, OpenMode.Output, OpenAccess.Write)
        Dim errData As String = extraMessage & ControlChars.CrLf & ControlChars.CrLf & ex.Message & ControlChars.CrLf & ControlChars.CrLf & ex.StackTrace
        PrintLine(1, errData)
        FileClose(1)
        On Error GoTo 0

        Dim res As Integer

        res = MsgBox(MSG.MSG67, MsgBoxStyle.YesNo, MSG.Yesno)
        ' Yes restarts the application and No exits it.
        If res = MsgBoxResult.Yes Then
            Application.Restart() 'アプリケーション再起動
        Else
            '終了の場合
            Application.Exit() 'アプリケーション終了
        End If
    End Sub
    Private Sub todomain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MSG.Update_Day = "2025/05/05"
        ' Shrinks the form named var to 500 high and hides its radio buttons, labels, text boxes
        ' and buttons before anything else runs.
        var.Height = 500
        var.RadioButton1.Visible = False
        var.RadioButton2.Visible = False
        var.Label2.Visible = False
        var.Label3.Visible = False
        var.TextBox1.Visible = False
        var.TextBox2.Visible = False
        var.button1.Visible = False
        var.button2.Visible = False

        'WIN7以降かの判定
        Dim RegKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)
        ' On Windows 10 and later this registry value is 10; OSMV keeps it for the version check
        ' further down.
        OSMV = RegKey.GetValue("CurrentMajorVersionNumber")
        RegKey.Close()
        '自動復旧用のフォルダの有無判定
        '保存フォルダを製品のwindows\users\%USERNAME%\documents\todochecker\logs\にする
        Dim info As IO.DirectoryInfo
        Dim FPath As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) & "\todochecker"
        info = My.Computer.FileSystem.GetDirectoryInfo(FPath)
        If info.Exists = False Then
            My.Computer.FileSystem.CreateDirectory(FPath)
        End If
        Temp_Directory_path = FPath

        FPath = Temp_Directory_path & "\logs"
        info = My.Computer.FileSystem.GetDirectoryInfo(FPath)
        If info.Exists = False Then
            My.Computer.FileSystem.CreateDirectory(FPath)
        End If
        '標準保存フォルダは実行ファイルのあるフォルダ
        Directory_path = My.Application.Info.DirectoryPath
        Dim Ecount As Int32 = My.Application.CommandLineArgs.Count
        If Ecount = 0 Then
            'Program Filesかを調べる
            Dim Basho As Int32 = Directory_path.IndexOf("\WindowsApps\")
            If Basho > -1 Then '製品版の時は"\AppData\Local\todochecker\"に保存する
                Dim info2 As IO.DirectoryInfo
                Dim FPath2 As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\todochecker"
                info2 = My.Computer.FileSystem.GetDirectoryInfo(FPath2)
                If info2.Exists = False Then
                    My.Computer.FileSystem.CreateDirectory(FPath2)
                End If
                Directory_path = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\todochecker"
                kanri.Button4.Visible = False
                Dac_flg = True
            Else
                Basho = Directory_path.IndexOf("\Program Files")
                If Basho > -1 Then '製品版の時は"\AppData\Local\todochecker\"に保存する
                    Dim info2 As IO.DirectoryInfo
                    Dim FPath2 As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\todochecker"
                    info2 = My.Computer.FileSystem.GetDirectoryInfo(FPath2)
                    If info2.Exists = False Then
                        My.Computer.FileSystem.CreateDirectory(FPath2)
                    End If
                    Directory_path = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\todochecker"
                    Dac_flg = False
                Else
                    Dac_flg = False
                End If
            End If
            File_path = Directory_path & "\TODO.omi"
        Else
            '保存フォルダをファイルの引数にする事も可
            Dim Basho As Int32 = Directory_path.IndexOf("\WindowsApps\")
            If Basho > -1 Then '製品版の時は"\AppData\Local\todochecker\"に保存する
                Dim info2 As IO.DirectoryInfo
                Dim FPath2 As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\todochecker"
                info2 = My.Computer.FileSystem.GetDirectoryInfo(FPath2)
                If info2.Exists = False Then
                    My.Computer.FileSystem.CreateDirectory(FPath2)
                End If
                Directory_path = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\todochecker"
                kanri.Button4.Visible = False
                Dac_flg = True
            Else
                Basho = Directory_path.IndexOf("\Program Files")
                If Basho > -1 Then '製品版の時は"\AppData\Local\todochecker\"に保存する
                    Dim info2 As IO.DirectoryInfo
                    Dim FPath2 As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\todochecker"
                    info2 = My.Computer.FileSystem.GetDirectoryInfo(FPath2)
                    If info2.Exists = False Then
                        My.Computer.FileSystem.CreateDirectory(FPath2)
                    End If
                    Directory_path = System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData) & "\todochecker"
                    Dac_flg = False
                Else
                    Dac_flg = False
                End If
            End If
            File_path = My.Application.CommandLineArgs.Item(0)
        End If
        ' Button4 stays visible only when AdminBtn_flg is set and the WindowsApps branch did not
        ' hide it.
        If AdminBtn_flg = False Then
            kanri.Button4.Visible = False
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        ' スプラッシュを先にだす
        '''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        start.Show()
        ' cultureプロパティを設定する
        'ja-JPでない場合は、カルチャをja-JPに設定
        If System.Threading.Thread.CurrentThread.CurrentCulture.ToString() <> "ja-JP" Then
            ' Forces Japanese culture on this thread so date formatting and parsing follow ja-JP
            ' whatever the user's settings are.
            System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("ja-JP")
        End If
        Select Case OSMV
            Case Is < 9
            ' A major version above 9, such as 10, requires running from WindowsApps or Test_flg;
            ' otherwise a warning is shown and End stops the program. Versions below 9 pass, and
            ' exactly 9 matches neither case.
            Case Is > 9
                If My.Application.Info.DirectoryPath.IndexOf("\WindowsApps\") > -1 Then
                Else
                    If Test_flg Then
                    Else
                        MsgBox(MSG.LSMSG4, MsgBoxStyle.Exclamation, MSG.Warning)
                        End
                    End If
                End If
        End Select
        ''''''''''''''''''''''''''''''''''''''''''''''
        '初期設定ファイルがなければ作る
        '''''''''''''''''''''''''''''''''''''''''''''
        If My.Computer.FileSystem.GetFileInfo(Directory_path & "\TODOchecker.ini").Exists = False Then
            ' The ini is created in Directory_path before Shown calls ini_Load.
            Create_Newinifile()
        End If
        If My.Application.CommandLineArgs.Count = 0 And My.Computer.FileSystem.GetFileInfo(File_path).Exists = False Then
            New_todoF = True
            Create_Newfile(File_path)
            Me.Opacity = 100 'フォームの不透明度を100%にする
        Else
            DB_connect()
            ' When erflg3 is set after connecting, the title update and Form_Start are skipped.
            If erflg3 Then Exit Sub
            Me.Text = MSG.Title & " - " & File_path
            Form_Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs after Load, so the paths and ini file prepared there are in place before ini_Load and
    ''' Form_Start2 use them.
    ''' </summary>
    Private Sub todomain_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        If Start_sflg = False Then Me.Opacity = 100 'フォームの不透明度を100%にする
        ini_Load()
        Form_Start2()
        ' When Start_sflg is set the form starts minimized; otherwise it is brought to the front.
        ' In both cases full opacity is then restored.
        If Start_sflg Then Me.WindowState = FormWindowState.Minimized Else Me.Activate()
        Me.Opacity = 100 'フォームの不透明度を100%にする
    End Sub

End Class
