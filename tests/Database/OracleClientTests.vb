' The Oracle client stand-in against the MariaDB of db/start.sh: (+) outer joins, bind variables, errors.
Imports System.IO
Imports System.Xml.Linq
Imports Oracle.DataAccess.Client
Imports Xunit

Namespace Database

    Public Class OracleClientTests

        ' Opens the connection of src/INI/CommDB.xml (Xmlオラクル).
        Private Shared Function fncOpen() As OracleConnection
            Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(strDir, "src", "INI", "CommDB.xml"))
                strDir = Path.GetDirectoryName(strDir.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            Dim xdc = XDocument.Load(Path.Combine(strDir, "src", "INI", "CommDB.xml"))
            Dim cnn As New OracleConnection(xdc.Root.Element("Xmlオラクル").Value)
            cnn.Open()
            Return cnn
        End Function

        Private Shared Sub subExec(ByVal cnn As OracleConnection, ByVal strSQL As String)
            Using cmd As New OracleCommand(strSQL, cnn)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        <Fact>
        Public Sub OuterJoin_KeepsDetailRowsWithoutMasterRows()
            Using cnn = fncOpen()
                ' Session tables that hide the real ones: only the columns the print query's shape uses.
                subExec(cnn, "CREATE TEMPORARY TABLE URTZM (KAISYA NUMBER(4), TENPO NUMBER(4), DENP NUMBER(8), GYO NUMBER(4), JAN NUMBER(13), TAXKUBN NUMBER(1), URKIN NUMBER(10), URKINS NUMBER(10), DELDATE NUMBER(8))")
                subExec(cnn, "CREATE TEMPORARY TABLE URTZT (KAISYA NUMBER(4), TENPO NUMBER(4), DENP NUMBER(8), S_DATE NUMBER(8))")
                subExec(cnn, "CREATE TEMPORARY TABLE SYOHN (KAISYA NUMBER(4), TENPO NUMBER(4), CD NUMBER(13), NM VARCHAR2(40))")
                subExec(cnn, "CREATE TEMPORARY TABLE TENPO (KAISYA NUMBER(4), CD NUMBER(4), NM VARCHAR2(40))")
                subExec(cnn, "INSERT INTO URTZM VALUES (1, 1, 100, 1, 4901, 0, 500, 540, 0), (1, 1, 100, 2, 9999, 1, 500, 540, 0), (1, 1, 200, 1, 4901, 0, 500, 540, 0)")
                subExec(cnn, "INSERT INTO URTZT VALUES (1, 1, 100, 20240105), (1, 1, 200, 20240301)")
                ' 9999 exists only for store 1, so the TENPO 0 condition must leave line 2 without a name.
                subExec(cnn, "INSERT INTO SYOHN VALUES (1, 0, 4901, '商品A'), (1, 1, 9999, '店舗1商品')")

                Dim strSQL = " SELECT NVL(A.GYO ,0 ) AS GYO, NVL(B.NM ,' ') AS JAN_NM, NVL(C.NM ,' ') AS TENPO_NM " &
                             "  ,DECODE(A.TAXKUBN, 0, A.URKIN ,A.URKINS) AS URKIN_N " &
                             " FROM URTZM A, SYOHN B, TENPO C, URTZT G" &
                             " WHERE      A.KAISYA = G.KAISYA  AND A.TENPO = G.TENPO AND A.DENP = G.DENP  AND A.DELDATE = 0 " &
                             "  AND G.S_DATE BETWEEN 20240101 AND 20240131" &
                             "  AND A.KAISYA = B.KAISYA(+)  AND 0 = B.TENPO(+)  AND A.JAN    = B.CD(+)" &
                             "  AND A.KAISYA = C.KAISYA(+)  AND A.TENPO = C.CD(+)" &
                             " ORDER BY A.DENP, A.GYO "
                Dim dtb As New DataTable
                Assert.Equal(2, New OracleDataAdapter(strSQL, cnn).Fill(dtb))

                Assert.Equal({"商品A", " "}, dtb.Rows.Cast(Of DataRow).Select(Function(r) r("JAN_NM")))
                Assert.Equal({" ", " "}, dtb.Rows.Cast(Of DataRow).Select(Function(r) r("TENPO_NM")))
                Assert.Equal({500D, 540D}, dtb.Rows.Cast(Of DataRow).Select(Function(r) r("URKIN_N")))
                Assert.Equal(GetType(Decimal), dtb.Columns("GYO").DataType)
            End Using
        End Sub

        <Fact>
        Public Sub BindVariable_IsSentAsParameter_OutsideQuotes()
            Using cnn = fncOpen(), cmd As New OracleCommand("SELECT :NM AS NM, 'a:B' AS LIT, :NO + 1 AS NO FROM DUAL", cnn)
                cmd.Parameters.Add("NM", "O'Brien; DROP")
                cmd.Parameters.Add(New OracleParameter(":NO", 41))
                Using rdr = cmd.ExecuteReader()
                    Assert.True(rdr.Read())
                    Assert.Equal("O'Brien; DROP", rdr("NM"))
                    Assert.Equal("a:B", rdr("LIT"))
                    Assert.Equal(42D, rdr("NO"))
                End Using
            End Using
        End Sub

        <Fact>
        Public Sub BadSql_ThrowsOracleException()
            Using cnn = fncOpen()
                Assert.Throws(Of OracleException)(Sub() subExec(cnn, "SELECT NOSUCHCOL FROM NOSUCHTABLE"))
            End Using
        End Sub

    End Class

End Namespace
