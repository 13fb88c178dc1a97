' Each SqlHelper opens its own PostgreSQL connection from the "CAS" connection string when it is
' constructed and closes it on Dispose. GetDataTable runs one query on a short-lived instance.
' Statements that must succeed or fail together share one instance, calling BeginTransaction
' before Execute and Commit last, because CreateCommand enlists every command in the current
' transaction.
Imports System.Configuration
Imports Npgsql

Namespace Cylaza.Mediware.CAS.SqlDataLayer
    ''' <summary>Runs parameterized SQL on the page's database; the values are passed in order as @p0, @p1, ...</summary>
    Public Class SqlHelper
        Implements IDisposable

        Private ReadOnly Connection As NpgsqlConnection
        Private Transaction As NpgsqlTransaction

        Public Sub New()
            Connection = New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString)
            Connection.Open()
        End Sub

        Public Shared Function GetDataTable(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Using helper As New SqlHelper
                Return helper.Fill(sql, values)
            End Using
        End Function

        Public Function Fill(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
            Dim table As New DataTable
            Using adapter As New NpgsqlDataAdapter(CreateCommand(sql, values))
                adapter.Fill(table)
            End Using
            Return table
        End Function

        Public Function Execute(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
            Using command As NpgsqlCommand = CreateCommand(sql, values)
                Return command.ExecuteNonQuery()
            End Using
        End Function

        Public Sub BeginTransaction()
            Transaction = Connection.BeginTransaction()
        End Sub

        Public Sub Commit()
            Transaction.Commit()
        End Sub

        Private Function CreateCommand(ByVal sql As String, ByVal values() As Object) As NpgsqlCommand
            ' While Transaction is Nothing, as on every GetDataTable instance, the command runs
            ' outside any transaction.
            Dim command As New NpgsqlCommand(sql, Connection, Transaction)
            For i As Integer = 0 To values.Length - 1
                ' Names follow argument order, starting at p0; a Nothing value is sent as SQL
                ' NULL.
                command.Parameters.AddWithValue("p" & i, If(values(i), DBNull.Value))
            Next
            Return command
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing a transaction that was never committed rolls it back, so a save that
            ' throws before Commit leaves nothing behind.
            If Transaction IsNot Nothing Then Transaction.Dispose()
            Connection.Dispose()
        End Sub
    End Class
End Namespace
