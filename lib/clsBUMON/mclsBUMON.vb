' 部門マスタ (BUMON): one department by company and code, and the company's list.
Imports Oracle.DataAccess.Client

Public Class mclsBUMON

    Public Structure Data
        Dim mintKAISYA As Integer
        Dim mintCD As Integer
        Dim mstrNM As String
        Dim mintURITAX As Integer       '0:外税 1:内税 2:非課税
        Dim mintTAXNO As Integer        '消費税率マスタ CD
        Dim mintNKUBN1 As Integer       '値引不可
        Dim mintSIZEKUBN As Integer     'サイズ区分(その他名 MAIN)
        Dim mintIKUBN As Integer        '委託区分
        Dim mdecBUDUMIP As Decimal      '歩留率
        Dim mdecBUDUMIKIN As Decimal    '歩留額
        Dim mdecGENKARITU As Decimal    '原価率
    End Structure

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.mclsCommDB
    ''' <summary>
    ''' A one-element array: fnc部門_get reads its key from element 0 and writes the result back
    ''' there.
    ''' </summary>
    Public mudtBUMON(0) As Data

    ''' <summary>
    ''' The company used only by the list query; fnc部門_get uses the company stored in the record.
    ''' </summary>
    Public mintKaisya As Integer

    'mudtBUMON(0) の会社・CD の部門を読む(削除済もそのまま)。無ければ False
    Public Function fnc部門_get() As Boolean
        ' With on the array element writes straight into mudtBUMON(0); a copy of the structure
        ' would not carry the values back.
        With mudtBUMON(0)
            Using cmd As New OracleCommand("SELECT NM, URITAX, TAXNO, NKUBN1, SIZEKUBN, IKUBN, BUDUMIP, BUDUMIKIN, GENKARITU FROM BUMON WHERE KAISYA = :KAISYA AND CD = :CD", mcnnMate)
                cmd.Parameters.Add("KAISYA", .mintKAISYA)
                cmd.Parameters.Add("CD", .mintCD)
                Using rdr As OracleDataReader = cmd.ExecuteReader()
                    ' When no row matches, it returns False before any field is written.
                    If Not rdr.Read() Then Return False
                    .mstrNM = rdr("NM").ToString
                    .mintURITAX = CInt(rdr("URITAX"))
                    .mintTAXNO = CInt(rdr("TAXNO"))
                    .mintNKUBN1 = CInt(rdr("NKUBN1"))
                    .mintSIZEKUBN = CInt(rdr("SIZEKUBN"))
                    .mintIKUBN = CInt(rdr("IKUBN"))
                    .mdecBUDUMIP = CDec(rdr("BUDUMIP"))
                    .mdecBUDUMIKIN = CDec(rdr("BUDUMIKIN"))
                    .mdecGENKARITU = CDec(rdr("GENKARITU"))
                End Using
            End Using
        End With
        Return True
    End Function

    '会社の部門 CD・NM(削除済は除く)を dtb に入れ直す
    Public Function fncSQL_DataTable_Index_Get(ByVal dtb As DataTable) As Boolean
        ' The caller's table must already have two columns, code then name, because Rows.Add fills
        ' by position. Existing rows are cleared first.
        dtb.Rows.Clear()
        Using cmd As New OracleCommand("SELECT CD, NM FROM BUMON WHERE KAISYA = :KAISYA AND DELDATE = 0 ORDER BY CD", mcnnMate)
            cmd.Parameters.Add("KAISYA", mintKaisya)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    dtb.Rows.Add(CInt(rdr("CD")), rdr("NM").ToString)
                End While
            End Using
        End Using
        ' Returns True even when the company has no departments.
        Return True
    End Function

End Class
