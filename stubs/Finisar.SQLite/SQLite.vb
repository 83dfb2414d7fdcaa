' Stand-in for the Finisar.SQLite ADO.NET provider, which no package registry serves. It holds only
' the members that ITUtoMC calls, and each one hands on to Mono.Data.Sqlite (Debian's
' libmono-sqlite4.0-cil), which does the real work on the database file.
Namespace Finisar.SQLite

    Public Class SQLiteConnection
        Private ReadOnly inner As Mono.Data.Sqlite.SqliteConnection

        Public Sub New(ByVal connectionString As String)
            inner = New Mono.Data.Sqlite.SqliteConnection(connectionString)
        End Sub

        Public Sub Open()
            inner.Open()
        End Sub

        Public Sub Close()
            inner.Close()
        End Sub

        Public Function CreateCommand() As SQLiteCommand
            Return New SQLiteCommand(inner.CreateCommand())
        End Function

        Public Function BeginTransaction() As SQLiteTransaction
            Return New SQLiteTransaction(inner.BeginTransaction())
        End Function
    End Class

    Public Class SQLiteCommand
        Private ReadOnly inner As Mono.Data.Sqlite.SqliteCommand

        Friend Sub New(ByVal command As Mono.Data.Sqlite.SqliteCommand)
            inner = command
        End Sub

        Public Property CommandText() As String
            Get
                Return inner.CommandText
            End Get
            Set(ByVal value As String)
                inner.CommandText = value
            End Set
        End Property

        ''' <summary>
        ''' Only a setter exists here, and Nothing cannot be assigned because value.inner is read
        ''' without a check; the library's command, as an IDbCommand, lets the transaction be read
        ''' back and cleared with Nothing.
        ''' </summary>
        Public WriteOnly Property Transaction() As SQLiteTransaction
            Set(ByVal value As SQLiteTransaction)
                inner.Transaction = value.inner
            End Set
        End Property

        Public Function ExecuteScalar() As Object
            Return inner.ExecuteScalar()
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return inner.ExecuteNonQuery()
        End Function
    End Class

    Public Class SQLiteTransaction
        Implements IDbTransaction

        Friend ReadOnly inner As Mono.Data.Sqlite.SqliteTransaction

        Friend Sub New(ByVal transaction As Mono.Data.Sqlite.SqliteTransaction)
            inner = transaction
        End Sub

        Public ReadOnly Property Connection() As IDbConnection Implements IDbTransaction.Connection
            Get
                Return inner.Connection
            End Get
        End Property

        Public ReadOnly Property IsolationLevel() As IsolationLevel Implements IDbTransaction.IsolationLevel
            Get
                Return inner.IsolationLevel
            End Get
        End Property

        Public Sub Commit() Implements IDbTransaction.Commit
            inner.Commit()
        End Sub

        Public Sub Rollback() Implements IDbTransaction.Rollback
            inner.Rollback()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            inner.Dispose()
        End Sub
    End Class

End Namespace
