' clsCommDB (start settings, sequences), clsSNAME (name groups) and clsSYSTM (system row).
Imports System.IO
Imports Xunit

Namespace CommDB

    Public Class CommDBTests

        ' The repository's src folder: INI\CommDB.xml there holds the test database's connection.
        Private Shared Function fncSrcPath() As String
            ' BaseDirectory ends in a separator, so TrimEnd is needed for GetDirectoryName to
            ' return the parent folder rather than the same one. The loop climbs from the test
            ' output folder until it reaches a folder that holds src\INI\CommDB.xml.
            Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(strDir, "src", "INI", "CommDB.xml"))
                strDir = Path.GetDirectoryName(strDir.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            Return Path.Combine(strDir, "src")
        End Function

        Private Shared Function fncOpen() As clsCommDB.mclsCommDB
            Dim obj As New clsCommDB.mclsCommDB
            obj.mstrPATH = fncSrcPath()
            ' Settings are loaded before the database is opened. Each call returns False on
            ' failure, which fails the test at once.
            Assert.True(obj.pfc共通開始(Nothing))
            Assert.True(obj.pfcDBOpen())
            Return obj
        End Function

        <Fact>
        Public Sub Settings_AreReadAndWrittenBack()
            Dim strTmp As String = Path.Combine(Path.GetTempPath(), "CommDB_" & Guid.NewGuid().ToString("N"))
            Dim obj As New clsCommDB.mclsCommDB
            obj.mstrPATH = strTmp
            ' The temp folder has no INI\CommDB.xml yet, so starting must fail. The same object
            ' succeeds once the file has been copied in.
            Assert.False(obj.pfc共通開始(Nothing))

            Directory.CreateDirectory(Path.Combine(strTmp, "INI"))
            ' A copy is used so that the settings written below never change the file under src.
            File.Copy(Path.Combine(fncSrcPath(), "INI", "CommDB.xml"), Path.Combine(strTmp, "INI", "CommDB.xml"))
            Try
                Assert.True(obj.pfc共通開始(Nothing))
                Assert.Equal(1, obj.Xml初期設定.Xml会社)
                Assert.Contains("Database=h0501mh", obj.Xml初期設定.Xmlオラクル)
                ' FormClosed assigns the staff member and level as strings.
                obj.Xml初期設定.Xml担当者 = "27"
                obj.Xml初期設定.Xml担当Level = "3"
                obj.Xml初期設定.XmlCSV_WRITE_PATHLast = "出力先"
                ' psb共通終了 writes the settings, and a second object reads the same folder to check
                ' the round trip: the strings "27" and "3" come back as the numbers 27 and 3, and
                ' the connection text is unchanged.
                obj.psb共通終了()

                Dim obj2 As New clsCommDB.mclsCommDB
                obj2.mstrPATH = strTmp
                Assert.True(obj2.pfc共通開始(Nothing))
                Assert.Equal(27L, obj2.Xml初期設定.Xml担当者)
                Assert.Equal(3, obj2.Xml初期設定.Xml担当Level)
                Assert.Equal("出力先", obj2.Xml初期設定.XmlCSV_WRITE_PATHLast)
                Assert.Equal(obj.Xml初期設定.Xmlオラクル, obj2.Xml初期設定.Xmlオラクル)
            Finally
                Directory.Delete(strTmp, True)
            End Try
        End Sub

        <Fact>
        Public Sub Sequence_GivesTheNextNumber()
            Dim obj As clsCommDB.mclsCommDB = fncOpen()
            Try
                ' Two draws in a row must give consecutive numbers, such as 41 then 42. This
                ' assumes nothing else draws from the sequence in between.
                obj.pfcGetUriitzSEQ_999()
                Dim intFirst As Integer = obj.mintUritzSEQ_999
                obj.pfcGetUriitzSEQ_999()
                Assert.Equal(intFirst + 1, obj.mintUritzSEQ_999)
            Finally
                obj.mcnnMate.Close()
            End Try
        End Sub

        <Fact>
        Public Sub MainDBTable_ZeroUpperBoundReadsTheWholeGroup()
            Dim obj As clsCommDB.mclsCommDB = fncOpen()
            Try
                Dim objSName As New clsSNAME.mclsSNAME With {.mcnnMate = obj.mcnnMate, .mobjcommDB = obj, .mintKaisya = 1}
                Dim dtb As New DataTable()
                dtb.PrimaryKey = {dtb.Columns.Add("CD", GetType(Integer))}
                dtb.Columns.Add("NM", GetType(String))
                dtb.Rows.Add(9999, "前の行")

                ' An upper bound of 0 reads the whole of group 22. Row 9999 is gone afterwards, so
                ' the table is cleared before it is filled.
                objSName.fncMainDBTable(dtb, 22, 1, 0)
                Dim intAll As Integer = dtb.Rows.Count
                Assert.Null(dtb.Rows.Find(9999))
                Assert.True(CInt(dtb.Compute("MAX(CD)", "")) > 12)

                ' The range 2 to 12 keeps only the codes inside it, so code 1 and the codes above
                ' 12 drop out; that is why at least two rows fewer are expected.
                objSName.fncMainDBTable(dtb, 22, 2, 12)
                Assert.InRange(dtb.Rows.Count, 1, intAll - 2)
                Assert.Equal(2, CInt(dtb.Compute("MIN(CD)", "")))
                Assert.True(CInt(dtb.Compute("MAX(CD)", "")) <= 12)
            Finally
                obj.mcnnMate.Close()
            End Try
        End Sub

        <Fact>
        Public Sub SystemGet_IsFalseForAMissingCompany()
            Dim obj As clsCommDB.mclsCommDB = fncOpen()
            Try
                Dim objSys As New clsSYSTM.mclsSYSTM With {.mcnnMate = obj.mcnnMate, .mobjcommDB = obj}
                ' Company 999 has no system row, so the read returns False. Company 1 has one, and
                ' its URILOCK value comes back with eight digits.
                objSys.subシステム_Clear_All()
                objSys.mudtSYSTM(0).mintKAISYA = 999
                Assert.False(objSys.fncシステム_get())

                objSys.mudtSYSTM(0).mintKAISYA = 1
                Assert.True(objSys.fncシステム_get())
                Assert.Equal(8, objSys.mudtSYSTM(0).mintURILOCK.ToString.Length)
            Finally
                obj.mcnnMate.Close()
            End Try
        End Sub

    End Class

End Namespace
