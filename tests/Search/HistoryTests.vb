' Frm商品売上履歴 / Frm顧客売上履歴: live history of the store, or of every store when the processing store is 99999.
Imports Xunit

Namespace Search

    Public Class HistoryTests
        Implements IDisposable

        Private mobj As clsCommDB.mclsCommDB = fncOpen(904)

        Private Shared Function fncKey(intTenpo As Integer, intDDate As Integer, intDenp As Integer, lngCCD As Long) As String
            ' The arguments are reordered so they fill the insert's KAISYA through DENP columns.
            ' KUBN is 1 and KYAKU is 3 for every row.
            Return String.Format("904, {1}, {0}, 999, 1, 3, {2}, {1}, {3}", intTenpo, intDDate, lngCCD, intDenp)
        End Function

        Public Sub New()
            Const cZM As String = "INSERT INTO URTZM (KAISYA, S_DATE, TENPO, REGNO, KUBN, KYAKU, CCD, DDATE, DENP, GYO, BGYO, JAN, KOSU, DELDATE) VALUES ("
            Const cZT As String = "INSERT INTO URTZT (KAISYA, S_DATE, TENPO, REGNO, KUBN, KYAKU, CCD, DDATE, DENP, GYO, DKUBN, DELDATE) VALUES ("
            subExec(mobj, cZM & fncKey(1, 20240501, 201, 7001) & ", 1, 0, 4901, 1, 0)",
                    cZM & fncKey(1, 20240510, 202, 7001) & ", 1, 0, 4901, 2, 0)",
                    cZM & fncKey(1, 20240510, 202, 7001) & ", 2, 0, 4902, 1, 0)",
                    cZM & fncKey(1, 20240510, 202, 7001) & ", 2, 1, 4903, 1, 0)",
                    cZM & fncKey(2, 20240505, 203, 7001) & ", 1, 0, 4901, 3, 0)",
                    cZM & fncKey(1, 20240506, 204, 7001) & ", 1, 0, 4901, 4, 20240507)",
                    cZT & fncKey(1, 20240501, 201, 7001) & ", 1, 0, 0)",
                    cZT & fncKey(1, 20240510, 202, 7001) & ", 1, 0, 0)",
                    cZT & fncKey(1, 20240510, 202, 7001) & ", 2, 1, 0)",
                    cZT & fncKey(2, 20240505, 203, 7001) & ", 1, 0, 0)",
                    cZT & fncKey(1, 20240506, 204, 7001) & ", 1, 0, 20240507)",
                    cZT & fncKey(1, 20240508, 205, 7002) & ", 1, 0, 0)")
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            subClose(mobj)
        End Sub

        <Fact>
        Public Sub ProductHistory_ShowsTheStore_OrEveryStoreFor99999()
            Using frm As New Frm商品売上履歴.mFrm商品売上履歴 With {.CommDB = mobj, .lngJAN = 4901, .intSyoriTenpo = 1, .intMyTenpo = 1}
                ' Store 1's live slips with JAN 4901 are 202 and 201, newest first. 204 is deleted
                ' and 203 is in another store.
                Assert.Equal({202L, 201L}, fncCodes(frm.fncGetList(), "DENP"))
                frm.intSyoriTenpo = 99999
                ' With 99999 the store-2 slip 203 joins, and the order stays by date: 5/10, 5/05,
                ' 5/01.
                Assert.Equal({202L, 203L, 201L}, fncCodes(frm.fncGetList(), "DENP"))
            End Using
        End Sub

        <Fact>
        Public Sub CustomerHistory_ShowsTheSlipsOfTheStore_AndTheLinesOfTheSlip()
            Using frm As New Frm顧客売上履歴.mFrm顧客売上履歴 With {.CommDB = mobj, .lngCCD = 7001, .intSyoriTenpo = 1, .intMyTenpo = 1}
                Dim dtb As DataTable = frm.fncGetDenp()
                Assert.Equal({202L, 201L}, fncCodes(dtb, "DENP"))
                ' Slip 202 lists JAN 4901 and 4902. The BGYO 1 line with 4903 is not among them.
                Assert.Equal({4901L, 4902L}, fncCodes(frm.fncGetMeisai(dtb.Rows(0)), "JAN"))
                frm.intSyoriTenpo = 99999
                Assert.Equal({202L, 203L, 201L}, fncCodes(frm.fncGetDenp(), "DENP"))
            End Using
        End Sub

    End Class

End Namespace
