' その他名マスタ (SNAME): names and parameters by company, group (MAIN) and code (SUB).
Imports Oracle.DataAccess.Client

Public Class mclsSNAME

    Public Structure Data
        Dim mintKAISYA As Integer
        Dim mintMAIN As Integer
        Dim mlngSUB As Long
        Dim mstrNM As String
        Dim mdecVALUE1 As Decimal
        Dim mdecVALUE2 As Decimal
    End Structure

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.mclsCommDB
    Public mudtSNAME(0) As Data

    Public mintKaisya As Integer
    Public mintMain As Integer
    Public mlngSub As Long
    Public mstrSname_Name As String = ""

    ''' <summary>
    ''' The shared SELECT that every lookup extends with its own SUB conditions; rows with a
    ''' non-zero DELDATE are never returned.
    ''' </summary>
    Private Const cSQL As String = "SELECT SUB, NM, VALUE1, VALUE2 FROM SNAME WHERE KAISYA = :KAISYA AND MAIN = :MAIN AND DELDATE = 0"

    ''' <summary>
    ''' Binds KAISYA, then MAIN, on mcnnMate; the caller adds any further parameters and disposes
    ''' the command.
    ''' </summary>
    Private Function fncCmd(ByVal strSQL As String, ByVal intKaisya As Integer, ByVal intMain As Integer) As OracleCommand
        Dim cmd As New OracleCommand(strSQL, mcnnMate)
        cmd.Parameters.Add("KAISYA", intKaisya)
        cmd.Parameters.Add("MAIN", intMain)
        Return cmd
    End Function

    'mudtSNAME(0) の会社・MAIN・SUB の行を読む。無ければ False
    Public Function fncその他名_get() As Boolean
        ' The key is read from mudtSNAME(0), and the result is written back into the same array
        ' element in place.
        With mudtSNAME(0)
            Using cmd As OracleCommand = fncCmd(cSQL & " AND SUB = :SUB", .mintKAISYA, .mintMAIN)
                cmd.Parameters.Add("SUB", .mlngSUB)
                Using rdr As OracleDataReader = cmd.ExecuteReader()
                    ' On a miss, the existing NM and VALUE fields keep whatever they held before.
                    If Not rdr.Read() Then Return False
                    .mstrNM = rdr("NM").ToString
                    .mdecVALUE1 = CDec(rdr("VALUE1"))
                    .mdecVALUE2 = CDec(rdr("VALUE2"))
                End Using
            End Using
        End With
        Return True
    End Function

    'mintKaisya・mintMain・mlngSub の名称を mstrSname_Name に。無ければ "" と False
    Public Function fncSname_Check() As Boolean
        ' The name is reset before the query, so a miss leaves "" rather than the previous name.
        mstrSname_Name = ""
        Using cmd As OracleCommand = fncCmd(cSQL & " AND SUB = :SUB", mintKaisya, mintMain)
            cmd.Parameters.Add("SUB", mlngSub)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                If Not rdr.Read() Then Return False
                mstrSname_Name = rdr("NM").ToString
            End Using
        End Using
        Return True
    End Function

    '1グループの SUB(CD)・NM を dtb に入れ直す。lngSubTo = 0 は上限なし
    Public Function fncMainDBTable(ByVal dtb As DataTable, ByVal intMain As Integer, ByVal lngSubFrom As Long, ByVal lngSubTo As Long) As Boolean
        ' Worked example: SubFrom 100 with SubTo 0 gives SUB >= 100; SubTo 199 adds SUB <= 199, an
        ' inclusive range of 100 to 199.
        Dim strSQL As String = cSQL & " AND SUB >= :SUBFROM"
        If 0 < lngSubTo Then strSQL &= " AND SUB <= :SUBTO"
        dtb.Rows.Clear()
        ' The company comes from the mintKaisya field, while the group is the argument rather than
        ' mintMain.
        Using cmd As OracleCommand = fncCmd(strSQL & " ORDER BY SUB", mintKaisya, intMain)
            cmd.Parameters.Add("SUBFROM", lngSubFrom)
            If 0 < lngSubTo Then cmd.Parameters.Add("SUBTO", lngSubTo)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    ' SUB is converted with CInt, so a code outside the Integer range throws even
                    ' though it is a Long elsewhere.
                    dtb.Rows.Add(CInt(rdr("SUB")), rdr("NM").ToString)
                End While
            End Using
        End Using
        Return True
    End Function

End Class
