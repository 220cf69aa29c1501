' 共通DBクラス: start settings (INI\CommDB.xml), the shared connection, system date, sequences and the log.
Imports System.IO
Imports System.Xml.Serialization
Imports Oracle.DataAccess.Client

''' <summary>
''' Each public field is serialized as a child element of the same name; an element missing from the
''' file leaves its field at the initial value.
''' </summary>
<XmlRoot("初期設定")>
Public Class cls初期設定
    Public Xml会社 As Integer
    Public Xml店舗 As Integer
    Public Xml名称 As String = ""
    Public Xml端末 As Integer
    Public Xml端末名称 As String = ""
    Public Xml担当者 As Long
    Public Xml複数起動 As Integer
    Public Xmlオラクル As String = ""
    Public XmlCSV_READ_PATH As String = ""
    Public XmlCSV_READ_PATHLast As String = ""
    Public XmlCSV_READ_Last As Integer
    Public XmlCSV_WRITE_PATH As String = ""
    Public XmlCSV_WRITE_PATHLast As String = ""
    Public XmlCSV_WRITE_Last As Integer
    Public XmlEXCEL_PATH As String = ""
    Public XmlPDF_PATH As String = ""
    Public XmlLOG_PATH As String = ""
    Public XmlLOG As String = ""
    Public Xml端末Level As Integer
    Public Xml担当Level As Integer
    Public XmlメンテMode As Integer
    Public Xml実行チェック As Boolean
    Public XmlSuperPassWord As Integer
    Public XmlPrintNo As Integer
    Public Xml検索 As Integer
    Public Xml処理店舗 As Integer
    Public Xml週開始曜日 As Integer
    Public Xmlプリンター As String = ""
    Public Xml合計検証 As Integer
    Public Xml複数実行 As Integer
    Public Xml履歴実行 As Integer
    Public XmlMATE As Integer
    Public Xml発仕分配 As Integer
    Public Xml伝票変更Pass As Integer
    Public Xml伝票削除Pass As Integer
    Public Xml下代表示 As Integer
End Class

Public Class mclsCommDB

    ''' <summary>
    ''' Base folder for the settings file and for relative log paths; set it before calling pfc共通開始.
    ''' </summary>
    Public mstrPATH As String = ""
    Public mstrPGMID As String = ""
    Public gintSYS_TYPE As Integer = 0
    Public Xml初期設定 As New cls初期設定
    ''' <summary>
    ''' One connection shared with the other classes through this object; pfcDBOpen opens it.
    ''' </summary>
    Public mcnnMate As New OracleConnection()

    Public mintSYSDATE As Integer
    Public mintSYSDATE_Time As Integer
    Public mintUritzSEQ_999 As Integer
    Public mintLabelSEQ_999 As Integer
    Public mintPrintSEQ_999 As Integer

    Private Function fncXmlFile() As String
        ' Resolves to INI\CommDB.xml under mstrPATH.
        Return Path.Combine(mstrPATH, "INI", "CommDB.xml")
    End Function

    '共通開始: 初期設定の読込
    Public Function pfc共通開始(ByVal objArg As Object) As Boolean
        Try
            Using sr As New StreamReader(fncXmlFile())
                ' Xml初期設定 is replaced only after a successful read; a missing file or bad XML
                ' returns False and keeps the previous object.
                Xml初期設定 = CType(New XmlSerializer(GetType(cls初期設定)).Deserialize(sr), cls初期設定)
            End Using
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    '共通終了: 初期設定の書込
    Public Sub psb共通終了()
        ' Overwrites the file in UTF-8; a write failure is not caught here.
        Using sw As New StreamWriter(fncXmlFile(), False, System.Text.Encoding.UTF8)
            Dim xsn As New XmlSerializerNamespaces()
            ' Mapping the empty prefix leaves the xsi and xsd namespace declarations out of the
            ' written file.
            xsn.Add("", "")
            Call New XmlSerializer(GetType(cls初期設定)).Serialize(sw, Xml初期設定, xsn)
        End Using
    End Sub

    Public Function pfcDBOpen() As Boolean
        Try
            ' Needs the settings loaded first, since the connection string comes from them.
            mcnnMate.ConnectionString = Xml初期設定.Xmlオラクル
            mcnnMate.Open()
            Return True
        Catch ex As Exception
            psbログ出力("DB接続エラー : " & ex.Message)
            Return False
        End Try
    End Function

    Public Function pfcGetSysdate() As Boolean
        ' Uses the database server's clock. CInt drops leading zeros, so 093005 is stored as
        ' 93005.
        Using cmd As New OracleCommand("SELECT TO_CHAR(SYSDATE, 'YYYYMMDD') AS D, TO_CHAR(SYSDATE, 'HH24MISS') AS T FROM DUAL", mcnnMate)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                If Not rdr.Read() Then Return False
                mintSYSDATE = CInt(rdr("D"))
                mintSYSDATE_Time = CInt(rdr("T"))
            End Using
        End Using
        Return True
    End Function

    Private Function fncNextVal(ByVal strSEQ As String) As Integer
        ' The sequence names are the fixed literals passed by the three methods below.
        Using cmd As New OracleCommand("SELECT " & strSEQ & ".NEXTVAL FROM DUAL", mcnnMate)
            Return CInt(cmd.ExecuteScalar())
        End Using
    End Function

    '売上伝票番号
    Public Function pfcGetUriitzSEQ_999() As Boolean
        ' Always returns True; a database error surfaces as an exception.
        mintUritzSEQ_999 = fncNextVal("URITZ_SEQ")
        Return True
    End Function

    'ラベル(インストアJAN)番号
    Public Function pfcGetLabelSEQ_999() As Boolean
        mintLabelSEQ_999 = fncNextVal("LABEL_SEQ")
        Return True
    End Function

    '文書管理(印刷)連番
    Public Function pfcGetRrinrSEQ_999() As Boolean
        mintPrintSEQ_999 = fncNextVal("PRINT_SEQ")
        Return True
    End Function

    Public Sub psbログ出力(ByVal strText As String)
        Dim strDir As String = Xml初期設定.XmlLOG_PATH
        ' A relative or empty log path is resolved under mstrPATH.
        If Not Path.IsPathRooted(strDir) Then strDir = Path.Combine(mstrPATH, strDir)
        Try
            Directory.CreateDirectory(strDir)
            ' Writes one file per day, named by yyyyMMdd, with each line holding time, program id
            ' and text separated by commas. Any write error is dropped, so logging never throws.
            File.AppendAllText(Path.Combine(strDir, Format(Now, "yyyyMMdd") & ".log"),
                               Format(Now, "yyyy/MM/dd HH:mm:ss") & "," & mstrPGMID & "," & strText & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

End Class
