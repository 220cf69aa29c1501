' Small stand-in for Oracle's ODP.NET client (Oracle.DataAccess): the connection, on MariaDB (sql_mode=ORACLE) through MySqlConnector.
Imports MySqlConnector

Namespace Client

    Public Class OracleConnection
        Implements IDisposable

        Public Property ConnectionString As String
        Friend mcnn As MySqlConnection

        Public Sub New()
        End Sub

        Public Sub New(ByVal strConnectionString As String)
            ConnectionString = strConnectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If mcnn Is Nothing Then Return ConnectionState.Closed
                Return mcnn.State
            End Get
        End Property

        Public Sub Open()
            ' Commands take part in the open transaction without naming it, as they do with ODP.NET.
            Dim csb As New MySqlConnectionStringBuilder(ConnectionString) With {.CharacterSet = "utf8mb4", .IgnoreCommandTransaction = True}
            mcnn = New MySqlConnection(csb.ConnectionString)
            OraSql.Run(Sub()
                           mcnn.Open()
                           Using cmd As New MySqlCommand("SET SESSION sql_mode=ORACLE", mcnn)
                               cmd.ExecuteNonQuery()
                           End Using
                       End Sub)
        End Sub

        Public Sub Close()
            If mcnn IsNot Nothing Then mcnn.Close()
        End Sub

        Public Function BeginTransaction() As OracleTransaction
            Return OraSql.Run(Function() New OracleTransaction(mcnn.BeginTransaction()))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If mcnn IsNot Nothing Then mcnn.Dispose()
            mcnn = Nothing
        End Sub
    End Class

    Public Class OracleTransaction
        Implements IDisposable

        Friend mtrn As MySqlTransaction

        Friend Sub New(ByVal trn As MySqlTransaction)
            mtrn = trn
        End Sub

        Public Sub Commit()
            OraSql.Run(Sub() mtrn.Commit())
        End Sub

        Public Sub Rollback()
            OraSql.Run(Sub() mtrn.Rollback())
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mtrn.Dispose()
        End Sub
    End Class

    Public Class OracleException
        Inherits Exception

        ''' <summary>
        ''' Only the message and the MariaDB exception are kept. ODP.NET's OracleException also
        ''' gives Oracle's error Number and Errors, which are not provided here.
        ''' </summary>
        Friend Sub New(ByVal ex As MySqlException)
            MyBase.New(ex.Message, ex)
        End Sub
    End Class

End Namespace
