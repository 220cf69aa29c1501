' 店舗マスタ (TENPO): the company's list.
Imports Oracle.DataAccess.Client

Public Class mclsTENPO

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.mclsCommDB

    Public mintKAISYA As Integer

    '会社の CD・NM(削除済は除く)を dtb に入れ直す
    Public Function fncSQL_DataTable_Index_Get(ByVal dtb As DataTable) As Boolean
        ' The rows are cleared first, so the table ends up holding only this company's live
        ' stores, in CD order.
        dtb.Rows.Clear()
        Using cmd As New OracleCommand("SELECT CD, NM FROM TENPO WHERE KAISYA = :KAISYA AND DELDATE = 0 ORDER BY CD", mcnnMate)
            cmd.Parameters.Add("KAISYA", mintKAISYA)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    ' dtb must have two leading columns that accept an Integer code and a name
                    ' string, in that order.
                    dtb.Rows.Add(CInt(rdr("CD")), rdr("NM").ToString)
                End While
            End Using
        End Using
        Return True
    End Function

End Class
