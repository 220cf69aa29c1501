' frmSK_DENP_GET: the live slips of one 区分 and store, narrowed by the keys given and the typed text.
Imports Xunit

Namespace Search

    Public Class DenpGetTests
        Implements IDisposable

        Private mobj As clsCommDB.mclsCommDB = fncOpen(903)
        Private mfrm As New frmSK_DENP_GET.mFrmSK_DENP_GET

        ''' <summary>
        ''' S_DATE repeats DDATE. The same value fills both GYO and DKUBN, and REGNO is fixed at
        ''' 999.
        ''' </summary>
        Private Shared Function fncZT(intKubn As Integer, intTenpo As Integer, intDDate As Integer, intDenp As Integer, lngCCD As Long,
                                      Optional intDKubn As Integer = 0, Optional intDelDate As Integer = 0) As String
            Return String.Format("INSERT INTO URTZT (KAISYA, S_DATE, TENPO, REGNO, KUBN, CCD, DDATE, DENP, GYO, DKUBN, TANTO, DATA3, DELDATE) " &
                                 "VALUES (903, {2}, {1}, 999, {0}, {4}, {2}, {3}, {5}, {5}, 1, 1000, {6})",
                                 intKubn, intTenpo, intDDate, intDenp, lngCCD, intDKubn, intDelDate)
        End Function

        Public Sub New()
            ' Slip 101 has two rows (DKUBN 0 and 1). Slip 102 is another customer's, 103 is 区分 2,
            ' 104 is store 2, and 105 is deleted.
            subExec(mobj, fncZT(1, 1, 20240501, 101, 7001), fncZT(1, 1, 20240501, 101, 7001, 1),
                    fncZT(1, 1, 20240502, 102, 7002), fncZT(2, 1, 20240503, 103, 7001),
                    fncZT(1, 2, 20240503, 104, 7001), fncZT(1, 1, 20240503, 105, 7001, 0, 20240504))
            mfrm.mcnnMate = mobj.mcnnMate
            mfrm.gintInIKaisya = 903
            mfrm.gintIn区分 = 1
            ' xUnit builds a new instance per test, so a filter changed in one test does not carry
            ' into the next.
            mfrm.gintIn店舗 = 1
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The form is disposed before the connection it uses is closed.
            mfrm.Dispose()
            subClose(mobj)
        End Sub

        <Fact>
        Public Sub List_IsTheLiveSlipsOfThe区分AndStore_NewestFirst()
            Dim dtb As DataTable = mfrm.fncGetList("")
            ' Only 101 and 102 qualify, and they come newest date first. Slip 101 appears once
            ' despite its two rows.
            Assert.Equal({102L, 101L}, fncCodes(dtb, "DENP"))
            Assert.Equal(999L, CLng(dtb.Rows(0)("REGNO")))
            mfrm.gintIn区分 = 2
            Assert.Equal({103L}, fncCodes(mfrm.fncGetList(""), "DENP"))
        End Sub

        <Fact>
        Public Sub GivenKeysAndTypedText_Narrow()
            ' Of customer 7001's slips, only 101 is a live 区分 1 slip of store 1. Text "102"
            ' matches that slip number.
            Assert.Equal({101L}, fncCodes(mfrm.fncGetList("7001"), "DENP"))
            Assert.Equal({102L}, fncCodes(mfrm.fncGetList("102"), "DENP"))
            mfrm.gintIn伝票日付 = 20240501
            Assert.Equal({101L}, fncCodes(mfrm.fncGetList(""), "DENP"))
        End Sub

    End Class

End Namespace
