' frmMASTER_GET: the master list narrowed by typed text and by the code range of the conditions.
Imports Xunit

Namespace Search

    ' Runs alone, after the parallel tests: its dialog test must not share the display with other forms.
    <CollectionDefinition("SearchDialog", DisableParallelization:=True)>
    Public Class SearchDialogCollection
    End Class

    ''' <summary>
    ''' The name must match the CollectionDefinition above exactly, or these tests do not get its
    ''' non-parallel setting.
    ''' </summary>
    <Collection("SearchDialog")>
    Public Class MasterGetTests
        Implements IDisposable

        ''' <summary>
        ''' xUnit builds a new instance for each test, so every test gets a freshly opened company
        ''' 901 with its old rows deleted, and a new form.
        ''' </summary>
        Private mobj As clsCommDB.mclsCommDB = fncOpen(901)
        Private mfrm As New frmMASTER_GET.mfrmMASTER_GET

        Public Sub New()
            ' Store 4 has a DELDATE and appears in no expected list, although its name holds the
            ' same character that narrows the list to stores 1 and 13.
            subExec(mobj, "INSERT INTO TENPO (KAISYA, CD, NM) VALUES (901, 1, '本店')",
                    "INSERT INTO TENPO (KAISYA, CD, NM) VALUES (901, 2, '駅前店')",
                    "INSERT INTO TENPO (KAISYA, CD, NM) VALUES (901, 13, '本町店')",
                    "INSERT INTO TENPO (KAISYA, CD, NM, DELDATE) VALUES (901, 4, '旧本店', 20240101)",
                    "INSERT INTO SNAME (KAISYA, MAIN, SUB, NM) VALUES (901, 20, 1, '一般')",
                    "INSERT INTO SNAME (KAISYA, MAIN, SUB, NM) VALUES (901, 7, 1, '現金')",
                    "INSERT INTO KMF (KAISYA, CD, CCD, NM) VALUES (901, 5, 7001, '鈴木')")
            ' The form queries through the test's own connection, so it sees the rows inserted
            ' above.
            mfrm.mcnnMate = mobj.mcnnMate
            mfrm.mintInKaisya = 901
            ' Master 3 lists the TENPO rows, as the expected codes 1, 2 and 13 show; single tests
            ' switch to other masters.
            mfrm.mintInMaster = 3
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mfrm.Dispose()
            subClose(mobj)
        End Sub

        <Fact>
        Public Sub TypedText_NarrowsByNameOrCodeHead_AndNameOrderOnRequest()
            Assert.Equal({1L, 2L, 13L}, fncCodes(mfrm.fncGetList("")))
            Assert.Equal({1L, 13L}, fncCodes(mfrm.fncGetList("本")))
            ' Typed digits match the start of the code: 1 and 13 begin with 1, and 2 does not.
            Assert.Equal({1L, 13L}, fncCodes(mfrm.fncGetList("1")))
            mfrm.intDispSort_03 = 1
            ' With the sort switch set, 13 comes before 2, so the list is no longer in code order.
            Assert.Equal({1L, 13L, 2L}, fncCodes(mfrm.fncGetList("")))
        End Sub

        <Fact>
        Public Sub CodeRange_NarrowsOnlyWithTheFlag()
            ' The range 2 to 13 is set here but has no effect until its flag is set below.
            mfrm.mlngInCond1_From = 2
            mfrm.mlngInCond1_To = 13
            Assert.Equal({1L, 2L, 13L}, fncCodes(mfrm.fncGetList("")))
            mfrm.mblnInCond1_Flag = True
            Assert.Equal({2L, 13L}, fncCodes(mfrm.fncGetList("")))
            ' The second range applies together with the first: with its upper end at 12, code 13
            ' drops out and only 2 is left.
            mfrm.mblnInCond2_Flag = True
            mfrm.mlngInCond2_To = 12
            Assert.Equal({2L}, fncCodes(mfrm.fncGetList("")))
        End Sub

        <Fact>
        Public Sub CustomerTypesAndCustomers_ListTheirOwnCodes()
            mfrm.mintInMaster = 13
            mfrm.mintInMasterSub = 20
            ' Sub 20 picks the SNAME row whose MAIN is 20, and Single fails unless exactly one row
            ' comes back.
            Assert.Equal("一般", mfrm.fncGetList("").Rows.Cast(Of DataRow).Single()("NM"))
            mfrm.mintInMaster = 22
            ' Customers come back with their CCD in the CD column: 7001 is returned rather than
            ' the KMF CD 5, and "70" matches the start of it.
            Assert.Equal({7001L}, fncCodes(mfrm.fncGetList("70")))
        End Sub

        ' Shows the dialog, types strText into its narrowing box and presses keyPress once it is up.
        Private Sub subShow(ByVal strText As String, ByVal keyPress As Keys)
            Ui.StartAnswering()
            Ui.Answers.Enqueue(Function(f)
                                   If f IsNot mfrm Then Return False
                                   ' Single assumes the dialog holds exactly one TextBox.
                                   Dim txt As Control = mfrm.Controls.OfType(Of TextBox).Single()
                                   txt.Text = strText
                                   Ui.SendKey(mfrm, txt, keyPress)
                                   Return True
                               End Function)
            mfrm.ShowDialog()
        End Sub

        <Fact>
        Public Sub Dialog_EnterPicksTheNarrowedRow_EscapeCancels()
            subShow("駅", Keys.Enter)
            Assert.True(mfrm.mblnOutFlag)
            Assert.Equal(2L, mfrm.mlngOutCD)
            Assert.Equal("駅前店", mfrm.mstrOutNM)
            ' The same form is shown again, and Escape leaves the out flag False even though the
            ' Enter before it set the flag True.
            subShow("", Keys.Escape)
            Assert.False(mfrm.mblnOutFlag)
        End Sub

    End Class

End Namespace
