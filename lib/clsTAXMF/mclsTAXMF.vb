' 消費税率マスタ (TAXMF): the rates of one tax number; RITU1 before ZDATE, RITU2 from ZDATE on.
Imports Oracle.DataAccess.Client

Public Class mclsTAXMF

    Public Structure Data
        Dim mintKAISYA As Integer
        Dim mintCD As Integer
        Dim mdecRITU1 As Decimal
        Dim mdecRITU2 As Decimal
        Dim mintZDATE As Integer
    End Structure

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.mclsCommDB
    ''' <summary>
    ''' Only slot 0 is used, and it is overwritten only after a successful fncTAXMF_Check.
    ''' </summary>
    Public mudtTAXMF(0) As Data

    Public mintKAISYA As Integer
    Public mintCD As Integer
    Public mdecRITU1 As Decimal
    Public mdecRITU2 As Decimal
    Public mintZDATE As Integer

    'mintKAISYA・mintCD の税率を mdecRITU1・mdecRITU2・mintZDATE (と mudtTAXMF(0))に。無ければ False
    Public Function fncTAXMF_Check() As Boolean
        Using cmd As New OracleCommand("SELECT RITU1, RITU2, ZDATE FROM TAXMF WHERE KAISYA = :KAISYA AND CD = :CD", mcnnMate)
            cmd.Parameters.Add("KAISYA", mintKAISYA)
            cmd.Parameters.Add("CD", mintCD)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                ' On a miss, neither the public fields nor mudtTAXMF(0) change.
                If Not rdr.Read() Then Return False
                mdecRITU1 = CDec(rdr("RITU1"))
                mdecRITU2 = CDec(rdr("RITU2"))
                mintZDATE = CInt(rdr("ZDATE"))
            End Using
        End Using
        ' The copy is built from the public fields after the reader closes, so both views hold the
        ' same rate, cut-over date and key.
        mudtTAXMF(0) = New Data With {.mintKAISYA = mintKAISYA, .mintCD = mintCD, .mdecRITU1 = mdecRITU1, .mdecRITU2 = mdecRITU2, .mintZDATE = mintZDATE}
        Return True
    End Function

End Class
