' Small stand-in for Oracle's ODP.NET client (Oracle.DataAccess): commands and bind variables, sent to MariaDB through MySqlConnector.
Imports MySqlConnector

Namespace Client

    Public Class OracleParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(ByVal strName As String, ByVal objValue As Object)
            ParameterName = strName
            Value = objValue
        End Sub
    End Class

    Public Class OracleParameterCollection
        Friend mlst As New List(Of OracleParameter)

        Public Function Add(ByVal strName As String, ByVal objValue As Object) As OracleParameter
            Return Add(New OracleParameter(strName, objValue))
        End Function

        Public Function Add(ByVal prm As OracleParameter) As OracleParameter
            mlst.Add(prm)
            Return prm
        End Function
    End Class

    Public Class OracleCommand
        Implements IDisposable

        Public Property CommandText As String
        Public Property Connection As OracleConnection
        Public Property Transaction As OracleTransaction
        Public ReadOnly Property Parameters As New OracleParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal strSQL As String, ByVal cnn As OracleConnection)
            CommandText = strSQL
            Connection = cnn
        End Sub

        Public Sub New(ByVal strSQL As String, ByVal cnn As OracleConnection, ByVal trn As OracleTransaction)
            Me.New(strSQL, cnn)
            Transaction = trn
        End Sub

        ' The MariaDB command: SQL rewritten, :NAME bound as @NAME.
        Friend Function fncMyCommand() As MySqlCommand
            Dim cmd As New MySqlCommand(OraSql.Rewrite(CommandText), Connection.mcnn)
            For Each prm In Parameters.mlst
                ' Parameters are bound here by name. ODP.NET's OracleCommand binds by position
                ' unless BindByName is set to True.
                cmd.Parameters.AddWithValue("@" & prm.ParameterName.TrimStart(":"c, "@"c), prm.Value)
            Next
            Return cmd
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return OraSql.Run(Function() fncMyCommand().ExecuteNonQuery())
        End Function

        Public Function ExecuteScalar() As Object
            Return OraSql.Run(Function() OraSql.ToOra(fncMyCommand().ExecuteScalar()))
        End Function

        Public Function ExecuteReader() As OracleDataReader
            Return OraSql.Run(Function() New OracleDataReader(fncMyCommand().ExecuteReader()))
        End Function

        ''' <summary>
        ''' Dispose does nothing here, unlike ODP.NET's command, which frees its resources.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OracleDataReader
        Implements IDisposable

        Friend mrdr As MySqlDataReader

        Friend Sub New(ByVal rdr As MySqlDataReader)
            mrdr = rdr
        End Sub

        Public Function Read() As Boolean
            Return OraSql.Run(Function() mrdr.Read())
        End Function

        Default Public ReadOnly Property Item(ByVal strName As String) As Object
            Get
                Return OraSql.ToOra(mrdr(strName))
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal intIndex As Integer) As Object
            Get
                Return OraSql.ToOra(mrdr(intIndex))
            End Get
        End Property

        Public ReadOnly Property FieldCount As Integer
            Get
                Return mrdr.FieldCount
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            mrdr.Dispose()
        End Sub
    End Class

    Public Class OracleDataAdapter
        Private mcmd As OracleCommand

        Public Sub New(ByVal cmd As OracleCommand)
            mcmd = cmd
        End Sub

        Public Sub New(ByVal strSQL As String, ByVal cnn As OracleConnection)
            mcmd = New OracleCommand(strSQL, cnn)
        End Sub

        ' Adds the rows to the table (columns it lacks are added); numbers come as Decimal, as NUMBER does.
        Public Function Fill(ByVal dtb As DataTable) As Integer
            ' The connection must already be open, whereas a .NET DataAdapter opens a closed
            ' connection for Fill and closes it afterwards. Rows are always added here, where a
            ' DataAdapter would update a row whose primary key already exists.
            Using rdr = mcmd.ExecuteReader()
                Dim intCnt As Integer = 0
                Dim rdrMy = rdr.mrdr
                For i = 0 To rdrMy.FieldCount - 1
                    If Not dtb.Columns.Contains(rdrMy.GetName(i)) Then
                        dtb.Columns.Add(rdrMy.GetName(i), OraSql.ToOraType(rdrMy.GetFieldType(i)))
                    End If
                Next
                While rdr.Read()
                    Dim drw = dtb.NewRow()
                    For i = 0 To rdrMy.FieldCount - 1
                        drw(rdrMy.GetName(i)) = rdr(i)
                    Next
                    dtb.Rows.Add(drw)
                    intCnt += 1
                End While
                Return intCnt
            End Using
        End Function
    End Class

End Namespace
