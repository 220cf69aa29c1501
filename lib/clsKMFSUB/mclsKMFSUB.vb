' 顧客マスタ(SUB) (KMFSUB): VALUE1 売上個数, kept in step with the customer's slips.
Imports Oracle.DataAccess.Client

Public Class mclsKMFSUB

    Public mobjcommDB As clsCommDB.mclsCommDB

    '書き込んだ伝票(clsURTZ.ClsURTZ、遅延バインド)の個数を顧客コードの VALUE1 に反映する。
    'intMode 0:新規 +合計行(DKUBN 0)の DATA2、1:変更 -読込時の個数(明細 decZKOSU_Old の計)+DATA2、2:削除 -読込時の個数
    Public Function fncUpdateVALUE1(ByVal objURTZ As Object, ByVal intMode As Integer) As Boolean
        ' decNew comes from the first row in mudtT(1..) whose intDKUBN is 0, and decOld is the
        ' total of decZKOSU_Old over every element of mudtM; if no total row is found, decNew
        ' stays 0.
        Dim decNew As Decimal = 0
        Dim decOld As Decimal = 0
        For i = 1 To UBound(objURTZ.mudtT)
            If objURTZ.mudtT(i).intDKUBN = 0 Then
                decNew = objURTZ.mudtT(i).DecDATA2
                Exit For
            End If
        Next
        If intMode <> 0 Then
            For Each udtM In objURTZ.mudtM
                decOld += udtM.decZKOSU_Old
            Next
        End If
        ' Worked deltas: mode 0 with DATA2 8 adds 8; mode 1 with old 5 and DATA2 8 adds 3; mode 2
        ' with old 5 adds -5. The reads above sit outside the Try, so late-bound failures reach
        ' the caller.
        If intMode = 2 Then decNew = 0

        Try
            Using cmd As New OracleCommand("UPDATE KMFSUB SET VALUE1 = VALUE1 + :ADDKOSU, UPDDATE = TO_CHAR(SYSDATE, 'YYYYMMDD') WHERE KAISYA = :KAISYA AND CCD = :CCD", mobjcommDB.mcnnMate)
                cmd.Parameters.Add("ADDKOSU", decNew - decOld)
                cmd.Parameters.Add("KAISYA", objURTZ.mudtKey.intKAISYA)
                cmd.Parameters.Add("CCD", objURTZ.mudtKey.lngCCD)
                ' When no KMFSUB row exists for the company and customer, the same command and
                ' parameters are reused to insert a row whose VALUE1 starts at the delta.
                If 0 < cmd.ExecuteNonQuery() Then Return True
                cmd.CommandText = "INSERT INTO KMFSUB (KAISYA, CCD, VALUE1, UPDDATE) VALUES (:KAISYA, :CCD, :ADDKOSU, TO_CHAR(SYSDATE, 'YYYYMMDD'))"
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As OracleException
            ' Only OracleException is caught and logged; any other exception propagates.
            mobjcommDB.psbログ出力("顧客SUBマスタ更新エラー : " & ex.Message)
            Return False
        End Try
    End Function

End Class
