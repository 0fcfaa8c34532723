' Stand-in for System.Data.OleDb (Jet and SQL Server/Oracle/MS Remote providers): only the members RenleLor uses, over SQLite (Mono.Data.Sqlite).
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Implements IDisposable
        Private mState As ConnectionState = ConnectionState.Closed
        Friend Db As SqliteConnection
        Public Property ConnectionString As String = ""
        Public Event StateChange As StateChangeEventHandler

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return mState
            End Get
        End Property

        Public Sub Open()
            If mState = ConnectionState.Open Then Throw New InvalidOperationException("The connection is already open.")
            Db = JetSql.Connect(ConnectionString)
            SetState(ConnectionState.Open)
        End Sub

        Public Sub Close()
            If mState = ConnectionState.Closed Then Return
            Db.Dispose()
            Db = Nothing
            SetState(ConnectionState.Closed)
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            Return New OleDbTransaction(Db.BeginTransaction())
        End Function

        ' As in the framework, a disposed connection forgets its connection string and can be opened again once it is set.
        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
            ConnectionString = ""
        End Sub

        Private Sub SetState(newState As ConnectionState)
            Dim old = mState
            mState = newState
            RaiseEvent StateChange(Me, New StateChangeEventArgs(old, newState))
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String = ""
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String, Optional connection As OleDbConnection = Nothing)
            CommandText = cmdText
            Me.Connection = connection
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Dim m = Text.RegularExpressions.Regex.Match(CommandText, "^\s*(CREATE|DROP)\s+DATABASE\s+\[?([^\];]+?)\]?\s*;?\s*$", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If m.Success Then Return JetSql.CreateOrDropDatabase(m.Groups(1).Value, m.Groups(2).Value)
            Return Run(Function()
                           Using c = Prepare()
                               Dim n = c.ExecuteNonQuery()
                               JetSql.AfterExecute(c)
                               Return n
                           End Using
                       End Function)
        End Function

        Public Function ExecuteReader(Optional behavior As CommandBehavior = CommandBehavior.Default) As OleDbDataReader
            Return Run(Function()
                           Using c = Prepare(), r = c.ExecuteReader()
                               Return New OleDbDataReader(r)
                           End Using
                       End Function)
        End Function

        Public Function ExecuteScalar() As Object
            Return Run(Function()
                           Using c = Prepare(), r = c.ExecuteReader()
                               Return If(r.Read(), r.GetValue(0), Nothing)
                           End Using
                       End Function)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ' Translates the Jet SQL and binds the "?" placeholders in order to the parameters (their names do not matter).
        Private Function Prepare() As SqliteCommand
            If Connection Is Nothing OrElse Connection.State <> ConnectionState.Open Then Throw New InvalidOperationException("The command needs an open connection.")
            Dim count As Integer
            Dim c = Connection.Db.CreateCommand()
            c.CommandText = JetSql.Translate(CommandText, count)
            If Transaction IsNot Nothing Then c.Transaction = Transaction.Tx
            If count > Parameters.Count Then Throw New OleDbException("No value given for one or more required parameters.")
            For i = 0 To count - 1
                c.Parameters.AddWithValue("@p" & i, JetSql.DbValue(Parameters(i).Value))
            Next
            Return c
        End Function

        Private Shared Function Run(Of T)(work As Func(Of T)) As T
            Try
                Return work()
            Catch ex As Exception When TypeOf ex Is SqliteException OrElse TypeOf ex Is FormatException
                Throw New OleDbException(ex.Message, ex)
            End Try
        End Function
    End Class

    Public Class OleDbTransaction
        Friend ReadOnly Tx As SqliteTransaction

        Friend Sub New(tx As SqliteTransaction)
            Me.Tx = tx
        End Sub

        Public Sub Commit()
            Tx.Commit()
        End Sub

        Public Sub Rollback()
            Tx.Rollback()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property Value As Object
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        Public Overloads Function Add(name As String, type As OleDbType, size As Integer) As OleDbParameter
            Dim p As New OleDbParameter
            Add(p)
            Return p
        End Function

        Public Function AddWithValue(name As String, value As Object) As OleDbParameter
            Dim p As New OleDbParameter With {.Value = value}
            Add(p)
            Return p
        End Function
    End Class

    Public Enum OleDbType
        Binary = 128
    End Enum

    ' The rows are read completely when the command runs, so an open reader holds no lock on the database file.
    Public Class OleDbDataReader
        Private ReadOnly Names As New List(Of String)
        Private Rows As New List(Of Object())
        Private Pos As Integer = -1

        Friend Sub New(r As SqliteDataReader)
            For i = 0 To r.FieldCount - 1
                Names.Add(r.GetName(i))
            Next
            While r.Read()
                Dim values(r.FieldCount - 1) As Object
                r.GetValues(values)
                Rows.Add(values)
            End While
        End Sub

        Public Function Read() As Boolean
            If Rows Is Nothing Then Throw New InvalidOperationException("The reader is closed.")
            Pos += 1
            Return Pos < Rows.Count
        End Function

        Public Sub Close()
            Rows = Nothing
        End Sub

        Public ReadOnly Property IsClosed As Boolean
            Get
                Return Rows Is Nothing
            End Get
        End Property

        Default Public ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Function GetValue(ordinal As Integer) As Object
            If Rows Is Nothing OrElse Pos < 0 OrElse Pos >= Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
            Return Rows(Pos)(ordinal)
        End Function

        Public Function GetOrdinal(name As String) As Integer
            Dim i = Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
            If i < 0 Then Throw New IndexOutOfRangeException(name)
            Return i
        End Function

        Public Function GetString(ordinal As Integer) As String
            Return DirectCast(GetValue(ordinal), String)
        End Function

        Public Function GetDateTime(ordinal As Integer) As Date
            Return DirectCast(GetValue(ordinal), Date)
        End Function

        Public Function GetBoolean(ordinal As Integer) As Boolean
            Return DirectCast(GetValue(ordinal), Boolean)
        End Function

        Public Function GetBytes(ordinal As Integer, dataIndex As Long, buffer As Byte(), bufferIndex As Integer, length As Integer) As Long
            Dim data = DirectCast(GetValue(ordinal), Byte())
            If buffer Is Nothing Then Return data.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, data.Length - dataIndex)))
            Array.Copy(data, dataIndex, buffer, bufferIndex, n)
            Return n
        End Function

        Public Function GetChars(ordinal As Integer, dataIndex As Long, buffer As Char(), bufferIndex As Integer, length As Integer) As Long
            Dim data = GetString(ordinal)
            If buffer Is Nothing Then Return data.Length
            Dim n = CInt(Math.Max(0, Math.Min(length, data.Length - dataIndex)))
            data.CopyTo(CInt(dataIndex), buffer, bufferIndex, n)
            Return n
        End Function
    End Class

    Public NotInheritable Class OleDbException
        Inherits Runtime.InteropServices.ExternalException

        Friend Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
