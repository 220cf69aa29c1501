' FrmMT2_SYOHN_GET: the products of the store, narrowed by typed name or code.
Imports Xunit

Namespace Search

    Public Class SyohnGetTests
        Implements IDisposable

        ''' <summary>
        ''' Company 902 keeps these rows apart from the 901 rows of the master-list tests.
        ''' </summary>
        Private mobj As clsCommDB.mclsCommDB = fncOpen(902)
        Private mfrm As New FrmMT2_SYOHN_GET.mFrmMT2_SYOHN_GET

        Public Sub New()
            subExec(mobj, "INSERT INTO SYOHN (KAISYA, TENPO, CD, NM, COLONO, COLOR, UKIN) VALUES (902, 1, 4901, 'シャツ白', 1, '白', 1000)",
                    "INSERT INTO SYOHN (KAISYA, TENPO, CD, NM) VALUES (902, 1, 4902, 'ソックス')",
                    "INSERT INTO SYOHN (KAISYA, TENPO, CD, NM) VALUES (902, 2, 4903, 'シャツ青')",
                    "INSERT INTO SYOHN (KAISYA, TENPO, CD, NM, DELDATE) VALUES (902, 1, 4904, 'シャツ旧', 20240101)")
            mfrm.mcnnMate = mobj.mcnnMate
            mfrm.mintInKaisya = 902
            ' Store 1 only: product 4903 belongs to store 2 and drops out, as does 4904, which has
            ' a DELDATE.
            mfrm.mintInTenpo = 1
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mfrm.Dispose()
            subClose(mobj)
        End Sub

        <Fact>
        Public Sub List_IsTheStoresLiveProducts_NarrowedByNameOrCode()
            Assert.Equal({4901L, 4902L}, fncCodes(mfrm.fncGetList("")))
            ' Only 4901 matches the name text here, because the other two products with the same
            ' start are filtered out by store and by DELDATE.
            Assert.Equal({4901L}, fncCodes(mfrm.fncGetList("シャツ")))
            Assert.Equal({4902L}, fncCodes(mfrm.fncGetList("4902")))
        End Sub

        <Fact>
        Public Sub ColourShowsNameOrNumber_BySetting()
            ' The same COLOR column holds the colour text when the switch is True and the COLONO
            ' number 1 when it is False.
            mfrm.mblnInColorNameType = True
            Assert.Equal("白", mfrm.fncGetList("4901").Rows(0)("COLOR").ToString)
            mfrm.mblnInColorNameType = False
            Assert.Equal(1L, CLng(mfrm.fncGetList("4901").Rows(0)("COLOR")))
        End Sub

    End Class

End Namespace
