' Keeps module-wide lookup tables of code/name pairs and fills them for combo boxes. Each loader
' builds its table on first use, with a CD primary key and an NM column. It then sets the company
' code from gintIni会社 on a shared data object and asks that object to fill the table. If a
' ComboBox is passed, the loader binds it with NM as the display text. Some loaders also re-sort
' by name or hand the table to mobjDENP_Get. fncGetNM_MyTable maps a code back to its name through
' the primary key these loaders set up.
Option Strict Off
Option Explicit On

Module modH0501MF_Get

    ''' <summary>
    ''' Each table stays Nothing until its loader first runs. The loaders test for Nothing, so the
    ''' schema is built once and the same object is reused on later calls.
    ''' </summary>
    Public gdtbTENPO As DataTable
    Public gdtbSIIRE As DataTable
    Public gdtbTANTO As DataTable
    Public gdtbBUMON As DataTable
    Public gdtbKMF As DataTable
    Public gdtbKYAKUSOU As DataTable
    Public gdtbTENDER As DataTable
    Public gdtbCREDIT As DataTable
    Public gdtbKAISUU As DataTable
    Public gdtb売掛 As DataTable
    Public gdtb信販券 As DataTable
    Public gdtbデベ券 As DataTable
    Public gdtbTOKNM As DataTable
    Public gdtbCOLOR As DataTable
    Public gdtb季節 As DataTable
    ''' <summary>
    ''' fncGetNM_MyTable returns this when a code has no row. That keeps it apart from the empty
    ''' string returned when the table itself is Nothing.
    ''' </summary>
    Public Const C_NM_NG As String = "未登録"

    '2006 04 26 追加
    Public Sub subMF_Index_Get_Tenpo(Optional ByRef ctrl As ComboBox = Nothing)
        Dim ddcColumns(0) As DataColumn

        ' The primary key on CD must be set here, because Rows.Find in fncGetNM_MyTable works only
        ' through it.
        If gdtbTENPO Is Nothing Then
            gdtbTENPO = New DataTable()
            ddcColumns(0) = gdtbTENPO.Columns.Add("CD", GetType(Integer))
            gdtbTENPO.PrimaryKey = ddcColumns
            gdtbTENPO.Columns.Add("NM", GetType(String))
        End If

        With gobjTenpo
            ' The company code is assigned again before every fill, so a change to gintIni会社 takes
            ' effect on the next call.
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbTENPO)
        End With

        ' SubCboBox_Sort takes the table ByRef and swaps gdtbTENPO for a new, name-ordered table.
        ' It must run after the fill and before the handoff and binding below, so that both use
        ' the sorted object.
        If gintDispSort_03 = 1 Then
            SubCboBox_Sort(gdtbTENPO)
        End If

        ' mobjDENP_Get receives the same instance rather than a copy, so later changes through
        ' either reference are seen by both.
        mobjDENP_Get.gdtbTENPO = gdtbTENPO

        If Not ctrl Is Nothing Then
            With ctrl
                .DataSource = gdtbTENPO
                .DisplayMember = "NM"
            End With
        End If
    End Sub

    '2006 08 15 追加
    Public Sub subMF_Index_Get_Siire(Optional ByRef ctrl As ComboBox = Nothing)
        Dim ddcColumns(0) As DataColumn
        Dim objDataView As DataView
        Dim objRow As DataRowView

        If gdtbSIIRE Is Nothing Then
            gdtbSIIRE = New DataTable()
            ddcColumns(0) = gdtbSIIRE.Columns.Add("CD", GetType(Integer))
            gdtbSIIRE.PrimaryKey = ddcColumns
            gdtbSIIRE.Columns.Add("NM", GetType(String))
        End If

        With gobjSiire
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbSIIRE)
        End With

        ' Unlike the other loaders, this hands over a separate copy. Clone copies the columns and
        ' primary key but no rows, and each row is then imported through the default view. Later
        ' changes to gdtbSIIRE do not reach the copy.
        mobjDENP_Get.gdtbSIIRE = gdtbSIIRE.Clone

        objDataView = gdtbSIIRE.DefaultView

        For Each objRow In objDataView
            mobjDENP_Get.gdtbSIIRE.ImportRow(objRow.Row)
        Next

        If Not ctrl Is Nothing Then
            With ctrl
                .DataSource = gdtbSIIRE
                .DisplayMember = "NM"
            End With
        End If
    End Sub

    '2006 04 26 追加
    Public Sub subMF_Index_Get_Tanto(Optional ByRef ctrl As ComboBox = Nothing)
        Dim ddcColumns(0) As DataColumn

        If gdtbTANTO Is Nothing Then
            gdtbTANTO = New DataTable()
            ' The staff code key is Long here, while the other loaders use Integer.
            ddcColumns(0) = gdtbTANTO.Columns.Add("CD", GetType(Long))
            gdtbTANTO.PrimaryKey = ddcColumns
            gdtbTANTO.Columns.Add("NM", GetType(String))
        End If


        '2008 01 14 追加
        With gobjTanto
            .mintKAISYA = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbTANTO)
        End With

        If gintDispSort_14 = 1 Then
            SubCboBox_Sort(gdtbTANTO)
        End If

        mobjDENP_Get.gdtbTANTO = gdtbTANTO

        If Not ctrl Is Nothing Then
            With ctrl
                .DataSource = gdtbTANTO
                .DisplayMember = "NM"
            End With
        End If
    End Sub

    '2006 04 26 追加
    Public Sub subMF_Index_Get_Bumon(Optional ByRef ctrl As ComboBox = Nothing)
        Dim ddcColumns(0) As DataColumn

        If gdtbBUMON Is Nothing Then
            gdtbBUMON = New DataTable()
            ddcColumns(0) = gdtbBUMON.Columns.Add("CD", GetType(Integer))
            gdtbBUMON.PrimaryKey = ddcColumns
            gdtbBUMON.Columns.Add("NM", GetType(String))
        End If

        With gobjBumon
            .mintKaisya = gintIni会社
            .fncSQL_DataTable_Index_Get(gdtbBUMON)
        End With

        If gintDispSort_05 = 1 Then
            SubCboBox_Sort(gdtbBUMON)
        End If

        mobjDENP_Get.gdtbBUMON = gdtbBUMON

        If Not ctrl Is Nothing Then
            With ctrl
                .DataSource = gdtbBUMON
                .DisplayMember = "NM"
            End With
        End If
    End Sub

    ''' <summary>
    ''' ?? 2014.04.10 科目一覧を取得し、画面にコンボボックスを設定する
    ''' </summary>
    Public Sub subMF_Index_Get_Kmf(Optional ByRef ctrl As ComboBox = Nothing)
        Dim ddcColumns(0) As DataColumn
        Dim strSQL As String = ""

        ' NVL turns null values into 0 or a space, so every row has a CCD key. The company number
        ' is concatenated directly into the SQL text.
        strSQL = strSQL & " SELECT NVL(CCD, 0) AS CCD, NVL(NM, ' '), NVL(CD, 0) AS CD "
        strSQL = strSQL & " FROM KMF WHERE KAISYA = " & gintIni会社.ToString
        strSQL = strSQL & " ORDER BY CCD "

        ' gdtbKMF points at the table exposed by gobjKmf. The columns added below become that
        ' table's schema, with CCD as the primary key rather than CD.
        gdtbKMF = gobjKmf.mDBTable

        '科目マスターから科目一覧を取得
        ddcColumns(0) = gdtbKMF.Columns.Add("CCD", GetType(Long))
        gdtbKMF.PrimaryKey = ddcColumns
        gdtbKMF.Columns.Add("NM", GetType(String))
        gdtbKMF.Columns.Add("CD", GetType(Long))

        ' The query fills gobjKmf's table. The combo box below binds to gobjKmf.mDBTable rather
        ' than gdtbKMF.
        gobjKmf.fncSQL_DataTable_EXEC(strSQL)

        If Not ctrl Is Nothing Then
            With ctrl
                .DataSource = gobjKmf.mDBTable
                .DisplayMember = "NM"
            End With
        End If
    End Sub

    '2009 06 11 追加
    Public Sub subMF_Index_Get_Kyakusou(Optional ByRef ctrl As ComboBox = Nothing)

        Dim ddcColumns(0) As DataColumn
        ' These keys are passed to fncMainDBTable with a sub-key range from 1 to 0. The Tender,
        ' Credit and 支払回数 loaders repeat this pattern and differ only in the main key (7, 1 and
        ' 22).
        Const cintMainKey As Integer = 20
        Const clngSubKey_From As Long = 1
        Const clngSubKey_To As Long = 0


        If gdtbKYAKUSOU Is Nothing Then
            gdtbKYAKUSOU = New DataTable()
            ddcColumns(0) = gdtbKYAKUSOU.Columns.Add("CD", GetType(Integer))
            gdtbKYAKUSOU.PrimaryKey = ddcColumns
            gdtbKYAKUSOU.Columns.Add("NM", GetType(String))
        End If

        With gobjSName
            .mintKaisya = gintIni会社
            .fncMainDBTable(gdtbKYAKUSOU, cintMainKey, clngSubKey_From, clngSubKey_To)
        End With

        If Not ctrl Is Nothing Then
            With ctrl
                .DataSource = gdtbKYAKUSOU
                .DisplayMember = "NM"
            End With
        End If

    End Sub

    '2009 06 11 追加
    Public Sub subMF_Index_Get_Tender(Optional ByRef ctrl As ComboBox = Nothing)

        Dim ddcColumns(0) As DataColumn
        Const cintMainKey As Integer = 7
        Const clngSubKey_From As Long = 1
        Const clngSubKey_To As Long = 0


        If gdtbTENDER Is Nothing Then
            gdtbTENDER = New DataTable()
            ddcColumns(0) = gdtbTENDER.Columns.Add("CD", GetType(Integer))
            gdtbTENDER.PrimaryKey = ddcColumns
            gdtbTENDER.Columns.Add("NM", GetType(String))
        End If

        With gobjSName
            .mintKaisya = gintIni会社
            .fncMainDBTable(gdtbTENDER, cintMainKey, clngSubKey_From, clngSubKey_To)
        End With

        If Not ctrl Is Nothing Then
            With ctrl
                .DataSource = gdtbTENDER
                .DisplayMember = "NM"
            End With
        End If

    End Sub

    '2009 06 11 追加
    Public Sub subMF_Index_Get_Credit(Optional ByRef ctrl As ComboBox = Nothing)

        Dim ddcColumns(0) As DataColumn
        Const cintMainKey As Integer = 1
        Const clngSubKey_From As Long = 1
        Const clngSubKey_To As Long = 0


        If gdtbCREDIT Is Nothing Then
            gdtbCREDIT = New DataTable()
            ddcColumns(0) = gdtbCREDIT.Columns.Add("CD", GetType(Integer))
            gdtbCREDIT.PrimaryKey = ddcColumns
            gdtbCREDIT.Columns.Add("NM", GetType(String))
        End If

        With gobjSName
            .mintKaisya = gintIni会社
            .fncMainDBTable(gdtbCREDIT, cintMainKey, clngSubKey_From, clngSubKey_To)
        End With

        If Not ctrl Is Nothing Then
            With ctrl
                .DataSource = gdtbCREDIT
                .DisplayMember = "NM"
            End With
        End If

    End Sub
    '2016 03 07 ｶｰﾄﾞ払い回数 追加
    Public Sub subMF_Index_Get_支払回数(Optional ByRef ctrl As ComboBox = Nothing)

        Dim ddcColumns(0) As DataColumn
        Const cintMainKey As Integer = 22
        Const clngSubKey_From As Long = 1
        Const clngSubKey_To As Long = 0


        If gdtbKAISUU Is Nothing Then
            gdtbKAISUU = New DataTable()
            ddcColumns(0) = gdtbKAISUU.Columns.Add("CD", GetType(Integer))
            gdtbKAISUU.PrimaryKey = ddcColumns
            gdtbKAISUU.Columns.Add("NM", GetType(String))
        End If

        With gobjSName
            .mintKaisya = gintIni会社
            .fncMainDBTable(gdtbKAISUU, cintMainKey, clngSubKey_From, clngSubKey_To)
        End With

        If Not ctrl Is Nothing Then
            With ctrl
                .DataSource = gdtbKAISUU
                .DisplayMember = "NM"
            End With
        End If

    End Sub

    '2009 06 10 追加=> Modified 2006 06 26
    Public Sub subMF_Index_Get_その他名(ByRef dtb As DataTable, ByVal intMainKey As Integer, Optional ByRef ctrl As ComboBox = Nothing)

        Dim ddcColumns(0) As DataColumn
        Const clngSubKey_From As Long = 1
        ' The sub-key upper bound defaults to 99, and main key 8 uses 0 instead. For example,
        ' intMainKey 8 gives the range 1 to 0, the same as the dedicated loaders, while intMainKey
        ' 15 gives 1 to 99.
        Dim lngSubKey_To As Long = 99


        If intMainKey = 8 Then
            lngSubKey_To = 0
        End If

        ' dtb is ByRef, so when a caller passes a variable holding Nothing, the table created here
        ' is written back to that variable.
        If dtb Is Nothing Then
            dtb = New DataTable()
            ddcColumns(0) = dtb.Columns.Add("CD", GetType(Integer))
            dtb.PrimaryKey = ddcColumns
            dtb.Columns.Add("NM", GetType(String))
        End If

        With gobjSName
            .mintKaisya = gintIni会社
            .fncMainDBTable(dtb, intMainKey, clngSubKey_From, lngSubKey_To)
        End With

        If Not ctrl Is Nothing Then
            With ctrl
                .DataSource = dtb
                .DisplayMember = "NM"
            End With
        End If

    End Sub

    '2006 04 26 追加
    '2016.07.08:コード修正
    Public Function fncGetNM_MyTable(ByVal dtb As DataTable, ByVal objCD As Object) As String
        Dim objRow As DataRow
        ' There are three outcomes: a Nothing table gives "", a missing code gives C_NM_NG, and a
        ' match gives its NM text. For example, a table with the row CD=5, NM="A" returns "A" for
        ' 5 and 未登録 for 9.
        fncGetNM_MyTable = C_NM_NG
        Dim objKey(0) As Object

        If dtb Is Nothing Then
            fncGetNM_MyTable = ""
            Exit Function
        End If

        objKey(0) = objCD
        ' Rows.Find looks up by the table's primary key and throws if the table has none. The
        ' tables built in this module have single-column keys, so a one-element key array is
        ' enough.
        objRow = dtb.Rows.Find(objKey)
        If Not objRow Is Nothing Then
            fncGetNM_MyTable = objRow("NM").ToString
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the table in NM order. The caller's variable is replaced with the new object rather
    ''' than reordered in place.
    ''' </summary>
    Private Sub SubCboBox_Sort(ByRef dtbtable As DataTable)
        Dim strSortNew As String
        Dim objDataView As DataView
        Dim objRow As DataRowView
        Dim dtbNEW As DataTable

        strSortNew = " NM "
        objDataView = dtbtable.DefaultView
        ' Clone copies the columns and primary key but no rows, so the rows imported below are the
        ' only rows in the new table.
        dtbNEW = dtbtable.Clone

        ' Sorting the original's default view by NM (ascending) fixes the order in which the loop
        ' imports the rows.
        objDataView.Sort = strSortNew
        For Each objRow In objDataView
            dtbNEW.ImportRow(objRow.Row)
        Next
        ' The original object is emptied. Anything still holding it, such as a control bound
        ' earlier, sees no rows.
        dtbtable.Clear()
        ' Because the parameter is ByRef, the caller's variable now refers to the new table. Its
        ' rows were inserted in NM order, although its own default view has no sort set.
        dtbtable = dtbNEW
    End Sub
End Module
