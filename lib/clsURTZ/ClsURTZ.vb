' 売上伝票 (URTZM 明細・セット構成品, URTZT 合計・取引行): 1伝票の読込・登録・変更・削除、印刷用検索、印刷マーククリア
Imports System.Reflection
Imports Oracle.DataAccess.Client

Public Class ClsURTZ

    ''' <summary>
    ''' Identifies one slip; fncKey uses every field except intKAISYA, taking mintKaisya instead,
    ''' and lngCCD, which is written on insert and refreshed on read.
    ''' </summary>
    Public Structure Data_Key
        Dim intKAISYA As Integer
        Dim intS_DATE As Integer
        Dim intTENPO As Integer
        Dim intREGNO As Integer
        Dim intKUBN As Integer
        Dim lngKYAKU As Long
        Dim lngCCD As Long
        Dim intDDATE As Integer
        Dim intDENP As Integer
    End Structure

    '明細行 (構成品は intLine が親行, intBGYO > 0)
    Public Structure Data_M
        ''' <summary>
        ''' FncURTZ_DATA_Get sets intLine to the row's position from 1; subWrite uses it to map
        ''' detail rows and their components to the compacted GYO.
        ''' </summary>
        Dim intLine As Integer
        Dim intGYO As Integer
        Dim intBGYO As Integer
        Dim intMKUBN As Integer
        Dim lngTANTO As Long
        Dim intSIIRE As Integer
        Dim intMAKER As Integer
        Dim intBUMON As Integer
        Dim intKYKSU As Integer
        Dim lngJAN As Long
        Dim intMIX As Integer
        Dim intITAK As Integer
        Dim intTOKUBAI As Integer
        Dim intTAXKUBN As Integer
        Dim decKOSU As Decimal
        Dim decDKIN As Decimal
        Dim decDKINS As Decimal
        Dim decUKIN As Decimal
        Dim decUKINS As Decimal
        Dim decURKIN As Decimal
        Dim decURKINS As Decimal
        Dim decDKEI As Decimal
        Dim decDKEIS As Decimal
        Dim decUKEI As Decimal
        Dim decUKEIS As Decimal
        Dim decURKEN As Decimal
        Dim decURKES As Decimal
        Dim intNKUBN As Integer
        Dim decNEBK As Decimal
        Dim decNEBKS As Decimal
        Dim decSKEIANBN As Decimal
        Dim decMIXANBN As Decimal
        Dim decTAXANBN As Decimal
        Dim intKYKSO As Integer
        Dim intKYKSO1 As Integer
        Dim intUTIME As Integer
        Dim intZKOSIN As Integer
        Dim strHINBAN As String
        Dim intCOLONO As Integer
        Dim intSIZENO As Integer
        Dim intKISETU As Integer
        Dim intCLASS As Integer
        Dim intKIKAKCD1 As Integer
        Dim intKIKAKCD2 As Integer
        Dim intKIKAKCD3 As Integer
        Dim intKIKAKCD4 As Integer
        Dim intKIKAKCD5 As Integer
        Dim intKIKAKCD6 As Integer
        Dim intHINKUBN1 As Integer
        Dim intHINKUBN2 As Integer
        Dim intGENKA As Integer
        Dim intPRES As Integer
        Dim intJAN_Flag As Integer
        Dim strNAME As String
        Dim strCOLONAME As String
        Dim strSIZENAME As String
        Dim intSIRTAX As Integer
        Dim decSDKIN As Decimal
        Dim decSDKINS As Decimal
        Dim decSDKEI As Decimal
        Dim decSDKEIS As Decimal
        Dim decBUDUMI_P As Decimal
        Dim decBUDUMI_PKIN As Decimal
        Dim decBUDUMI_PKEI As Decimal
        Dim decBUDUMI_KIN As Decimal
        Dim decBUDUMI_KEI As Decimal
        ''' <summary>
        ''' Any non-zero value makes subWrite skip the row together with its components.
        ''' </summary>
        Dim intchkDelete As Integer
        ''' <summary>
        ''' The three _Old fields and intLine are absent from cM, so they are never written to or
        ''' read from the tables; mclsKMFSUB sums decZKOSU_Old.
        ''' </summary>
        Dim lngJan_Old As Long
        Dim decZKOSU_Old As Decimal
        Dim decZDKEI_Old As Decimal
        Dim decZUKEI_Old As Decimal
    End Structure

    '合計行 (DKUBN 0) ・取引行 (DKUBN 1-20 支払方法) ・DKUBN > 20 の行
    Public Structure Data_T
        Dim intGYO As Integer
        Dim intDKUBN As Integer
        Dim lngTANTO As Long
        Dim intKYKSO As Integer
        Dim intUTIME As Integer
        Dim DecDATA1 As Decimal
        Dim DecDATA2 As Decimal
        Dim DecDATA3 As Decimal
        Dim DecDATA4 As Decimal
        Dim DecDATA5 As Decimal
        Dim DecDATA6 As Decimal
        Dim DecDATA7 As Decimal
        Dim DecDATA8 As Decimal
        Dim DecDATA9 As Decimal
        Dim DecDATA10 As Decimal
        Dim DecDATA11 As Decimal
        Dim DecDATA12 As Decimal
        Dim DecDATA13 As Decimal
        Dim strMEMO1 As String
        Dim strMEMO2 As String
    End Structure

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.mclsCommDB

    Public mintKaisya As Integer
    Public mintTNMTNO As Integer
    Public mlngTANTO As Long
    Public mstrPGMID As String = ""

    Public mudtKey As Data_Key
    ''' <summary>
    ''' Index 0 is a placeholder in each array, and the data starts at 1.
    ''' </summary>
    Public mudtM(0) As Data_M            '明細 (1～)
    Public mudtMB(0) As Data_M           'セット構成品 (1～)
    Public mudtT(0) As Data_T            '合計・取引行 (1～)
    ''' <summary>
    ''' subWrite loops up to the _udt_Max counts, while FncURTZ_DATA_Get sets only the _Raed_Max
    ''' counts, so the caller sets these before writing.
    ''' </summary>
    Public mintM_udt_Max As Integer
    Public mintMB_udt_Max As Integer
    Public mintT_udt_Max As Integer
    Public mintM_Raed_Max As Integer
    Public mintT_Raed_Max As Integer

    '列名:項目名 (キー・記録項目は別)
    Private Shared ReadOnly cM As String() = {
        "MKUBN:intMKUBN", "TANTO:lngTANTO", "SIIRE:intSIIRE", "MAKER:intMAKER", "BUMON:intBUMON", "KYKSU:intKYKSU",
        "JAN:lngJAN", "MIX:intMIX", "ITAK:intITAK", "TOKUBAI:intTOKUBAI", "TAXKUBN:intTAXKUBN", "KOSU:decKOSU",
        "DKIN:decDKIN", "DKINS:decDKINS", "UKIN:decUKIN", "UKINS:decUKINS", "URKIN:decURKIN", "URKINS:decURKINS",
        "DKEI:decDKEI", "DKEIS:decDKEIS", "UKEI:decUKEI", "UKEIS:decUKEIS", "URKEI:decURKEN", "URKEIS:decURKES",
        "NKUBN:intNKUBN", "NEBK:decNEBK", "NEBKS:decNEBKS", "SKEIANBN:decSKEIANBN", "MIXANBN:decMIXANBN",
        "TAXANBN:decTAXANBN", "KYKSO:intKYKSO", "KYKSO1:intKYKSO1", "UTIME:intUTIME", "ZKOSIN:intZKOSIN",
        "HINBAN:strHINBAN", "COLONO:intCOLONO", "SIZENO:intSIZENO", "KISETU:intKISETU", "CLASS:intCLASS",
        "KIKAKCD1:intKIKAKCD1", "KIKAKCD2:intKIKAKCD2", "KIKAKCD3:intKIKAKCD3", "KIKAKCD4:intKIKAKCD4",
        "KIKAKCD5:intKIKAKCD5", "KIKAKCD6:intKIKAKCD6", "HINKUBN1:intHINKUBN1", "HINKUBN2:intHINKUBN2",
        "GENKA:intGENKA", "PRES:intPRES", "JANFLG:intJAN_Flag", "NM:strNAME", "COLOR:strCOLONAME", "SSIZE:strSIZENAME",
        "SIRTAX:intSIRTAX", "SDKIN:decSDKIN", "SDKINS:decSDKINS", "SDKEI:decSDKEI", "SDKEIS:decSDKEIS",
        "BUDUMIP:decBUDUMI_P", "BUDUMIPKIN:decBUDUMI_PKIN", "BUDUMIPKEI:decBUDUMI_PKEI", "BUDUMIKIN:decBUDUMI_KIN",
        "BUDUMIKEI:decBUDUMI_KEI", "GYO:intGYO", "BGYO:intBGYO"}
    ''' <summary>
    ''' Each entry is "column:field"; subInsert splits at ':' to bind the column from the structure
    ''' field found by reflection, and fncRead does the reverse.
    ''' </summary>
    Private Shared ReadOnly cT As String() = {
        "DKUBN:intDKUBN", "TANTO:lngTANTO", "KYKSO:intKYKSO", "UTIME:intUTIME", "DATA1:DecDATA1", "DATA2:DecDATA2",
        "DATA3:DecDATA3", "DATA4:DecDATA4", "DATA5:DecDATA5", "DATA6:DecDATA6", "DATA7:DecDATA7", "DATA8:DecDATA8",
        "DATA9:DecDATA9", "DATA10:DecDATA10", "DATA11:DecDATA11", "DATA12:DecDATA12", "DATA13:DecDATA13",
        "MEMO1:strMEMO1", "MEMO2:strMEMO2", "GYO:intGYO"}

#Region "共通"

    Private Shared Function fncToday() As Integer
        ' Gives today as an eight-digit yyyyMMdd Integer, the form used for DELDATE and UPDDATE.
        Return CInt(Today.ToString("yyyyMMdd"))
    End Function

    Private Sub subLog(ByVal ex As Exception)
        mobjcommDB.psbログ出力("ClsURTZ : " & ex.Message)
    End Sub

    '伝票キーの列と値
    Private Function fncKey() As Object()
        ' Returns alternating column names and values, eight pairs, with the company from
        ' mintKaisya.
        With mudtKey
            Return New Object() {"KAISYA", mintKaisya, "S_DATE", .intS_DATE, "TENPO", .intTENPO, "REGNO", .intREGNO,
                                 "KUBN", .intKUBN, "KYAKU", .lngKYAKU, "DDATE", .intDDATE, "DENP", .intDENP}
        End With
    End Function

    '伝票キーで絞る SQL の命令 (strSQL の後に WHERE キー条件 と strTail)
    Private Function fncKeyCmd(ByVal strSQL As String, ByVal strTail As String, ByVal trn As OracleTransaction,
                               ByVal ParamArray objPrm() As Object) As OracleCommand
        ' Builds "KAISYA = :KAISYA AND S_DATE = :S_DATE ... AND DENP = :DENP" and binds the key
        ' values; the extra objPrm pairs are bound after the key parameters.
        Dim objKey = fncKey()
        Dim lstCond As New List(Of String)
        Dim cmd As New OracleCommand("", mcnnMate, trn)
        For i = 0 To objKey.Length - 1 Step 2
            lstCond.Add(objKey(i) & " = :" & objKey(i))
            cmd.Parameters.Add(objKey(i), objKey(i + 1))
        Next
        For i = 0 To objPrm.Length - 1 Step 2
            cmd.Parameters.Add(objPrm(i), objPrm(i + 1))
        Next
        ' strTail is appended directly, so it must begin with a space, as in " AND DELDATE = 0".
        cmd.CommandText = strSQL & " WHERE " & String.Join(" AND ", lstCond) & strTail
        Return cmd
    End Function

    '構造体 udt の cMap の項目と、キー・記録項目を strTable へ1行挿入
    Private Sub subInsert(ByVal trn As OracleTransaction, ByVal strTable As String, ByVal cMap As String(), ByVal udt As Object)
        Dim lstCol As New List(Of String)
        Using cmd As New OracleCommand("", mcnnMate, trn)
            ' Column order: the eight key pairs, then CCD, TNMTNO, UTANTO, PGMID and UPDDATE, then
            ' the cMap fields in map order.
            Dim objAll = fncKey().Concat({"CCD", mudtKey.lngCCD, "TNMTNO", mintTNMTNO, "UTANTO", mlngTANTO,
                                          "PGMID", mstrPGMID, "UPDDATE", fncToday()}).ToList
            For Each strMap In cMap
                Dim strPart = strMap.Split(":"c)
                ' A map entry naming a missing field makes GetField return Nothing, and GetValue
                ' then throws.
                Dim objVal = udt.GetType.GetField(strPart(1)).GetValue(udt)
                ' A Nothing or empty string is written as one space; fncRead's TrimEnd turns it
                ' back into "".
                If objVal Is Nothing OrElse Equals(objVal, "") Then objVal = " "
                objAll.AddRange({strPart(0), objVal})
            Next
            For i = 0 To objAll.Count - 1 Step 2
                lstCol.Add(objAll(i))
                cmd.Parameters.Add(objAll(i), objAll(i + 1))
            Next
            cmd.CommandText = "INSERT INTO " & strTable & " (" & String.Join(", ", lstCol) & ") VALUES (:" & String.Join(", :", lstCol) & ")"
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    '読込行を cMap で構造体へ
    Private Shared Function fncRead(Of T As Structure)(ByVal rdr As OracleDataReader, ByVal cMap As String()) As T
        Dim objUdt As ValueType = New T     'Object 型だと VB が値の複製に渡すため
        For Each strMap In cMap
            Dim strPart = strMap.Split(":"c)
            ' A null column fails Convert.ChangeType for numeric fields and throws; text is
            ' right-trimmed.
            Dim fld As FieldInfo = GetType(T).GetField(strPart(1))
            If fld.FieldType Is GetType(String) Then
                fld.SetValue(objUdt, rdr(strPart(0)).ToString.TrimEnd)
            Else
                fld.SetValue(objUdt, Convert.ChangeType(rdr(strPart(0)), fld.FieldType))
            End If
        Next
        Return CType(objUdt, T)
    End Function

    Private Function fncTran(ByVal subWork As Action(Of OracleTransaction)) As Boolean
        Dim trn As OracleTransaction = Nothing
        Try
            trn = mcnnMate.BeginTransaction()
            ' Commit runs only if subWork finishes; any exception rolls back, is logged, and
            ' yields False.
            subWork(trn)
            trn.Commit()
            Return True
        Catch ex As Exception
            ' trn is Nothing only when BeginTransaction itself threw.
            If trn IsNot Nothing Then trn.Rollback()
            subLog(ex)
            Return False
        End Try
    End Function

    '明細 (削除チェック行を除き行番号を詰める)・構成品 (親行の下, BGYO)・合計取引行を書く
    Private Sub subWrite(ByVal trn As OracleTransaction)
        Dim dicGYO As New Dictionary(Of Integer, Integer)
        Dim udtM As Data_M
        Dim udtT As Data_T
        For i = 1 To mintM_udt_Max
            udtM = mudtM(i)
            If udtM.intchkDelete = 0 Then
                dicGYO(udtM.intLine) = dicGYO.Count + 1
                udtM.intGYO = dicGYO.Count
                ' Top-level rows always get BGYO 0, the filter FncURTZ_DATA_Get uses to leave out
                ' components.
                udtM.intBGYO = 0
                subInsert(trn, "URTZM", cM, udtM)
            End If
        Next
        For i = 1 To mintMB_udt_Max
            udtM = mudtMB(i)
            ' Components whose parent was skipped or is absent are not written, and their intBGYO
            ' is kept as the caller set it.
            If dicGYO.ContainsKey(udtM.intLine) Then
                udtM.intGYO = dicGYO(udtM.intLine)
                subInsert(trn, "URTZM", cM, udtM)
            End If
        Next
        For i = 1 To mintT_udt_Max
            udtT = mudtT(i)
            ' Rows are renumbered 1 to n in array order, so the caller's array order becomes GYO.
            udtT.intGYO = i
            subInsert(trn, "URTZT", cT, udtT)
        Next
    End Sub

    ''' <summary>
    ''' Takes ownership of cmd and disposes it after execution.
    ''' </summary>
    Private Sub subExec(ByVal cmd As OracleCommand)
        Using cmd
            cmd.ExecuteNonQuery()
        End Using
    End Sub

#End Region

    ''' <summary>mudtKey の伝票数 (合計行)。blnDELDATE = False: 削除済を除く、True: 含む。-1: DBエラー</summary>
    Public Function FncURTZ_Check(ByVal blnDELDATE As Boolean) As Integer
        Try
            ' Each slip has one DKUBN 0 total row, so this counts slips; mintKaisya and mudtKey
            ' must be set first.
            Using cmd = fncKeyCmd("SELECT COUNT(*) FROM URTZT", " AND DKUBN = 0" & If(blnDELDATE, "", " AND DELDATE = 0"), Nothing)
                Return CInt(cmd.ExecuteScalar())
            End Using
        Catch ex As Exception
            subLog(ex)
            Return -1
        End Try
    End Function

    ''' <summary>mudtKey の伝票を mudtM (明細), mudtT (合計行が1番目) へ読み、キーを補う。無ければ False</summary>
    Public Function FncURTZ_DATA_Get() As Boolean
        ' The default first element makes the loaded rows land at index 1 and up.
        Dim lstM As New List(Of Data_M) From {New Data_M}
        Dim lstT As New List(Of Data_T) From {New Data_T}
        Try
            Using cmd = fncKeyCmd("SELECT * FROM URTZM", " AND BGYO = 0 AND DELDATE = 0 ORDER BY GYO", Nothing)
                Using rdr = cmd.ExecuteReader()
                    While rdr.Read()
                        Dim udtM = fncRead(Of Data_M)(rdr, cM)
                        ' Only rows with BGYO 0 are read, so components are not loaded and mudtMB
                        ' is left unchanged.
                        udtM.intLine = lstM.Count
                        lstM.Add(udtM)
                        ' CCD is not in the key; it is taken from each row read, and the last one
                        ' wins.
                        mudtKey.lngCCD = CLng(rdr("CCD"))
                    End While
                End Using
            End Using
            ' DECODE sorts DKUBN 0 first, then the rest by GYO; worked example: GYO 1 with DKUBN 3
            ' and GYO 2 with DKUBN 0 gives the total row first.
            Using cmd = fncKeyCmd("SELECT * FROM URTZT", " AND DELDATE = 0 ORDER BY DECODE(DKUBN, 0, 0, 1), GYO", Nothing)
                Using rdr = cmd.ExecuteReader()
                    While rdr.Read()
                        lstT.Add(fncRead(Of Data_T)(rdr, cT))
                        mudtKey.lngCCD = CLng(rdr("CCD"))
                    End While
                End Using
            End Using
        Catch ex As Exception
            subLog(ex)
            Return False
        End Try
        ' With no URTZT rows, the slip counts as absent and none of the arrays is replaced, even
        ' if detail rows were found.
        If lstT.Count = 1 Then Return False

        mudtKey.intKAISYA = mintKaisya
        mudtM = lstM.ToArray
        mudtT = lstT.ToArray
        ' The counts exclude the placeholder at index 0.
        mintM_Raed_Max = lstM.Count - 1
        mintT_Raed_Max = lstT.Count - 1
        Return True
    End Function

    ''' <summary>伝票を新規登録 (1トランザクション)</summary>
    Public Function FncURTZ_Insert_Syori() As Boolean
        ' Writes without checking whether a slip already exists under the key.
        Return fncTran(AddressOf subWrite)
    End Function

    ''' <summary>登録済の明細・合計取引行を、渡された内容で置き換える (1トランザクション)</summary>
    Public Function FncURTZ_Update_Syori() As Boolean
        Return fncTran(Sub(trn)
                           ' Live rows are physically deleted and then rewritten, while rows
                           ' already marked deleted stay; a failure rolls back and leaves the old
                           ' rows in place.
                           subExec(fncKeyCmd("DELETE FROM URTZM", " AND DELDATE = 0", trn))
                           subExec(fncKeyCmd("DELETE FROM URTZT", " AND DELDATE = 0", trn))
                           subWrite(trn)
                       End Sub)
    End Function

    ''' <summary>伝票を削除済にする (DELDATE = 本日)</summary>
    Public Function FncURTZ_Delete_Syori() As Boolean
        Return fncTran(Sub(trn)
                           ' Marks rather than removes the rows; only live rows are touched, and
                           ' both tables change in one transaction.
                           For Each strTable In {"URTZM", "URTZT"}
                               subExec(fncKeyCmd("UPDATE " & strTable & " SET DELDATE = :DELDATE, UPDDATE = :UPDDATE, UTANTO = :UTANTO, PGMID = :PGMID",
                                                 " AND DELDATE = 0", trn, "DELDATE", fncToday(), "UPDDATE", fncToday(), "UTANTO", mlngTANTO, "PGMID", mstrPGMID))
                           Next
                       End Sub)
    End Function

    ''' <summary>SQL の結果を dtb へ (前の行は消す)。行数、-1: DBエラー</summary>
    Public Function FncSQL_DataTable_EXEC(ByVal strSQL As String, ByVal dtb As DataTable) As Integer
        Try
            dtb.Clear()
            ' strSQL runs exactly as given, without parameters; Fill returns the number of rows
            ' added.
            Return New OracleDataAdapter(strSQL, mcnnMate).Fill(dtb)
        Catch ex As Exception
            subLog(ex)
            Return -1
        End Try
    End Function

    ''' <summary>会社・mudtKey の店舗・本端末の、売上日付が範囲内の伝票の印刷マーク (合計行 DATA13) を消す</summary>
    Public Function Update_DENPR(ByVal intS_DATE_From As Integer, ByVal intS_DATE_To As Integer) As Boolean
        Try
            ' The terminal comes from the XML setting, not mintTNMTNO; BETWEEN includes both ends
            ' of the date range.
            Using cmd As New OracleCommand("UPDATE URTZT SET DATA13 = 0, UPDDATE = :UPDDATE, PGMID = :PGMID" &
                                           " WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND TNMTNO = :TNMTNO" &
                                           " AND S_DATE BETWEEN :S_DATE_FROM AND :S_DATE_TO AND DKUBN = 0 AND DELDATE = 0", mcnnMate)
                With cmd.Parameters
                    .Add("UPDDATE", fncToday())
                    .Add("PGMID", mstrPGMID)
                    .Add("KAISYA", mintKaisya)
                    .Add("TENPO", mudtKey.intTENPO)
                    .Add("TNMTNO", mobjcommDB.Xml初期設定.Xml端末)
                    .Add("S_DATE_FROM", intS_DATE_From)
                    .Add("S_DATE_TO", intS_DATE_To)
                End With
                ' Returns True even when no rows matched.
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            subLog(ex)
            Return False
        End Try
    End Function

End Class
