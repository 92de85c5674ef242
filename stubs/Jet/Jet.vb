' Stand-in for the Jet OLE DB provider and ADOX, Windows components that this machine lacks: the
' members that TODOchecker and todoadmin call, handed on to SQLite through Mono.Data.Sqlite.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        ' One SQLite connection per file, shared by every OleDbConnection open on it, as Jet lets
        ' several connections of one program read and write the same file at once.
        Private Shared ReadOnly Shared_files As New Dictionary(Of String, SqliteConnection)
        Private Shared ReadOnly Users As New Dictionary(Of String, Integer)

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(Date_text))
        End Sub
        Private File_key As String
        Public Property ConnectionString As String

        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If File_key Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
                Return Shared_files(File_key)
            End Get
        End Property

        Friend Shared Function Data_source(ByVal connection_string As String) As String
            Dim m As Match = Regex.Match(connection_string, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            Return IO.Path.GetFullPath(m.Groups(1).Value.Replace("\", "/"))
        End Function

        Public Sub Open()
            If File_key IsNot Nothing Then Throw New InvalidOperationException("The connection is already open.")
            Dim path As String = Data_source(ConnectionString)
            If Not IO.File.Exists(path) Then Throw New IO.FileNotFoundException("Could not find file '" & path & "'.")
            SyncLock Shared_files
                If Not Shared_files.ContainsKey(path) Then
                    Dim c As New SqliteConnection("Data Source=" & path & ";Default Timeout=10")
                    c.Open()
                    Shared_files(path) = c
                    Users(path) = 0
                End If
                Users(path) += 1
            End SyncLock
            File_key = path
        End Sub

        Public Sub Close()
            If File_key Is Nothing Then Exit Sub
            SyncLock Shared_files
                Users(File_key) -= 1
                If Users(File_key) = 0 Then
                    Shared_files(File_key).Close()
                    Shared_files.Remove(File_key)
                End If
            End SyncLock
            File_key = Nothing
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand With {.Connection = Me}
        End Function
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ' Jet's SQL as SQLite takes it: true and false are -1 and 0; a memo column keeps its text as
        ' it is written (SQLite would turn '0123' in a column of that name into 123); and a date
        ' column compared with like is the date's text in the system's short date format, as Jet
        ' gives it (finish_date, the only date column, is the one so compared).
        Private Function Sqlite_command() As SqliteCommand
            Dim parts() As String = Split(CommandText, "'")
            For i As Integer = 0 To UBound(parts) Step 2
                parts(i) = Regex.Replace(parts(i), "\btrue\b", "-1", RegexOptions.IgnoreCase)
                parts(i) = Regex.Replace(parts(i), "\bfalse\b", "0", RegexOptions.IgnoreCase)
                parts(i) = Regex.Replace(parts(i), "\bmemo\b", "text", RegexOptions.IgnoreCase)
                parts(i) = Regex.Replace(parts(i), "\b(finish_date)(\s+like\b)", "jet_date_text($1)$2", RegexOptions.IgnoreCase)
            Next
            Dim command As SqliteCommand = Connection.Sqlite.CreateCommand()
            command.CommandText = Join(parts, "'")
            For Each value As Object In Parameters.Values
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return command
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using command As SqliteCommand = Sqlite_command()
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Dim command As SqliteCommand = Sqlite_command()
            Return New OleDbDataReader(command, command.ExecuteReader())
        End Function
    End Class

    <SqliteFunction(Name:="jet_date_text", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class Date_text
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim day As Date
            If TypeOf args(0) Is String AndAlso Date.TryParse(CStr(args(0)), CultureInfo.CurrentCulture, DateTimeStyles.None, day) Then
                Return day.ToString(CultureInfo.InstalledUICulture.DateTimeFormat.ShortDatePattern, CultureInfo.InstalledUICulture)
            End If
            Return args(0)
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend ReadOnly Values As New List(Of Object)

        Public Sub Clear()
            Values.Clear()
        End Sub

        ' Jet binds parameters by position to the "?" marks; the name is not used.
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Command As SqliteCommand
        Private ReadOnly Reader As SqliteDataReader

        Friend Sub New(ByVal command As SqliteCommand, ByVal reader As SqliteDataReader)
            Me.Command = command
            Me.Reader = reader
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Sub Close()
            Reader.Close()
            Command.Dispose()
        End Sub

        ' Values come back as Jet gives them: integers and counts as Integer, logical as Boolean,
        ' date as Date, text as String and null as DBNull.
        Default Public ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                If Reader.IsDBNull(index) Then Return DBNull.Value
                If String.Equals(Reader.GetDataTypeName(index), "date", StringComparison.OrdinalIgnoreCase) Then
                    Return Date.Parse(Reader.GetString(index), CultureInfo.CurrentCulture)
                End If
                Dim value As Object = Reader.GetValue(index)
                If TypeOf value Is Long AndAlso CLng(value) >= Integer.MinValue AndAlso CLng(value) <= Integer.MaxValue Then Return CInt(value)
                Return value
            End Get
        End Property
    End Class

End Namespace

Namespace ADOX

    Public Class Catalog
        ' Makes an empty database file; like ADOX, it fails when the file is already there.
        Public Function Create(ByVal connection_string As String) As Object
            Dim path As String = System.Data.OleDb.OleDbConnection.Data_source(connection_string)
            If IO.File.Exists(path) Then Throw New IO.IOException("Database already exists.")
            IO.File.Create(path).Close()
            Return Nothing
        End Function
    End Class

End Namespace
