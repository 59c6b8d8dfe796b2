Imports System.Configuration
Imports System.Data
Imports System.Data.Common

Namespace Passwordstate
    ''' <summary>Runs SQL for the application's classes, through the provider that the connection string names.
    ''' Parameters come as name, value pairs.</summary>
    Friend Module Database
        Private Function OpenCommand(sql As String, parameters() As Object) As DbCommand
            Dim setting = ConfigurationManager.ConnectionStrings("PasswordstateConnectionString")
            Dim factory = DbProviderFactories.GetFactory(setting.ProviderName)
            Dim command = factory.CreateCommand()
            command.Connection = factory.CreateConnection()
            command.Connection.ConnectionString = setting.ConnectionString
            command.CommandText = sql
            ' Parameters are read two at a time, index 0 as a name and index 1 as its value, so
            ' {"@ID", 5} adds one parameter named @ID; the array needs an even length, and an
            ' empty one adds none.
            For index = 0 To parameters.Length - 1 Step 2
                Dim parameter = command.CreateParameter()
                parameter.ParameterName = parameters(index)
                parameter.Value = parameters(index + 1)
                command.Parameters.Add(parameter)
            Next
            ' The command comes back with its connection already open, and callers must dispose
            ' both, as QueryTable and Execute do in one Using block.
            command.Connection.Open()
            Return command
        End Function

        Friend Function QueryTable(sql As String, ParamArray parameters() As Object) As DataTable
            Dim table As New DataTable()
            Using command = OpenCommand(sql, parameters), connection = command.Connection
                ' Load reads every row before the Using block ends, so the table can still be used
                ' after the connection closes.
                table.Load(command.ExecuteReader())
            End Using
            Return table
        End Function

        Friend Sub Execute(sql As String, ParamArray parameters() As Object)
            Using command = OpenCommand(sql, parameters), connection = command.Connection
                command.ExecuteNonQuery()
            End Using
        End Sub
    End Module
End Namespace
