' 担当者マスタ (TANTO): staff check and the company's staff list.
Imports Oracle.DataAccess.Client

Public Class mclsTANTO

    Public mcnnMate As OracleConnection
    Public mobjcommDB As clsCommDB.mclsCommDB

    Public mintKAISYA As Integer
    Public mlngCD As Long
    Public mstrTANTO_Name As String = ""
    ''' <summary>
    ''' PASSWD is converted with CInt, so a null or non-numeric value throws instead of returning
    ''' False.
    ''' </summary>
    Public mintPassWord As Integer
    Public mintLevel As Integer

    'mintKAISYA・mlngCD の担当者(削除済は除く)の名前・パスワード・レベル。無ければ False
    Public Function fncTANTO_Check() As Boolean
        ' A deleted staff member matches nothing and is reported exactly like an unknown code.
        Using cmd As New OracleCommand("SELECT NM, PASSWD, TLEVEL FROM TANTO WHERE KAISYA = :KAISYA AND CD = :CD AND DELDATE = 0", mcnnMate)
            cmd.Parameters.Add("KAISYA", mintKAISYA)
            cmd.Parameters.Add("CD", mlngCD)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                ' Unlike mclsSNAME.fncSname_Check, a miss does not reset the name, password or
                ' level.
                If Not rdr.Read() Then Return False
                mstrTANTO_Name = rdr("NM").ToString
                mintPassWord = CInt(rdr("PASSWD"))
                mintLevel = CInt(rdr("TLEVEL"))
            End Using
        End Using
        Return True
    End Function

    '会社の担当者 CD・NM を dtb に入れ直す
    Public Function fncSQL_DataTable_Index_Get(ByVal dtb As DataTable) As Boolean
        dtb.Rows.Clear()
        Using cmd As New OracleCommand("SELECT CD, NM FROM TANTO WHERE KAISYA = :KAISYA AND DELDATE = 0 ORDER BY CD", mcnnMate)
            cmd.Parameters.Add("KAISYA", mintKAISYA)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    ' The code is stored as a Long here, so dtb's first column must accept a Long.
                    dtb.Rows.Add(CLng(rdr("CD")), rdr("NM").ToString)
                End While
            End Using
        End Using
        Return True
    End Function

End Class
