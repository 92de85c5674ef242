Imports System.IO
Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports NUnit.Framework

''' <summary>
''' Runs a program of this project as its own process would: in a new AppDomain whose folder holds
''' the program's files, so that My.Application.Info.DirectoryPath is that folder and every module
''' starts afresh, with the command line that a test gives. On the program's own UI thread it
''' answers the message boxes and dialogs with the answers that the test queued, in order, and
''' runs the test's steps one after another whenever no dialog is open.
''' </summary>
Public Class Program_run
    ''' <summary>The texts of the message boxes that the program showed, in order.</summary>
    Public Shared ReadOnly Messages As New List(Of String)
    Private Shared ReadOnly Answers As New Queue(Of Object)
    Private Shared ReadOnly Steps As New Queue(Of Tuple(Of Func(Of Boolean), Action))
    Private Shared Failure As Exception
    Private Shared In_step As Boolean
    Private Shared ReadOnly Handled As New HashSet(Of Form)
    Private Shared Started As Date

    ''' <summary>Runs body in a new AppDomain on a new empty folder, or on the given one.</summary>
    Public Shared Function In_folder(ByVal body As CrossAppDomainDelegate, Optional ByVal folder As String = Nothing, Optional ByVal data As String = Nothing) As String
        If folder Is Nothing Then folder = Path.Combine(Path.GetTempPath(), "todo_test_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        For Each file As String In Directory.GetFiles(TestContext.CurrentContext.TestDirectory)
            If file.EndsWith(".dll") OrElse file.EndsWith(".exe") Then IO.File.Copy(file, Path.Combine(folder, Path.GetFileName(file)), True)
        Next
        Dim domain As AppDomain = AppDomain.CreateDomain("program", Nothing, New AppDomainSetup With {.ApplicationBase = folder})
        domain.SetData("data", data)
        ' The programs set the thread's culture, which would outlive their AppDomain.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            domain.DoCallBack(body)
        Finally
            AppDomain.Unload(domain)
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        Return folder
    End Function

    ''' <summary>What the test handed to In_folder for the program's AppDomain.</summary>
    Public Shared ReadOnly Property Data As String
        Get
            Return CStr(AppDomain.CurrentDomain.GetData("data"))
        End Get
    End Property

    ''' <summary>The folder of the program in this AppDomain.</summary>
    Public Shared ReadOnly Property Folder As String
        Get
            Return AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        End Get
    End Property

    ''' <summary>The rows that a select gives on a data file of the program's folder; any other
    ''' statement is carried out and gives none.</summary>
    Public Shared Function Rows(ByVal file_name As String, ByVal query As String) As List(Of Object())
        Dim connection As New System.Data.OleDb.OleDbConnection With {.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.Combine(Folder, file_name) & ";"}
        connection.Open()
        Dim command As System.Data.OleDb.OleDbCommand = connection.CreateCommand()
        command.CommandText = query
        Rows = New List(Of Object())
        If query.StartsWith("select") Then
            Dim reader As System.Data.OleDb.OleDbDataReader = command.ExecuteReader()
            Dim width As Integer = query.Substring(0, query.IndexOf(" from ")).Split(","c).Length
            Do While reader.Read()
                Rows.Add(Enumerable.Range(0, width).Select(Function(i) reader(i)).ToArray())
            Loop
            reader.Close()
        Else
            command.ExecuteNonQuery()
        End If
        connection.Close()
    End Function

    ''' <summary>A message box is answered with the button of this text: "Yes", "No", "OK" or "Cancel".</summary>
    Public Shared Sub Answer(ByVal button As String)
        Answers.Enqueue(button)
    End Sub

    ''' <summary>
    ''' The next dialog of type T is handed to this action, which fills it in and closes it. A
    ''' dialog of another type that opens before it, such as a progress box, is left to go by itself.
    ''' </summary>
    Public Shared Sub Answer(Of T As Form)(ByVal dialog As Action(Of T))
        Answers.Enqueue(Tuple.Create(GetType(T), New Action(Of Form)(Sub(f) dialog(CType(f, T)))))
    End Sub

    Public Shared Sub [Step](ByVal action As Action)
        Steps.Enqueue(Tuple.Create(Of Func(Of Boolean), Action)(Function() True, action))
    End Sub

    ''' <summary>A step that waits until the program has done what its condition asks.</summary>
    Public Shared Sub Step_when(ByVal condition As Func(Of Boolean), ByVal action As Action)
        Steps.Enqueue(Tuple.Create(condition, action))
    End Sub

    ''' <summary>
    ''' Starts the program's Main with the command line args and returns when the program has
    ''' ended. The steps run after the main window is up; after the last, the main window closes.
    ''' </summary>
    Public Shared Sub Run(ByVal main As Action, ByVal application As ConsoleApplicationBase, ParamArray args() As String)
        GetType(ConsoleApplicationBase).GetProperty("InternalCommandLine", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(application, New ObjectModel.ReadOnlyCollection(Of String)(args))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, AddressOf Tick
        Started = Now
        timer.Start()
        main()
        timer.Stop()
        If Failure Is Nothing AndAlso Steps.Count > 0 Then Failure = New Exception("The program ended before its steps were done.")
        If Failure IsNot Nothing Then Throw New Exception("A step failed: " & Failure.ToString())
    End Sub

    ' The timer only posts the work to the message loop, so that a step or an answer that opens
    ' a dialog of its own does not hold up the timer that answers that dialog.
    Private Shared Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Attempt(AddressOf Look)
    End Sub

    Private Shared Sub Look()
        Dim forms As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        ' A program that failed with every window gone is ended here.
        If forms.Length = 0 Then
            If Failure IsNot Nothing Then Application.ExitThread()
            Return
        End If
        Dim dialog As Form = forms.LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
        If Failure IsNot Nothing OrElse (Now - Started).TotalSeconds > 120 Then
            If Failure Is Nothing Then Failure = New TimeoutException("The program did not end.")
            If dialog IsNot Nothing Then dialog.Close()
            Application.Exit()
        ElseIf dialog IsNot Nothing Then
            If Handled.Add(dialog) Then dialog.BeginInvoke(New Action(Sub()
                                                                         Attempt(Sub() Answer_dialog(dialog))
                                                                         Handled.Remove(dialog)
                                                                     End Sub))
        ElseIf Not In_step AndAlso forms(0).Visible Then
            In_step = True
            forms(0).BeginInvoke(New Action(Sub() Attempt(AddressOf Next_step)))
        End If
    End Sub

    Private Shared Sub Next_step()
        In_step = True
        If Steps.Count = 0 Then
            Application.OpenForms(0).Close()
        ElseIf Steps.Peek().Item1.Invoke() Then
            Steps.Dequeue().Item2.Invoke()
        End If
        In_step = False
    End Sub

    ' A failure ends the steps, and the program with them.
    Private Shared Sub Attempt(ByVal action As Action)
        Try
            action()
        Catch ex As Exception
            If Failure Is Nothing Then Failure = ex
            Steps.Clear()
            In_step = False
        End Try
    End Sub

    Private Shared Sub Answer_dialog(ByVal dialog As Form)
        Dim text_field As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If text_field IsNot Nothing Then
            Messages.Add(CStr(text_field.GetValue(dialog)))
            ' A message box that the test did not expect is declined (No or Cancel) where it can be.
            Dim button_text As String = If(Answers.Count > 0 AndAlso TypeOf Answers.Peek() Is String, CStr(Answers.Dequeue()), Nothing)
            Dim buttons As Button() = dialog.Controls.OfType(Of Button)().ToArray()
            Dim chosen As Button = If(buttons.FirstOrDefault(Function(b) b.Text = button_text), If(buttons.FirstOrDefault(Function(b) b.Text = "No" OrElse b.Text = "Cancel"), buttons.First()))
            chosen.PerformClick()
        ElseIf Answers.Count > 0 AndAlso TypeOf Answers.Peek() Is Tuple(Of Type, Action(Of Form)) Then
            Dim answer As Tuple(Of Type, Action(Of Form)) = CType(Answers.Peek(), Tuple(Of Type, Action(Of Form)))
            If answer.Item1.IsInstanceOfType(dialog) Then
                Answers.Dequeue()
                answer.Item2.Invoke(dialog)
            End If
        Else
            Failure = New Exception("No answer for the dialog " & dialog.Name & " (" & dialog.Text & ").")
            dialog.Close()
        End If
    End Sub
End Class
