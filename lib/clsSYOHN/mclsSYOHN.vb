' 商品マスタ (SYOHN): one product by company, store and JAN. With mintSyohnTenpoLock = 1 every
' store reads the store 0 products.
Imports Oracle.DataAccess.Client

Public Class mclsSYOHN

    Public Structure Data
        Dim mintKAISYA As Integer
        Dim mintTENPO As Integer
        Dim mlngCD As Long
        Dim mstrNM As String
        Dim mintBUMON As Integer
        Dim mintSIIRE As Integer
        Dim mintMAKER As Integer
        Dim mstrHINBAN As String
        Dim mintCOLONO As Integer
        Dim mstrCOLOR As String
        Dim mintSIZENO As Integer
        Dim mstrSSIZE As String
        Dim mintKISETU As Integer
        Dim mintCLASS As Integer
        Dim mintKIKAKCD1 As Integer
        Dim mintKIKAKCD2 As Integer
        Dim mintKIKAKCD3 As Integer
        Dim mintKIKAKCD4 As Integer
        Dim mintKIKAKCD5 As Integer
        Dim mintKIKAKCD6 As Integer
        Dim mintHINKUBN1 As Integer
        Dim mintHINKUBN2 As Integer
        Dim mintGENKA As Integer
        Dim mintPRES As Integer
        Dim mintURITAX As Integer       '0:外税 1:内税 2:非課税 9:部門に従う
        Dim mintSIRTAX As Integer
        Dim mintNKUBN1 As Integer
        Dim mintITAK As Integer
        Dim mintSETKUB As Integer       '1:セット商品
        Dim mintBUDUMI_FLG As Integer
        Dim mdecBUDUMI_P As Decimal
        Dim mdecBUDUMI_PKIN As Decimal
        Dim mdecBUDUMI_KIN As Decimal
        Dim mdecSDKIN As Decimal
        Dim mdecSDKINS As Decimal
        Dim mdecDKIN As Decimal
        Dim mdecDKINS As Decimal
        Dim mdecUKIN As Decimal
        Dim mdecUKINS As Decimal
        Dim mintDELDATE As Integer
    End Structure

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.mclsCommDB
    Public mudtSYOHN(0) As Data

    ''' <summary>
    ''' Worked example: with lock 1 and mintTenpo 5, fncCmd binds TENPO 0; any other value binds the
    ''' requested store.
    ''' </summary>
    Public mintSyohnTenpoLock As Integer
    Public mintKaisya As Integer
    Public mintTenpo As Integer
    Public mlngCd As Long

    ''' <summary>
    ''' strCols is pasted into the SELECT list unparameterised; this class passes only "*" and "CD".
    ''' </summary>
    Private Function fncCmd(ByVal strCols As String, ByVal intKaisya As Integer, ByVal intTenpo As Integer, ByVal lngCD As Long) As OracleCommand
        Dim cmd As New OracleCommand("SELECT " & strCols & " FROM SYOHN WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND CD = :CD", mcnnMate)
        cmd.Parameters.Add("KAISYA", intKaisya)
        cmd.Parameters.Add("TENPO", If(mintSyohnTenpoLock = 1, 0, intTenpo))
        cmd.Parameters.Add("CD", lngCD)
        Return cmd
    End Function

    ''' <summary>
    ''' Resets slot 0 to a default Data, clearing the key as well as the read fields, so the key
    ''' must be set again afterwards.
    ''' </summary>
    Public Sub sub商品_Clear_All()
        ReDim mudtSYOHN(0)
    End Sub

    'mudtSYOHN(0) の会社・店舗・JAN の商品を読む(削除済もそのまま)。無ければ False
    Public Function fnc商品_get() As Boolean
        ' The key comes from mudtSYOHN(0), and the row is written back into that element in place.
        With mudtSYOHN(0)
            Using cmd As OracleCommand = fncCmd("*", .mintKAISYA, .mintTENPO, .mlngCD)
                Using rdr As OracleDataReader = cmd.ExecuteReader()
                    ' On a miss, the fields keep their previous values.
                    If Not rdr.Read() Then Return False
                    ' Text columns go through ToString, so a null becomes ""; the numeric columns
                    ' below use CInt and CDec, which throw on a null and are not caught here.
                    .mstrNM = rdr("NM").ToString
                    .mintBUMON = CInt(rdr("BUMON"))
                    .mintSIIRE = CInt(rdr("SIIRE"))
                    .mintMAKER = CInt(rdr("MAKER"))
                    .mstrHINBAN = rdr("HINBAN").ToString
                    .mintCOLONO = CInt(rdr("COLONO"))
                    .mstrCOLOR = rdr("COLOR").ToString
                    .mintSIZENO = CInt(rdr("SIZENO"))
                    .mstrSSIZE = rdr("SSIZE").ToString
                    .mintKISETU = CInt(rdr("KISETU"))
                    .mintCLASS = CInt(rdr("CLASS"))
                    .mintKIKAKCD1 = CInt(rdr("KIKAKCD1"))
                    .mintKIKAKCD2 = CInt(rdr("KIKAKCD2"))
                    .mintKIKAKCD3 = CInt(rdr("KIKAKCD3"))
                    .mintKIKAKCD4 = CInt(rdr("KIKAKCD4"))
                    .mintKIKAKCD5 = CInt(rdr("KIKAKCD5"))
                    .mintKIKAKCD6 = CInt(rdr("KIKAKCD6"))
                    .mintHINKUBN1 = CInt(rdr("HINKUBN1"))
                    .mintHINKUBN2 = CInt(rdr("HINKUBN2"))
                    .mintGENKA = CInt(rdr("GENKA"))
                    .mintPRES = CInt(rdr("PRES"))
                    .mintURITAX = CInt(rdr("URITAX"))
                    .mintSIRTAX = CInt(rdr("SIRTAX"))
                    .mintNKUBN1 = CInt(rdr("NKUBN1"))
                    .mintITAK = CInt(rdr("ITAK"))
                    .mintSETKUB = CInt(rdr("SETKUB"))
                    .mintBUDUMI_FLG = CInt(rdr("BUDUMI_FLG"))
                    .mdecBUDUMI_P = CDec(rdr("BUDUMI_P"))
                    .mdecBUDUMI_PKIN = CDec(rdr("BUDUMI_PKIN"))
                    .mdecBUDUMI_KIN = CDec(rdr("BUDUMI_KIN"))
                    .mdecSDKIN = CDec(rdr("SDKIN"))
                    .mdecSDKINS = CDec(rdr("SDKINS"))
                    .mdecDKIN = CDec(rdr("DKIN"))
                    .mdecDKINS = CDec(rdr("DKINS"))
                    .mdecUKIN = CDec(rdr("UKIN"))
                    .mdecUKINS = CDec(rdr("UKINS"))
                    ' Other queries in this library treat DELDATE 0 as a live row, so a caller can
                    ' test this field to spot a deleted product.
                    .mintDELDATE = CInt(rdr("DELDATE"))
                End Using
            End Using
        End With
        Return True
    End Function

    'mintKaisya・mintTenpo・mlngCd の商品が(削除済も含めて)あれば True
    Public Function fncSyohn_Check() As Boolean
        Using cmd As OracleCommand = fncCmd("CD", mintKaisya, mintTenpo, mlngCd)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                ' Returning inside the Using blocks still disposes the reader and the command.
                Return rdr.Read()
            End Using
        End Using
    End Function

End Class
