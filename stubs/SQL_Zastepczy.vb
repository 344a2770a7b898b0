' Stand-in for SQL Server: an ADO.NET provider that hands on to SQLite (Mono.Data.Sqlite).
' "Initial Catalog" of the connection string is the path of the SQLite file, which must exist;
' the other keys are ignored. The one T-SQL form the program sends, "SELECT top (n) ...", is
' rewritten to "SELECT ... LIMIT n"; everything else and the parameters go on unchanged.
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.SQL_Zastepczy

    Public NotInheritable Class SQL_Fabryka
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New SQL_Fabryka

        Public Overrides Function CreateConnection() As DbConnection
            Return New SQL_Polaczenie
        End Function
    End Class

    Public Class SQL_Polaczenie
        Inherits DbConnection

        Private ReadOnly Baza As New SqliteConnection
        Private Opis As String = ""

        Public Overrides Property ConnectionString As String
            Get
                Return Opis
            End Get
            Set(value As String)
                Opis = value
                Dim plik As Object = ""
                Dim klucze As New DbConnectionStringBuilder With {.ConnectionString = value}
                klucze.TryGetValue("Initial Catalog", plik)
                Baza.ConnectionString = New SqliteConnectionStringBuilder With {.DataSource = plik, .FailIfMissing = True}.ConnectionString
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                ' SqlConnection.Database gives the Initial Catalog in use. This gives the name
                ' that the SQLite connection reports, main, and not the file that Initial Catalog
                ' named.
                Return Baza.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Baza.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Reports the SQLite library's version, not a SQL Server version as SqlConnection
                ' does.
                Return Baza.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return Baza.State
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(databaseName As String)
            Baza.ChangeDatabase(databaseName)
        End Sub

        Public Overrides Sub Close()
            Baza.Close()
        End Sub

        Public Overrides Sub Open()
            Baza.Open()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            Return Baza.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New SQL_Polecenie With {.Connection = Me, .Polecenie = Baza.CreateCommand()}
        End Function
    End Class

    Public Class SQL_Polecenie
        Inherits DbCommand

        Friend Polecenie As SqliteCommand
        Private Polaczenie As DbConnection

        Public Overrides Property CommandText As String
            Get
                Return Polecenie.CommandText
            End Get
            Set(value As String)
                ' Only a TOP whose count is in parentheses at the very start of the text is
                ' rewritten. SQL Server also accepts TOP n without parentheses and TOP inside a
                ' subquery. Here those reach SQLite unchanged and fail, because SQLite has no TOP.
                Polecenie.CommandText = Regex.Replace(value, "^\s*SELECT\s+top\s*\(\s*(\d+)\s*\)(.*)$", "SELECT$2 LIMIT $1", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return Polecenie.CommandTimeout
            End Get
            Set(value As Integer)
                Polecenie.CommandTimeout = value
            End Set
        End Property

        Public Overrides Property CommandType As CommandType
            Get
                Return Polecenie.CommandType
            End Get
            Set(value As CommandType)
                Polecenie.CommandType = value
            End Set
        End Property

        Public Overrides Property DesignTimeVisible As Boolean

        Public Overrides Property UpdatedRowSource As UpdateRowSource
            Get
                Return Polecenie.UpdatedRowSource
            End Get
            Set(value As UpdateRowSource)
                Polecenie.UpdatedRowSource = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return Polaczenie
            End Get
            Set(value As DbConnection)
                Polaczenie = value
            End Set
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return Polecenie.Parameters
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return Polecenie.Transaction
            End Get
            Set(value As DbTransaction)
                Polecenie.Transaction = value
            End Set
        End Property

        Public Overrides Sub Cancel()
            Polecenie.Cancel()
        End Sub

        Public Overrides Sub Prepare()
            Polecenie.Prepare()
        End Sub

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Polecenie.ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return Polecenie.ExecuteScalar()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return Polecenie.CreateParameter()
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return Polecenie.ExecuteReader(behavior)
        End Function
    End Class

End Namespace
