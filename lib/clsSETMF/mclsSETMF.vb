' セット商品マスタ (SETMF): the component lines of one set product.
Imports Oracle.DataAccess.Client

Public Class mclsSETMF

    ''' <summary>
    ''' One component line, filled from the same-named SETMF columns by fncGetAll.
    ''' </summary>
    Public Structure Data
        Dim mlngJAN As Long
        Dim mintGYO As Integer
        Dim mdecKOSU As Decimal
        Dim mdecDKIN As Decimal
        Dim mdecDKINS As Decimal
        Dim mdecUKIN As Decimal
        Dim mdecUKINS As Decimal
    End Structure

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.mclsCommDB
    ''' <summary>
    ''' Slot 0 is unused, so after fncGetAll, UBound equals the row count.
    ''' </summary>
    Public mudtSETMF(0) As Data

    ''' <summary>
    ''' These three keys must be set before fncGetAll is called.
    ''' </summary>
    Public mintKaisya As Integer
    Public mintTenpo As Integer
    Public mlngCd As Long

    'mintKaisya・mintTenpo・mlngCd のセットの構成行を行順に mudtSETMF(1..n) に入れ、n を返す
    Public Function fncGetAll() As Integer
        Dim lst As New List(Of Data)
        Using cmd As New OracleCommand("SELECT JAN, GYO, KOSU, DKIN, DKINS, UKIN, UKINS FROM SETMF WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND CD = :CD AND DELDATE = 0 ORDER BY GYO", mcnnMate)
            cmd.Parameters.Add("KAISYA", mintKaisya)
            cmd.Parameters.Add("TENPO", mintTenpo)
            cmd.Parameters.Add("CD", mlngCd)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    ' CLng, CInt and CDec throw on a null column, which aborts the whole read.
                    lst.Add(New Data With {.mlngJAN = CLng(rdr("JAN")), .mintGYO = CInt(rdr("GYO")), .mdecKOSU = CDec(rdr("KOSU")),
                                           .mdecDKIN = CDec(rdr("DKIN")), .mdecDKINS = CDec(rdr("DKINS")),
                                           .mdecUKIN = CDec(rdr("UKIN")), .mdecUKINS = CDec(rdr("UKINS"))})
                End While
            End Using
        End Using
        ' Worked example: with 3 rows, ReDim gives indices 0 to 3 and CopyTo fills 1 to 3, leaving
        ' slot 0 as a default Data; with no rows, only slot 0 remains and 0 is returned.
        ReDim mudtSETMF(lst.Count)
        lst.CopyTo(mudtSETMF, 1)
        Return lst.Count
    End Function

End Class
