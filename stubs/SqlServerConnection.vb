' Stand-in for SQL Server, which can't be had here: a connection to hand to LibraryDataContext
' that passes LINQ to SQL's SQL Server statements on to the Library database in MariaDB through
' MySqlConnector, changing only what MariaDB can't take as it is.
Imports System.Data.Common
Imports MySqlConnector

''' <summary>
''' Unlike SqlConnection.Open, this also appends MSSQL to the session's sql_mode as soon as the
''' connection opens, so every later statement on this connection runs under that mode.
''' </summary>
Public Class SqlServerConnection
    Inherits DbConnection

    Private ReadOnly inner As MySqlConnection

    Public Sub New(ByVal connectionString As String)
        inner = New MySqlConnection(connectionString)
    End Sub

    Public Overrides Sub Open()
        inner.Open()
        ' In its MSSQL mode MariaDB reads [bracketed] names as SQL Server does.
        Using command As New MySqlCommand("SET SESSION sql_mode = CONCAT(@@sql_mode, ',MSSQL')", inner)
            command.ExecuteNonQuery()
        End Using
    End Sub

    Public Overrides Sub Close()
        inner.Close()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Public Overrides Property ConnectionString As String
        Get
            Return inner.ConnectionString
        End Get
        Set(ByVal value As String)
            inner.ConnectionString = value
        End Set
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return inner.Database
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return inner.DataSource
        End Get
    End Property

    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return inner.ServerVersion
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return inner.State
        End Get
    End Property

    Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
        inner.ChangeDatabase(databaseName)
    End Sub

    Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
        ' LINQ to SQL checks that the transaction names the connection that it was given.
        Return New SqlServerTransaction(Me, inner.BeginTransaction(isolationLevel))
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New SqlServerCommand(Me, inner.CreateCommand())
    End Function

End Class

Public Class SqlServerTransaction
    Inherits DbTransaction

    Private ReadOnly owner As SqlServerConnection
    Friend ReadOnly Inner As MySqlTransaction

    Public Sub New(ByVal owner As SqlServerConnection, ByVal inner As MySqlTransaction)
        Me.owner = owner
        Me.Inner = inner
    End Sub

    Protected Overrides ReadOnly Property DbConnection As DbConnection
        Get
            Return owner
        End Get
    End Property

    Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
        Get
            Return Inner.IsolationLevel
        End Get
    End Property

    Public Overrides Sub Commit()
        Inner.Commit()
    End Sub

    Public Overrides Sub Rollback()
        Inner.Rollback()
    End Sub

End Class

Public Class SqlServerCommand
    Inherits DbCommand

    Private owner As DbConnection
    Private transactionGiven As SqlServerTransaction
    Private ReadOnly inner As MySqlCommand

    Public Sub New(ByVal owner As DbConnection, ByVal inner As MySqlCommand)
        Me.owner = owner
        Me.inner = inner
    End Sub

    ''' <summary>The statement as LINQ to SQL wrote it for SQL Server.</summary>
    Public Overrides Property CommandText As String

    ''' <summary>
    ''' SqlCommand sends CommandText as it stands, but here each Prepare and Execute call first
    ''' copies a rewritten text into the MySqlConnector command, while CommandText keeps the text as
    ''' it was set.
    ''' </summary>
    Private Sub PassOn()
        ' MariaDB reads [dbo]. as a database named dbo. It has no SCOPE_IDENTITY, and it needs a
        ' separator before the read of the key that follows an INSERT.
        inner.CommandText = CommandText.Replace("[dbo].", "") _
            .Replace("SELECT CONVERT(BigInt,SCOPE_IDENTITY())", ";SELECT LAST_INSERT_ID()")
    End Sub

    Public Overrides Property CommandTimeout As Integer
        Get
            Return inner.CommandTimeout
        End Get
        Set(ByVal value As Integer)
            inner.CommandTimeout = value
        End Set
    End Property

    Public Overrides Property CommandType As CommandType
        Get
            Return inner.CommandType
        End Get
        Set(ByVal value As CommandType)
            inner.CommandType = value
        End Set
    End Property

    Public Overrides Property DesignTimeVisible As Boolean

    Public Overrides Property UpdatedRowSource As UpdateRowSource
        Get
            Return inner.UpdatedRowSource
        End Get
        Set(ByVal value As UpdateRowSource)
            inner.UpdatedRowSource = value
        End Set
    End Property

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return owner
        End Get
        Set(ByVal value As DbConnection)
            owner = value
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return inner.Parameters
        End Get
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return transactionGiven
        End Get
        Set(ByVal value As DbTransaction)
            transactionGiven = CType(value, SqlServerTransaction)
            inner.Transaction = If(transactionGiven Is Nothing, Nothing, transactionGiven.Inner)
        End Set
    End Property

    Public Overrides Sub Cancel()
        inner.Cancel()
    End Sub

    Public Overrides Sub Prepare()
        PassOn()
        inner.Prepare()
    End Sub

    ''' <summary>
    ''' SqlCommand gives a SqlParameter, but this gives the MySqlConnector command's own parameter
    ''' type, the same collection that DbParameterCollection returns.
    ''' </summary>
    Protected Overrides Function CreateDbParameter() As DbParameter
        Return inner.CreateParameter()
    End Function

    Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
        PassOn()
        Return inner.ExecuteReader(behavior)
    End Function

    Public Overrides Function ExecuteNonQuery() As Integer
        PassOn()
        Return inner.ExecuteNonQuery()
    End Function

    Public Overrides Function ExecuteScalar() As Object
        PassOn()
        Return inner.ExecuteScalar()
    End Function

End Class
