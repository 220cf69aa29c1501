' Small stand-in for Oracle's ODP.NET client (Oracle.DataAccess): what MariaDB does not take of Oracle's SQL is rewritten here.
Imports System.Text
Imports System.Text.RegularExpressions
Imports MySqlConnector

Namespace Client

    Friend Module OraSql
        Private Const RO As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        Friend Function Rewrite(ByVal strSQL As String) As String
            If strSQL.Contains("(+)") Then strSQL = fncOuterJoin(strSQL)
            Return fncBinds(strSQL)
        End Function

        ' SELECT .. FROM T1 A, T2 B .. WHERE .. AND A.X = B.X(+) .. [ORDER/GROUP BY ..]:
        ' tables with (+) conditions become LEFT JOIN .. ON those conditions, the others stay inner (CROSS JOIN + WHERE).
        Private Function fncOuterJoin(ByVal strSQL As String) As String
            ' ODP.NET sends SQL to Oracle as it is. Here a query with (+) is rewritten only when
            ' it is one SELECT with a FROM list and a WHERE whose conditions are joined by AND,
            ' ending at most in ORDER BY or GROUP BY.
            Dim m = Regex.Match(strSQL, "^(?<sel>.*?\sFROM\s)(?<from>.*?)\sWHERE\s(?<where>.*?)(?<tail>\s(ORDER|GROUP)\s+BY\s.*)?$", RO)
            Dim dicOuter As New Dictionary(Of String, List(Of String))(StringComparer.OrdinalIgnoreCase)
            Dim lstWhere As New List(Of String), lstInner As New List(Of String), lstOuter As New List(Of String)

            For Each strCond In Regex.Split(m.Groups("where").Value, "(?<!\bBETWEEN\s+\S+\s*)\s+AND\s+", RO)
                Dim mOut = Regex.Match(strCond, "(\w+)\.\w+\s*\(\+\)")
                If mOut.Success Then
                    Dim strAlias = mOut.Groups(1).Value
                    If Not dicOuter.ContainsKey(strAlias) Then dicOuter(strAlias) = New List(Of String)
                    dicOuter(strAlias).Add(strCond.Replace("(+)", "").Trim)
                Else
                    lstWhere.Add(strCond.Trim)
                End If
            Next
            For Each strTbl In m.Groups("from").Value.Split(","c).Select(Function(s) s.Trim)
                Dim strAlias = strTbl.Split(" "c).Last
                If dicOuter.ContainsKey(strAlias) Then
                    lstOuter.Add(" LEFT JOIN " & strTbl & " ON " & String.Join(" AND ", dicOuter(strAlias)))
                Else
                    lstInner.Add(strTbl)
                End If
            Next
            Return m.Groups("sel").Value & String.Join(" CROSS JOIN ", lstInner) & String.Join("", lstOuter) &
                If(lstWhere.Count > 0, " WHERE " & String.Join(" AND ", lstWhere), "") & m.Groups("tail").Value
        End Function

        ' :NAME -> @NAME, outside quoted text.
        Private Function fncBinds(ByVal strSQL As String) As String
            Dim sb As New StringBuilder(strSQL)
            Dim chrQuote As Char = ControlChars.NullChar
            For i = 0 To sb.Length - 2
                Dim c = sb(i)
                If chrQuote <> ControlChars.NullChar Then
                    If c = chrQuote Then chrQuote = ControlChars.NullChar
                ElseIf c = "'"c OrElse c = """"c Then
                    chrQuote = c
                ElseIf c = ":"c AndAlso (Char.IsLetter(sb(i + 1)) OrElse sb(i + 1) = "_"c) Then
                    sb(i) = "@"c
                End If
            Next
            Return sb.ToString
        End Function

        Friend Function ToOraType(ByVal t As Type) As Type
            Select Case Type.GetTypeCode(t)
                Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32,
                     TypeCode.Int64, TypeCode.UInt64, TypeCode.Single, TypeCode.Double
                    Return GetType(Decimal)
            End Select
            Return t
        End Function

        ' Numbers come as Decimal, as Oracle's NUMBER does.
        Friend Function ToOra(ByVal v As Object) As Object
            If v IsNot Nothing AndAlso ToOraType(v.GetType) IsNot v.GetType Then Return CDec(v)
            Return v
        End Function

        Friend Function Run(Of T)(ByVal fnc As Func(Of T)) As T
            Try
                Return fnc()
            Catch ex As MySqlException
                Throw New OracleException(ex)
            End Try
        End Function

        Friend Sub Run(ByVal act As Action)
            Try
                act()
            Catch ex As MySqlException
                Throw New OracleException(ex)
            End Try
        End Sub
    End Module

End Namespace
