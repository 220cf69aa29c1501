' 顧客マスタ (KMF): customer by code (CCD), the flagged update of its columns, the send file.
Imports System.IO
Imports Oracle.DataAccess.Client

Public Class mclsKMF

    Public Structure Data
        Dim mintKAISYA As Integer
        Dim mlngCD As Long              '顧客番号(伝票の KYAKU)
        Dim mlngCCD As Long             '顧客コード
        Dim mstrNM As String
        Dim mdecURIZAN As Decimal       '売掛残
        Dim mintDELDATE As Integer
        Dim mintTNMTNO As Integer
        Dim mstrPGMID As String
    End Structure

    Private Const C_有効_NM As Integer = 3
    ''' <summary>
    ''' Both are indexes into mbln有効 that select the NM and URIZAN columns for fnc顧客_変更.
    ''' </summary>
    Private Const C_有効_URIZAN As Integer = 59

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.mclsCommDB
    Public mudtKMF(0) As Data
    ''' <summary>
    ''' Holds flags 0 to 99; only indexes 3 and 59 are read, and they stay set until the caller
    ''' clears them.
    ''' </summary>
    Public mbln有効(99) As Boolean      '列ごとの更新フラグ(3:名称 59:売掛残)
    ''' <summary>
    ''' The caller defines its columns; fncSQL_DataTable_EXEC only refills its rows.
    ''' </summary>
    Public mDBTable As New DataTable

    Public mintKaisya As Integer

    Private Function fncGet(ByVal lngCCD As Long, ByVal strWhere As String) As Boolean
        ' ORDER BY DELDATE puts a live row (0) ahead of rows with a larger DELDATE, and only the
        ' first row is read.
        Using cmd As New OracleCommand("SELECT CD, CCD, NM, URIZAN, DELDATE FROM KMF WHERE KAISYA = :KAISYA AND CCD = :CCD" & strWhere & " ORDER BY DELDATE", mcnnMate)
            cmd.Parameters.Add("KAISYA", mintKaisya)
            cmd.Parameters.Add("CCD", lngCCD)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                If Not rdr.Read() Then Return False
                ' Replaces the whole element, so mintTNMTNO and mstrPGMID return to their defaults
                ' and must be set again before fnc顧客_変更.
                mudtKMF(0) = New Data With {.mintKAISYA = mintKaisya, .mlngCD = CLng(rdr("CD")), .mlngCCD = CLng(rdr("CCD")),
                                            .mstrNM = rdr("NM").ToString, .mdecURIZAN = CDec(rdr("URIZAN")), .mintDELDATE = CInt(rdr("DELDATE"))}
            End Using
        End Using
        Return True
    End Function

    '有効な顧客を顧客コードで。無ければ False
    Public Function fncGetByCCD(ByVal lngCCD As Long) As Boolean
        Return fncGet(lngCCD, " AND DELDATE = 0")
    End Function

    '削除済も含めて顧客コードで(有効な行が先)。無ければ False
    Public Function fncGetByCCD_Deldate(ByVal lngCCD As Long) As Boolean
        Return fncGet(lngCCD, "")
    End Function

    'mudtKMF(0) の会社・顧客コードの有効な顧客に、mbln有効 の立った列を書く。該当なしは False
    Public Function fnc顧客_変更() As Boolean
        ' Update date, operator and program id are always written; flagged columns are appended
        ' after them.
        Dim strSet As String = "UPDDATE = TO_CHAR(SYSDATE, 'YYYYMMDD'), TNMTNO = :TNMTNO, PGMID = :PGMID"
        With mudtKMF(0)
            Using cmd As New OracleCommand()
                cmd.Connection = mcnnMate
                ' Parameters go in the order their placeholders end up in the SQL: TNMTNO and
                ' PGMID, then NM and URIZAN when flagged, then KAISYA and CCD.
                cmd.Parameters.Add("TNMTNO", .mintTNMTNO)
                cmd.Parameters.Add("PGMID", .mstrPGMID)
                If mbln有効(C_有効_NM) Then
                    strSet &= ", NM = :NM"
                    cmd.Parameters.Add("NM", .mstrNM)
                End If
                If mbln有効(C_有効_URIZAN) Then
                    strSet &= ", URIZAN = :URIZAN"
                    cmd.Parameters.Add("URIZAN", .mdecURIZAN)
                End If
                cmd.Parameters.Add("KAISYA", .mintKAISYA)
                cmd.Parameters.Add("CCD", .mlngCCD)
                cmd.CommandText = "UPDATE KMF SET " & strSet & " WHERE KAISYA = :KAISYA AND CCD = :CCD AND DELDATE = 0"
                Try
                    ' If no live row has that company and code, 0 rows are updated and it returns
                    ' False.
                    Return 0 < cmd.ExecuteNonQuery()
                Catch ex As OracleException
                    mobjcommDB.psbログ出力("顧客マスタ更新エラー : " & ex.Message)
                    Return False
                End Try
            End Using
        End With
    End Function

    'mudtKMF(0) の顧客を1行(処理区分,会社,顧客番号,顧客コード,名称,分類1-3,売掛残,削除日)で送信顧客ファイルに追記
    Public Function Fnc送信顧客ファイル処理(ByVal int処理区分 As Integer) As Boolean
        Dim strLine As String
        ' Only the keys come from mudtKMF(0); every written value is read fresh from the live row.
        Using cmd As New OracleCommand("SELECT CD, CCD, NM, SKUBN1, SKUBN2, SKUBN3, URIZAN, DELDATE FROM KMF WHERE KAISYA = :KAISYA AND CCD = :CCD AND DELDATE = 0", mcnnMate)
            cmd.Parameters.Add("KAISYA", mudtKMF(0).mintKAISYA)
            cmd.Parameters.Add("CCD", mudtKMF(0).mlngCCD)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                If Not rdr.Read() Then Return False
                ' Only the name is quoted, with inner quotes doubled, so a name a"b is written as
                ' "a""b".
                strLine = String.Join(",", int処理区分, mudtKMF(0).mintKAISYA, rdr("CD"), rdr("CCD"), """" & rdr("NM").ToString.Replace("""", """""") & """",
                                      rdr("SKUBN1"), rdr("SKUBN2"), rdr("SKUBN3"), rdr("URIZAN"), rdr("DELDATE"))
            End Using
        End Using
        Try
            Dim strDir As String = mobjcommDB.Xml初期設定.XmlCSV_WRITE_PATH.Trim()
            ' The path is trimmed first, and a relative path is resolved under mstrPATH; the
            ' folder and file are created when missing.
            If Not Path.IsPathRooted(strDir) Then strDir = Path.Combine(mobjcommDB.mstrPATH, strDir)
            Directory.CreateDirectory(strDir)
            File.AppendAllText(Path.Combine(strDir, "KMF_SEND.csv"), strLine & vbCrLf)
            Return True
        Catch ex As Exception
            mobjcommDB.psbログ出力("送信顧客ファイル書込エラー : " & ex.Message)
            Return False
        End Try
    End Function

    '与えられた SQL の結果を列の順に mDBTable に入れ直し、行数を返す
    Public Function fncSQL_DataTable_EXEC(ByVal strSQL As String) As Integer
        mDBTable.Rows.Clear()
        Using cmd As New OracleCommand(strSQL, mcnnMate)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                ' Copies as many leading fields as both sides have: 5 query columns into a
                ' 3-column table copies the first 3.
                Dim objVal(Math.Min(rdr.FieldCount, mDBTable.Columns.Count) - 1) As Object
                While rdr.Read()
                    For i = 0 To objVal.Length - 1
                        objVal(i) = rdr(i)
                    Next
                    mDBTable.Rows.Add(objVal)
                End While
            End Using
        End Using
        ' Counts the rows now in mDBTable, which was emptied first.
        Return mDBTable.Rows.Count
    End Function

End Class
