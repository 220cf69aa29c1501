' Master classes (clsSYOHN, clsSETMF, clsKMF, clsKMFSUB, clsTANTO, clsBUMON, clsTAXMF) against the test database, company 905.
Imports System.IO
Imports Oracle.DataAccess.Client
Imports Xunit

Namespace Masters

    Public Class MastersTests
        Implements IDisposable

        ''' <summary>
        ''' Every row the tests insert uses this company, and subClear deletes by it. The tests
        ''' therefore touch only company 905's rows in each table.
        ''' </summary>
        Private Const cKaisya As Integer = 905
        ''' <summary>
        ''' One connection object is shared by the whole class. The constructor opens it, Dispose
        ''' closes it, and each master class under test borrows its mcnnMate.
        ''' </summary>
        Private mobj As clsCommDB.mclsCommDB

        ' A slip as clsKMFSUB reads it (late bound): key, totals rows, lines with their quantity as loaded.
        Public Class FakeSlip
            Public Structure Data_Key
                Public intKAISYA As Integer
                Public lngCCD As Long
            End Structure
            Public Structure Data_T
                Public intDKUBN As Integer
                Public DecDATA2 As Decimal
            End Structure
            Public Structure Data_M
                Public decZKOSU_Old As Decimal
            End Structure
            ''' <summary>
            ''' The access is late bound, so these public names must match what clsKMFSUB reads. A
            ''' rename fails only at run time, not at compile time.
            ''' </summary>
            Public mudtKey As Data_Key
            ''' <summary>
            ''' Bound 1 gives indexes 0 and 1. The tests fill only index 1, the totals row.
            ''' </summary>
            Public mudtT(1) As Data_T
            Public mudtM(3) As Data_M
        End Class

        Public Sub New()
            Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(strDir, "src", "INI", "CommDB.xml"))
                strDir = Path.GetDirectoryName(strDir.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            ' mstrPATH is set in the initializer, so it is already in place when pfc共通開始 runs on
            ' the next line.
            mobj = New clsCommDB.mclsCommDB With {.mstrPATH = Path.Combine(strDir, "src")}
            mobj.pfc共通開始(Nothing)
            mobj.Xml初期設定.XmlLOG_PATH = Path.GetTempPath()
            ' If the database cannot be opened, construction fails and so does every test.
            Assert.True(mobj.pfcDBOpen())
            ' xUnit builds a new instance per test, so each test starts with company 905's rows
            ' removed, including leftovers from an aborted run.
            subClear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' The rows are cleared before the connection is closed, because subClear runs its
            ' deletes on that connection.
            subClear()
            mobj.mcnnMate.Close()
        End Sub

        Private Sub subClear()
            ' A test that inserts into a table not on this list would leave its rows behind for
            ' later tests.
            For Each strTable In {"TANTO", "BUMON", "TAXMF", "SYOHN", "SETMF", "KMF", "KMFSUB"}
                subExec("DELETE FROM " & strTable & " WHERE KAISYA = " & cKaisya)
            Next
        End Sub

        ''' <summary>
        ''' Statements run in the given order. A failing one throws and the rest are not run.
        ''' </summary>
        Private Sub subExec(ParamArray strSQL() As String)
            For Each s In strSQL
                Using cmd As New OracleCommand(s, mobj.mcnnMate)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Sub

        ''' <summary>
        ''' Returns the first column of the first row, or Nothing when the query yields no row.
        ''' </summary>
        Private Function fncScalar(ByVal strSQL As String) As Object
            Using cmd As New OracleCommand(strSQL, mobj.mcnnMate)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        <Fact>
        Public Sub Syohn_StoreLockReadsStoreZero()
            ' The same product code has an all-store row (store 0) and a store-5 row that carries
            ' a DELDATE.
            subExec("INSERT INTO SYOHN (KAISYA, TENPO, CD, NM, BUMON, UKIN) VALUES (905, 0, 4900000000016, '全店', 10, 900)",
                    "INSERT INTO SYOHN (KAISYA, TENPO, CD, NM, BUMON, UKIN, DELDATE) VALUES (905, 5, 4900000000016, '店舗5', 20, 1000, 20240101)")
            Dim objSyohn As New clsSYOHN.mclsSYOHN With {.mcnnMate = mobj.mcnnMate}
            ' Clearing the object first means no field from the previous call can leak into the
            ' next lookup. Only the key in element 0 is set before fnc商品_get.
            Dim fnc = Function(intTenpo As Integer) As Boolean
                          objSyohn.sub商品_Clear_All()
                          objSyohn.mudtSYOHN(0).mintKAISYA = cKaisya
                          objSyohn.mudtSYOHN(0).mintTENPO = intTenpo
                          objSyohn.mudtSYOHN(0).mlngCD = 4900000000016
                          Return objSyohn.fnc商品_get()
                      End Function

            ' Lock 0: the store's own row, a deleted one as it is; a store without the product finds none.
            Assert.True(fnc(5))
            ' Under the default lock, store 5 gets its own row, and the DELDATE comes back as
            ' stored rather than being filtered out.
            Assert.Equal("店舗5", objSyohn.mudtSYOHN(0).mstrNM)
            Assert.Equal(20240101, objSyohn.mudtSYOHN(0).mintDELDATE)
            ' Store 7 has no row of its own, and under lock 0 it does not fall back to store 0.
            Assert.False(fnc(7))

            ' With lock 1, the store-5 lookup returns the store-0 row ('全店', UKIN 900) even though
            ' a store-5 row exists.
            objSyohn.mintSyohnTenpoLock = 1
            Assert.True(fnc(5))
            Assert.Equal("全店", objSyohn.mudtSYOHN(0).mstrNM)
            Assert.Equal(900D, objSyohn.mudtSYOHN(0).mdecUKIN)
            ' fncSyohn_Check takes its key from these separate fields, not from mudtSYOHN(0). With
            ' lock still 1, store 7 passes.
            objSyohn.mintKaisya = cKaisya
            objSyohn.mintTenpo = 7
            objSyohn.mlngCd = 4900000000016
            Assert.True(objSyohn.fncSyohn_Check())
        End Sub

        <Fact>
        Public Sub SetMF_ComponentsInLineOrder()
            subExec("INSERT INTO SETMF (KAISYA, TENPO, CD, GYO, JAN, KOSU, UKIN, UKINS) VALUES (905, 0, 4900000000054, 2, 4900000000023, 2, 450, 495)",
                    "INSERT INTO SETMF (KAISYA, TENPO, CD, GYO, JAN, KOSU, UKIN, UKINS) VALUES (905, 0, 4900000000054, 1, 4900000000016, 1, 900, 990)",
                    "INSERT INTO SETMF (KAISYA, TENPO, CD, GYO, JAN, KOSU, DELDATE) VALUES (905, 0, 4900000000054, 3, 4900000000030, 1, 20240101)")
            Dim objSet As New clsSETMF.mclsSETMF With {.mcnnMate = mobj.mcnnMate, .mintKaisya = cKaisya, .mintTenpo = 0, .mlngCd = 4900000000054}

            Assert.Equal(2, objSet.fncGetAll())
            Assert.Equal({1, 2}, {objSet.mudtSETMF(1).mintGYO, objSet.mudtSETMF(2).mintGYO})
            Assert.Equal(4900000000023, objSet.mudtSETMF(2).mlngJAN)
            Assert.Equal(2D, objSet.mudtSETMF(2).mdecKOSU)
            Assert.Equal(990D, objSet.mudtSETMF(1).mdecUKINS)

            ' Store 1 has no set rows, and here it finds nothing rather than the store-0 rows.
            objSet.mintTenpo = 1
            Assert.Equal(0, objSet.fncGetAll())
        End Sub

        <Fact>
        Public Sub Kmf_UpdateWritesOnlyFlaggedColumnsAndSends()
            subExec("INSERT INTO KMF (KAISYA, CD, CCD, NM, URIZAN) VALUES (905, 1, 5001, '鈴木', 0)")
            ' A fresh temp folder per run means a CSV left by an earlier run cannot satisfy the
            ' file check. The Finally block removes it.
            Dim strTmp As String = Path.Combine(Path.GetTempPath(), "KMF_" & Guid.NewGuid().ToString("N"))
            ' This repoints the shared object's path, so the send file is written under
            ' strTmp\SEND.
            mobj.mstrPATH = strTmp
            mobj.Xml初期設定.XmlCSV_WRITE_PATH = "SEND"
            Dim objKmf As New clsKMF.mclsKMF With {.mcnnMate = mobj.mcnnMate, .mobjcommDB = mobj, .mintKaisya = cKaisya}
            Try
                Assert.True(objKmf.fncGetByCCD(5001))
                ' Flag 59 enables the URIZAN column. NM is edited in memory below but stays '鈴木'
                ' in the table, while TNMTNO and PGMID are written without any flag.
                objKmf.mbln有効(59) = True
                With objKmf.mudtKMF(0)
                    .mstrNM = "変更"
                    .mdecURIZAN = 1234
                    .mintTNMTNO = 7
                    .mstrPGMID = "H0501MH"
                End With
                Assert.True(objKmf.fnc顧客_変更())
                Assert.Equal("鈴木", fncScalar("SELECT NM FROM KMF WHERE KAISYA = 905"))
                Assert.Equal(1234D, CDec(fncScalar("SELECT URIZAN FROM KMF WHERE KAISYA = 905")))
                Assert.Equal("7 H0501MH", fncScalar("SELECT CONCAT(TNMTNO, ' ', PGMID) FROM KMF WHERE KAISYA = 905"))

                ' The CSV row carries '鈴木', not the in-memory '変更', and URIZAN is written with two
                ' decimals (1234.00).
                Assert.True(objKmf.Fnc送信顧客ファイル処理(1))
                Assert.Equal({"1,905,1,5001,""鈴木"",0,0,0,1234.00,0"}, File.ReadAllLines(Path.Combine(strTmp, "SEND", "KMF_SEND.csv")))

                ' No row has CCD 5002, so the update reports False.
                objKmf.mudtKMF(0).mlngCCD = 5002
                Assert.False(objKmf.fnc顧客_変更())
            Finally
                If Directory.Exists(strTmp) Then Directory.Delete(strTmp, True)
            End Try
        End Sub

        <Fact>
        Public Sub KmfSub_Value1FollowsTheSlipByMode()
            ' Only the common object is given, and no KMFSUB row is inserted beforehand.
            Dim objSub As New clsKMFSUB.mclsKMFSUB With {.mobjcommDB = mobj}
            Dim objSlip As New FakeSlip
            objSlip.mudtKey.intKAISYA = cKaisya
            objSlip.mudtKey.lngCCD = 5001
            ' If no row exists, fncScalar returns Nothing and CDec turns it into 0.
            Dim fncValue1 = Function() CDec(fncScalar("SELECT VALUE1 FROM KMFSUB WHERE KAISYA = 905 AND CCD = 5001"))

            ' 新規: + the totals row's quantity (the row is made when missing).
            objSlip.mudtT(1).DecDATA2 = 5
            ' In mode 0 the row is created with 0 + 5 = 5.
            Assert.True(objSub.fncUpdateVALUE1(objSlip, 0))
            Assert.Equal(5D, fncValue1())

            ' 変更: - the quantity as loaded (lines' decZKOSU_Old) + the new total.
            objSlip.mudtM(1).decZKOSU_Old = 2
            objSlip.mudtM(2).decZKOSU_Old = 3
            objSlip.mudtT(1).DecDATA2 = 7
            ' Mode 1 computes 5 − (2 + 3) + 7 = 7.
            Assert.True(objSub.fncUpdateVALUE1(objSlip, 1))
            Assert.Equal(7D, fncValue1())

            ' 削除: - the quantity as loaded.
            objSlip.mudtM(1).decZKOSU_Old = 7
            objSlip.mudtM(2).decZKOSU_Old = 0
            ' Mode 2 computes 7 − (7 + 0) = 0.
            Assert.True(objSub.fncUpdateVALUE1(objSlip, 2))
            Assert.Equal(0D, fncValue1())
        End Sub

        <Fact>
        Public Sub Lookups_NoRowGivesFalse()
            subExec("INSERT INTO KMF (KAISYA, CD, CCD, NM, DELDATE) VALUES (905, 9, 5009, '削除', 20240101)",
                    "INSERT INTO TANTO (KAISYA, CD, NM, PASSWD, TLEVEL) VALUES (905, 2, '佐藤', 1234, 3)",
                    "INSERT INTO TANTO (KAISYA, CD, NM, DELDATE) VALUES (905, 3, '退職', 20240101)",
                    "INSERT INTO BUMON (KAISYA, CD, NM, URITAX, TAXNO) VALUES (905, 20, '食品', 1, 2)",
                    "INSERT INTO TAXMF (KAISYA, CD, RITU1, RITU2, ZDATE) VALUES (905, 2, 8, 10, 20191001)")

            Dim objKmf As New clsKMF.mclsKMF With {.mcnnMate = mobj.mcnnMate, .mintKaisya = cKaisya}
            ' fncGetByCCD skips the deleted customer, while fncGetByCCD_Deldate finds it and fills
            ' CD 9 and DELDATE.
            Assert.False(objKmf.fncGetByCCD(5009))
            Assert.True(objKmf.fncGetByCCD_Deldate(5009))
            Assert.Equal({9L, 20240101L}, {objKmf.mudtKMF(0).mlngCD, CLng(objKmf.mudtKMF(0).mintDELDATE)})
            Assert.False(objKmf.fncGetByCCD_Deldate(5008))

            Dim objTanto As New clsTANTO.mclsTANTO With {.mcnnMate = mobj.mcnnMate, .mintKAISYA = cKaisya, .mlngCD = 2}
            ' A successful check also copies PASSWD and TLEVEL into mintPassWord and mintLevel.
            Assert.True(objTanto.fncTANTO_Check())
            Assert.Equal({1234, 3}, {objTanto.mintPassWord, objTanto.mintLevel})
            objTanto.mlngCD = 3
            ' Staff member 3 has a DELDATE, so the check fails for them.
            Assert.False(objTanto.fncTANTO_Check())

            Dim objBumon As New clsBUMON.mclsBUMON With {.mcnnMate = mobj.mcnnMate}
            ' The array must be allocated by the caller; fnc部門_get reads its key from element 0.
            objBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}
            objBumon.mudtBUMON(0).mintKAISYA = cKaisya
            objBumon.mudtBUMON(0).mintCD = 20
            Assert.True(objBumon.fnc部門_get())
            Assert.Equal({1, 2}, {objBumon.mudtBUMON(0).mintURITAX, objBumon.mudtBUMON(0).mintTAXNO})
            objBumon.mudtBUMON(0).mintCD = 21
            Assert.False(objBumon.fnc部門_get())

            Dim objTax As New clsTAXMF.mclsTAXMF With {.mcnnMate = mobj.mcnnMate, .mintKAISYA = cKaisya, .mintCD = 2}
            Assert.True(objTax.fncTAXMF_Check())
            ' RITU1, RITU2 and ZDATE are copied into the object's fields on success.
            Assert.Equal({8D, 10D, 20191001D}, {objTax.mdecRITU1, objTax.mdecRITU2, CDec(objTax.mintZDATE)})
            objTax.mintCD = 3
            Assert.False(objTax.fncTAXMF_Check())
        End Sub

    End Class

End Namespace
