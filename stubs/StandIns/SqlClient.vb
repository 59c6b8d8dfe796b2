' Stand-in for SQL Server, which can't be had here: a DbProviderFactory, registered in web.config under its
' own invariant name, that hands connections, parameters and adapters on to Npgsql (PostgreSQL). Its
' command turns T-SQL's [Name] into Name and sends string values untyped, so that PostgreSQL converts them
' as SQL Server does; nothing else is rewritten.
Imports System.Data
Imports System.Data.Common
Imports System.Text.RegularExpressions
Imports Npgsql
Imports NpgsqlTypes

Namespace StandIns
    Public NotInheritable Class SqlClientFactory
        Inherits DbProviderFactory

        Public Shared ReadOnly Instance As New SqlClientFactory()

        Public Overrides Function CreateConnection() As DbConnection
            Return New NpgsqlConnection()
        End Function

        Public Overrides Function CreateCommand() As DbCommand
            Return New SqlCommand()
        End Function

        Public Overrides Function CreateParameter() As DbParameter
            Return New NpgsqlParameter()
        End Function

        Public Overrides Function CreateDataAdapter() As DbDataAdapter
            Return New NpgsqlDataAdapter()
        End Function
    End Class

    Public Class SqlCommand
        Inherits DbCommand

        Private ReadOnly inner As New NpgsqlCommand()

        Public Overrides Property CommandText As String
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource
        Protected Overrides Property DbConnection As DbConnection
        Protected Overrides Property DbTransaction As DbTransaction

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return inner.Parameters
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New NpgsqlParameter()
        End Function

        Private Function Prepared() As NpgsqlCommand
            inner.CommandText = Regex.Replace(CommandText, "\[(\w+)\]", "$1")
            inner.CommandTimeout = CommandTimeout
            inner.CommandType = CommandType
            inner.Connection = DbConnection
            inner.Transaction = DbTransaction
            For Each parameter As NpgsqlParameter In inner.Parameters
                If TypeOf parameter.Value Is String Then parameter.NpgsqlDbType = NpgsqlDbType.Unknown
            Next
            Return inner
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return Prepared().ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return Prepared().ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return Prepared().ExecuteScalar()
        End Function

        ''' <summary>
        ''' This does nothing in the stub, whereas SqlClient's SqlCommand.Prepare creates a prepared
        ''' version of the command on the server.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Public Overrides Sub Cancel()
            inner.Cancel()
        End Sub
    End Class
End Namespace
