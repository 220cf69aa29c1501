' ClsURTZ (slip write, read, change, delete, print mark) and cls売掛 (receivable balance) on company 971, which no sample uses.
Imports System.IO
Imports Oracle.DataAccess.Client
Imports clsURTZ.ClsURTZ
Imports Xunit

Namespace URTZ

    ''' <summary>
    ''' Company 971 keeps these slips apart from every other test's rows.
    ''' </summary>
    Public Class ClsURTZTests
        Implements IDisposable

        Private Const cKaisya As Integer = 971
        Private mobj As New clsCommDB.mclsCommDB

        Public Sub New()
            Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(strDir, "src", "INI", "CommDB.xml"))
                strDir = Path.GetDirectoryName(strDir.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            mobj.mstrPATH = Path.Combine(strDir, "src")
            mobj.pfc共通開始(Nothing)
            mobj.Xml初期設定.XmlLOG_PATH = Path.GetTempPath()
            ' Terminal 97 matches the default terminal of fncSlip; the print-mark test writes one
            ' slip as 98 to show that the terminal matters.
            mobj.Xml初期設定.Xml端末 = 97
            mobj.pfcDBOpen()
            subClear()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            subClear()
            mobj.mcnnMate.Close()
        End Sub

        ''' <summary>
        ''' Only URTZM and URTZT rows of company 971 are deleted, before and after each test.
        ''' </summary>
        Private Sub subClear()
            For Each strTable In {"URTZM", "URTZT"}
                Using cmd As New OracleCommand("DELETE FROM " & strTable & " WHERE KAISYA = " & cKaisya, mobj.mcnnMate)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Sub

        ' The rows of a query, each as its values joined by ":".
        Private Function fncRows(ByVal strSQL As String) As String()
            Dim dtb As New DataTable
            Call New OracleDataAdapter(strSQL, mobj.mcnnMate).Fill(dtb)
            ' Every value goes through CDec and "0.##", so 2.00 prints as "2" and DELDATE 19990105
            ' prints as "19990105"; a non-numeric column throws.
            Return dtb.Rows.Cast(Of DataRow).Select(Function(r) String.Join(":", r.ItemArray.Select(Function(o) CDec(o).ToString("0.##")))).ToArray
        End Function

        ''' <summary>
        ''' The amount is 100 for each piece: a count of 2 gives URKEN 200, as the read-back checks.
        ''' </summary>
        Private Shared Function fncM(ByVal intLine As Integer, ByVal lngJAN As Long, ByVal decKOSU As Decimal,
                                     Optional ByVal intBGYO As Integer = 0, Optional ByVal intDel As Integer = 0) As Data_M
            Return New Data_M With {.intLine = intLine, .lngJAN = lngJAN, .decKOSU = decKOSU, .decURKEN = 100 * decKOSU,
                                    .intBGYO = intBGYO, .intchkDelete = intDel, .strNAME = "品" & lngJAN, .lngTANTO = 5}
        End Function

        Private Shared Function fncT(ByVal intDKUBN As Integer, ByVal decDATA1 As Decimal, Optional ByVal decDATA13 As Decimal = 0) As Data_T
            Return New Data_T With {.intDKUBN = intDKUBN, .DecDATA1 = decDATA1, .DecDATA13 = decDATA13, .lngTANTO = 5, .strMEMO1 = "備考"}
        End Function

        ' A slip of store 1, register 999, the sales date as slip date; the arrays 1-based as the screen fills them.
        Private Function fncSlip(ByVal intS_DATE As Integer, ByVal intDENP As Integer, ByVal udtM As Data_M(), ByVal udtMB As Data_M(),
                                 ByVal udtT As Data_T(), Optional ByVal intKUBN As Integer = 1, Optional ByVal lngKYAKU As Long = 97101,
                                 Optional ByVal intTNMTNO As Integer = 97) As clsURTZ.ClsURTZ
            Dim obj As New clsURTZ.ClsURTZ With {.mcnnMate = mobj.mcnnMate, .mobjcommDB = mobj, .mintKaisya = cKaisya,
                                                .mintTNMTNO = intTNMTNO, .mlngTANTO = 5, .mstrPGMID = "H0501MH"}
            obj.mudtKey = New Data_Key With {.intKAISYA = cKaisya, .intS_DATE = intS_DATE, .intTENPO = 1, .intREGNO = 999, .intKUBN = intKUBN,
                                             .lngKYAKU = lngKYAKU, .lngCCD = lngKYAKU, .intDDATE = intS_DATE, .intDENP = intDENP}
            ' An empty element goes in front so the data sits at index 1 onward, and each Max is
            ' the count without it.
            obj.mudtM = {New Data_M}.Concat(udtM).ToArray
            obj.mudtMB = {New Data_M}.Concat(udtMB).ToArray
            obj.mudtT = {New Data_T}.Concat(udtT).ToArray
            obj.mintM_udt_Max = udtM.Length
            obj.mintMB_udt_Max = udtMB.Length
            obj.mintT_udt_Max = udtT.Length
            Return obj
        End Function

        <Fact>
        Public Sub Insert_ReadsBackWhole_LeavesTickedLinesOut_PutsComponentsUnderTheirParent()
            Dim obj = fncSlip(19990105, 1, {fncM(1, 4901, 2), fncM(2, 4902, 1, intDel:=1), fncM(3, 4903, 1)},
                              {fncM(3, 4911, 2, 1), fncM(3, 4912, 3, 2)}, {fncT(0, 1, 1), fncT(1, 300), fncT(21, 2)})
            Assert.True(obj.FncURTZ_Insert_Syori())
            ' The false flag counts the live slip; after a delete only the true flag finds it.
            Assert.Equal(1, obj.FncURTZ_Check(False))

            obj = fncSlip(19990105, 1, {}, {}, {})
            ' CCD is zeroed so that the 97101 checked later can only have come from the stored
            ' slip.
            obj.mudtKey.lngCCD = 0
            Assert.True(obj.FncURTZ_DATA_Get())
            ' The ticked line is not stored: two lines come back, numbered again as 1 and 2.
            Assert.Equal(2, obj.mintM_Raed_Max)
            Assert.Equal({4901L, 4903L}, obj.mudtM.Skip(1).Select(Function(m) m.lngJAN))
            Assert.Equal({1, 2}, obj.mudtM.Skip(1).Select(Function(m) m.intGYO))
            Assert.Equal({200D, 100D}, obj.mudtM.Skip(1).Select(Function(m) m.decURKEN))
            Assert.Equal("品4903", obj.mudtM(2).strNAME)
            Assert.Equal(3, obj.mintT_Raed_Max)
            Assert.Equal({0, 1, 21}, obj.mudtT.Skip(1).Select(Function(t) t.intDKUBN))
            Assert.Equal({1D, 300D, 2D}, obj.mudtT.Skip(1).Select(Function(t) t.DecDATA1))
            Assert.Equal("備考", obj.mudtT(1).strMEMO1)
            Assert.Equal(1D, obj.mudtT(1).DecDATA13)
            Assert.Equal(97101L, obj.mudtKey.lngCCD)
            ' The set line 3 is stored as line 2, so its components go under GYO 2.
            Assert.Equal({"2:1:4911:2", "2:2:4912:3"}, fncRows("SELECT GYO, BGYO, JAN, KOSU FROM URTZM WHERE KAISYA = 971 AND BGYO > 0 ORDER BY BGYO"))
        End Sub

        <Fact>
        Public Sub Insert_FailingPartWay_LeavesNothingStored()
            ' Two rows announced, one given: the lines are written, then the second row fails.
            Dim obj = fncSlip(19990105, 2, {fncM(1, 4901, 1)}, {}, {fncT(0, 1)})
            ' The count says 2 while the array holds only index 1.
            obj.mintT_udt_Max = 2
            ' The failure comes back as False rather than an exception.
            Assert.False(obj.FncURTZ_Insert_Syori())
            ' Not even a deleted slip exists.
            Assert.Equal(0, obj.FncURTZ_Check(True))
            ' The line that was written before the failure is not kept.
            Assert.Empty(fncRows("SELECT GYO FROM URTZM WHERE KAISYA = 971"))
        End Sub

        <Fact>
        Public Sub Update_ReplacesTheSlip_Delete_HidesIt()
            Dim obj = fncSlip(19990105, 3, {fncM(1, 4901, 2), fncM(2, 4903, 1)}, {fncM(2, 4911, 2, 1)}, {fncT(0, 1), fncT(1, 300)})
            Assert.True(obj.FncURTZ_Insert_Syori())

            ' The same slip key with new contents: one line and the T kinds 0 and 3.
            obj = fncSlip(19990105, 3, {fncM(1, 4905, 4)}, {}, {fncT(0, 1), fncT(3, 400)})
            Assert.True(obj.FncURTZ_Update_Syori())
            Assert.True(obj.FncURTZ_DATA_Get())
            Assert.Equal({4905L}, obj.mudtM.Skip(1).Select(Function(m) m.lngJAN))
            Assert.Equal({0, 3}, obj.mudtT.Skip(1).Select(Function(t) t.intDKUBN))
            Assert.Empty(fncRows("SELECT GYO FROM URTZM WHERE KAISYA = 971 AND BGYO > 0"))

            Assert.True(obj.FncURTZ_Delete_Syori())
            Assert.Equal(0, obj.FncURTZ_Check(False))
            Assert.Equal(1, obj.FncURTZ_Check(True))
            ' A deleted slip can no longer be read.
            Assert.False(obj.FncURTZ_DATA_Get())
            Dim strToday = Today.ToString("yyyyMMdd")
            ' The updated slip has one URTZM row and two URTZT rows, so the delete stamps three
            ' rows with today's date.
            Assert.Equal({strToday, strToday, strToday}, fncRows("SELECT DELDATE FROM URTZM WHERE KAISYA = 971 UNION ALL SELECT DELDATE FROM URTZT WHERE KAISYA = 971"))
        End Sub

        <Fact>
        Public Sub PrintMark_ClearedOnlyInTheRange_ForThisTerminal()
            ' All three slips carry print mark 1: slips 11 and 13 fall in January, slip 12 in
            ' February, and slip 13 is written as terminal 98.
            fncSlip(19990110, 11, {fncM(1, 4901, 1)}, {}, {fncT(0, 1, 1)}).FncURTZ_Insert_Syori()
            fncSlip(19990220, 12, {fncM(1, 4901, 1)}, {}, {fncT(0, 1, 1)}).FncURTZ_Insert_Syori()
            fncSlip(19990115, 13, {fncM(1, 4901, 1)}, {}, {fncT(0, 1, 1)}, intTNMTNO:=98).FncURTZ_Insert_Syori()

            Dim obj As New clsURTZ.ClsURTZ With {.mcnnMate = mobj.mcnnMate, .mobjcommDB = mobj, .mintKaisya = cKaisya}
            obj.mudtKey.intTENPO = 1
            Assert.True(obj.Update_DENPR(19990101, 19990131))
            ' Only slip 11 loses its mark: slip 12 is outside the range, and slip 13 has a
            ' different terminal from the test's 97.
            Assert.Equal({"11:0", "12:1", "13:1"}, fncRows("SELECT DENP, DATA13 FROM URTZT WHERE KAISYA = 971 ORDER BY DENP"))
        End Sub

        <Fact>
        Public Sub Receivable_SalesAdd_ReturnsTakeOff_DeletedSlipsAndOtherTendersIgnored()
            ' Slip 21 is a sale with a kind 3 amount of 5000 and a kind 1 amount of 2000.
            fncSlip(19990105, 21, {fncM(1, 4901, 1)}, {}, {fncT(0, 1), fncT(3, 5000), fncT(1, 2000)}).FncURTZ_Insert_Syori()
            ' KUBN 2 marks slip 22 as a return, whose kind 3 amount of 1200 is taken off.
            fncSlip(19990106, 22, {fncM(1, 4901, 1)}, {}, {fncT(0, 1), fncT(3, 1200)}, intKUBN:=2).FncURTZ_Insert_Syori()
            fncSlip(19990107, 23, {fncM(1, 4901, 1)}, {}, {fncT(0, 1), fncT(3, 999)}, lngKYAKU:=97102).FncURTZ_Insert_Syori()
            Dim obj = fncSlip(19990108, 24, {fncM(1, 4901, 1)}, {}, {fncT(0, 1), fncT(3, 700)})
            obj.FncURTZ_Insert_Syori()
            obj.FncURTZ_Delete_Syori()

            ' The balance is 5000 - 1200 = 3800: the kind 1 amount of 2000 is ignored, the 999
            ' belongs to customer 97102, and the 700 slip was deleted.
            Assert.Equal(3800D, New Frm売掛.cls売掛(mobj.mcnnMate).Get売掛残(97101, 97101, 0))
        End Sub

    End Class

End Namespace
