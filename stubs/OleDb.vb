' Stand-in for the Jet database engine behind System.Data.OleDb: the price database is a SQL script
' beside the program, loaded into SQLite in memory, and the SQL keeps the meaning Jet gives it.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Private ReadOnly sConnectionString As String
        Friend Database As SqliteConnection

        Public Sub New(connectionString As String)
            sConnectionString = connectionString
        End Sub

        ' Reads "Data Source=|DataDirectory|\Rendario.mdb" and runs Rendario.sql from the same
        ' folder; the rest of the connection string (provider, password) is not needed.
        Public Sub Open()
            Dim sSource As String = Regex.Match(sConnectionString, "Data Source=([^;]*)").Groups(1).Value
            sSource = sSource.Replace("|DataDirectory|", AppDomain.CurrentDomain.BaseDirectory)
            sSource = sSource.Replace("\"c, Path.DirectorySeparatorChar)
            Dim db As New SqliteConnection("Data Source=:memory:")
            db.Open()

            ' One statement at a time, each ending its line with ";": given the whole script,
            ' Mono.Data.Sqlite copies the rest of it again for every statement, which is slow.
            Dim sStatement As String = ""
            For Each sLine As String In File.ReadLines(Path.ChangeExtension(sSource, ".sql"))
                sStatement &= sLine & vbLf
                If sLine.TrimEnd().EndsWith(";") Then
                    Execute(db, sStatement)
                    sStatement = ""
                End If
            Next
            If sStatement.Trim() <> "" Then Execute(db, sStatement)
            Database = db
        End Sub

        Private Shared Sub Execute(db As SqliteConnection, sql As String)
            Using command As New SqliteCommand(sql, db)
                command.ExecuteNonQuery()
            End Using
        End Sub
    End Class

    Public Class OleDbParameterCollection
        ' Jet binds the ? marks by position, in the order the values were added; names are not used.
        Friend ReadOnly Values As New List(Of Object)

        Public Sub AddWithValue(parameterName As String, value As Object)
            Values.Add(value)
        End Sub
    End Class

    Public Class OleDbCommand
        Public Property CommandText As String
        Public Property Connection As OleDbConnection
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        ' A string in quotes, then a group in brackets and an operand of "^": a name, a number, or
        ' a group with an optional function name before it.
        Private Const QUOTED As String = "'[^']*'"
        Private Const GROUP As String = "\((?>[^()]+|\((?<d>)|\)(?<-d>))*(?(d)(?!))\)"
        Private Const OPERAND As String = "(?:\w+)?" & GROUP & "|[\w.]+"
        Private Shared ReadOnly rxDivide As New Regex(QUOTED & "|/")
        Private Shared ReadOnly rxPower As New Regex(QUOTED & "|(?<a>" & OPERAND & ")\s*\^\s*(?<b>" & OPERAND & ")")

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            If Connection Is Nothing OrElse Connection.Database Is Nothing Then
                Throw New InvalidOperationException("ExecuteReader requires an open connection.")
            End If
            Dim command As New SqliteCommand(ToSqlite(CommandText), Connection.Database)
            For Each value As Object In Parameters.Values
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            Return New OleDbDataReader(command.ExecuteReader())
        End Function

        ' Jet divides as real numbers ("70/50" is 1.4), SQLite keeps whole numbers whole; Jet's
        ' "a ^ b" is SQLite's pow(a, b), again while a chain "a ^ b ^ c" is left. Text in quotes
        ' stays as it is.
        Friend Shared Function ToSqlite(sql As String) As String
            sql = rxDivide.Replace(sql, Function(m) If(m.Value = "/", "*1.0/", m.Value))
            Dim sBefore As String
            Do
                sBefore = sql
                sql = rxPower.Replace(sql, Function(m) If(m.Groups("a").Success, _
                    "pow(" & m.Groups("a").Value & ", " & m.Groups("b").Value & ")", m.Value))
            Loop Until sql = sBefore
            Return sql
        End Function
    End Class

    ' Jet's LIKE ignores the case of every letter, SQLite's only that of A to Z. Mono.Data.Sqlite
    ' finds this class by its attribute and puts it in place of like(pattern, text).
    <SqliteFunction(Name:="like", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class JetLike
        Inherits SqliteFunction

        Public Overrides Function Invoke(args As Object()) As Object
            If TypeOf args(0) Is DBNull OrElse TypeOf args(1) Is DBNull Then Return DBNull.Value
            Dim sPattern As String = "^" & Regex.Escape(args(0).ToString).Replace("%", ".*").Replace("_", ".") & "$"
            Return If(Regex.IsMatch(args(1).ToString, sPattern, RegexOptions.IgnoreCase Or RegexOptions.Singleline), 1, 0)
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        Public Function Read() As Boolean
            Return reader.Read()
        End Function

        Public ReadOnly Property HasRows As Boolean
            Get
                Return reader.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(i As Integer) As Object
            Get
                Return reader.GetValue(i)
            End Get
        End Property

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

End Namespace
