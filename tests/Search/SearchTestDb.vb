' Shared set-up of the search-form tests: the test database and rows of a company no sample uses.
Imports System.IO
Imports Oracle.DataAccess.Client

Namespace Search

    Friend Module SearchTestDb

        ''' <summary>
        ''' Walks up from the test's base directory, one parent at a time, until it reaches the
        ''' folder that holds src/INI/CommDB.xml, then opens the database from that src folder.
        ''' </summary>
        Friend Function fncOpen(ByVal intKaisya As Integer) As clsCommDB.mclsCommDB
            Dim strDir As String = AppDomain.CurrentDomain.BaseDirectory
            Do Until File.Exists(Path.Combine(strDir, "src", "INI", "CommDB.xml"))
                strDir = Path.GetDirectoryName(strDir.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            Dim obj As New clsCommDB.mclsCommDB With {.mstrPATH = Path.Combine(strDir, "src")}
            obj.pfc共通開始(Nothing)
            ' Log files go to the user's temp directory.
            obj.Xml初期設定.XmlLOG_PATH = Path.GetTempPath()
            obj.pfcDBOpen()
            ' The company is stored on the object so subClose can clear the same company without
            ' being passed it.
            obj.Xml初期設定.Xml会社 = intKaisya
            ' Clears leftovers from an earlier run that ended before Dispose.
            subClear(obj, intKaisya)
            Return obj
        End Function

        ''' <summary>
        ''' Each statement runs as its own command, in the given order, and a failing one throws and
        ''' skips the rest.
        ''' </summary>
        Friend Sub subExec(ByVal obj As clsCommDB.mclsCommDB, ParamArray strSQL() As String)
            For Each s In strSQL
                Using cmd As New OracleCommand(s, obj.mcnnMate)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Sub

        ''' <summary>
        ''' Deletes every row of the company from the nine tables the search tests touch.
        ''' </summary>
        Friend Sub subClear(ByVal obj As clsCommDB.mclsCommDB, ByVal intKaisya As Integer)
            For Each strTable In {"TENPO", "BUMON", "SIIRE", "TANTO", "KMF", "SNAME", "SYOHN", "URTZM", "URTZT"}
                subExec(obj, "DELETE FROM " & strTable & " WHERE KAISYA = " & intKaisya)
            Next
        End Sub

        Friend Sub subClose(ByVal obj As clsCommDB.mclsCommDB)
            ' Uses the company stored by fncOpen.
            subClear(obj, obj.Xml初期設定.Xml会社)
            obj.mcnnMate.Close()
        End Sub

        ' The CD column of a list, in list order.
        Friend Function fncCodes(ByVal dtb As DataTable, Optional ByVal strCol As String = "CD") As Long()
            ' CLng throws on a DBNull value, so the column must be filled in every row.
            Return dtb.Rows.Cast(Of DataRow).Select(Function(r) CLng(r(strCol))).ToArray()
        End Function

    End Module

End Namespace
