' システムテーブル (SYSTM): one row per company.
Imports Oracle.DataAccess.Client

Public Class mclsSYSTM

    Public Structure Data
        Dim mintKAISYA As Integer
        Dim mintURILOCK As Integer      '売上締日(yyyyMMdd)
        Dim mintHASU As Integer         '消費税端数処理
        Dim mintURDENGYO As Integer     '売上伝票行数
    End Structure

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.mclsCommDB
    ''' <summary>
    ''' Only slot 0 is used; its mintKAISYA must be set before fncシステム_get.
    ''' </summary>
    Public mudtSYSTM(0) As Data

    Public Sub subシステム_Clear_All()
        ' Resets slot 0 to a default Data, which clears the company key too.
        ReDim mudtSYSTM(0)
    End Sub

    'mudtSYSTM(0).mintKAISYA の行を読む。無ければ False
    Public Function fncシステム_get() As Boolean
        Using cmd As New OracleCommand("SELECT URILOCK, HASU, URDENGYO FROM SYSTM WHERE KAISYA = :KAISYA", mcnnMate)
            cmd.Parameters.Add("KAISYA", mudtSYSTM(0).mintKAISYA)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                ' On a miss, the earlier values stay; a null column makes CInt throw rather than
                ' return False.
                If Not rdr.Read() Then Return False
                mudtSYSTM(0).mintURILOCK = CInt(rdr("URILOCK"))
                mudtSYSTM(0).mintHASU = CInt(rdr("HASU"))
                mudtSYSTM(0).mintURDENGYO = CInt(rdr("URDENGYO"))
            End Using
        End Using
        Return True
    End Function

End Class
