' 売掛残: 顧客の有効な売上伝票の売掛取引行 (URTZT DKUBN 3 の DATA1)、売上 (KUBN 1) は加算・返品は減算
Imports Oracle.DataAccess.Client

Public Class cls売掛

    Private Const C_売掛 As Integer = 3      '取引区分 (支払方法) 売掛

    Private mcnnMate As OracleConnection

    Public Sub New(ByVal cnnMate As OracleConnection)
        mcnnMate = cnnMate
    End Sub

    ''' <summary>顧客 (内部番号 lngKYAKU・顧客コード lngCCD) の売掛残。intOption は呼出元が 0 のみ渡す (未使用)</summary>
    Public Function Get売掛残(ByVal lngKYAKU As Long, ByVal lngCCD As Long, ByVal intOption As Integer) As Decimal
        Using cmd As New OracleCommand("SELECT NVL(SUM(DECODE(KUBN, 1, DATA1, -DATA1)), 0) FROM URTZT" &
                                       " WHERE KYAKU = :KYAKU AND CCD = :CCD AND DKUBN = :DKUBN AND DELDATE = 0", mcnnMate)
            cmd.Parameters.Add("KYAKU", lngKYAKU)
            cmd.Parameters.Add("CCD", lngCCD)
            cmd.Parameters.Add("DKUBN", C_売掛)
            Return CDec(cmd.ExecuteScalar())
        End Using
    End Function

End Class
