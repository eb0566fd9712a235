' Stand-in for the Jet OLE DB provider (System.Data.OleDb), which Mono does not implement:
' only the members Form1 calls. The given SQL goes to SQLite through Mono.Data.Sqlite, so the
' .mdb files that the connection strings name are SQLite databases (schema: stubs/*.sql).
' Access's functions Val and Left are SQLite functions here; as LEFT is a keyword to SQLite,
' a call of Left is sent with its name quoted, the rest of the SQL as given.
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable

        Friend ReadOnly Connection As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetVal))
            SqliteFunction.RegisterFunction(GetType(JetLeft))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim source As String = ""
            For Each part As String In connectionString.Split(";"c)
                If part.StartsWith("Data Source=", StringComparison.OrdinalIgnoreCase) Then source = part.Substring(12)
            Next
            ' The path as Windows reads it: backslashes as separators, trailing blanks dropped.
            Connection = New SqliteConnection("Data Source=" + source.TrimEnd().Replace("\", "/") + ";FailIfMissing=True")
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(Connection.CreateCommand())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Connection.Dispose()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Friend ReadOnly Command As SqliteCommand
        Public ReadOnly Parameters As OleDbParameterCollection

        Friend Sub New(ByVal command As SqliteCommand)
            Me.Command = command
            Parameters = New OleDbParameterCollection(command)
        End Sub

        Public Property CommandText() As String
            Get
                Return Command.CommandText
            End Get
            Set(ByVal value As String)
                Command.CommandText = Text.RegularExpressions.Regex.Replace(value, "\bLeft\s*\(", """Left""(", Text.RegularExpressions.RegexOptions.IgnoreCase)
            End Set
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            Command.Dispose()
        End Sub
    End Class

    ' Jet binds its ? parameters by position, whatever their names.
    Public Class OleDbParameterCollection
        Private ReadOnly Command As SqliteCommand

        Friend Sub New(ByVal command As SqliteCommand)
            Me.Command = command
        End Sub

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Command.Parameters.Add(New SqliteParameter() With {.Value = value})
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Private ReadOnly SelectCommand As OleDbCommand

        Public Sub New(ByVal selectCommand As OleDbCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Using adapter As New SqliteDataAdapter(SelectCommand.Command)
                Return adapter.Fill(dataTable)
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' Access's Val: the number that a text starts with, 0 when none.
    <SqliteFunction(Name:="Val", Arguments:=1, FuncType:=FunctionType.Scalar)> _
    Friend Class JetVal
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Microsoft.VisualBasic.Val(Convert.ToString(args(0), Globalization.CultureInfo.InvariantCulture))
        End Function
    End Class

    ' Access's Left: the first characters of a text.
    <SqliteFunction(Name:="Left", Arguments:=2, FuncType:=FunctionType.Scalar)> _
    Friend Class JetLeft
        Inherits SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Microsoft.VisualBasic.Left(Convert.ToString(args(0), Globalization.CultureInfo.InvariantCulture), CInt(args(1)))
        End Function
    End Class

End Namespace
