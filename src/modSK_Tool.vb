''' <summary>
''' Looks up codes and names through shared global objects: it issues the next JAN code from a
''' sequence, tells whether a product code exists in a store, and fetches size and item-category
''' names through gobjSName. Each function sets key fields on a global object, including the company
''' from gintIni会社, calls its check method and reads its result fields, so the values from the last
''' call stay on those objects.
''' </summary>
Friend Module modSK_Tool
    '''*******************************************************************************
    '''* 　　機能　：
    '''*******************************************************************************
    Public Function fncGetNewJAN() As Long
        ' The result stays 0 when fncＪＡＮ_Chk_Add returns False.
        fncGetNewJAN = 0
        '次のJANコード
        gobjCommDB.pfcGetLabelSEQ_999()
        ' The number read from mintLabelSEQ_999 after pfcGetLabelSEQ_999 is added to a fixed
        ' 12-digit base, so sequence 57 gives 210000000057, and fncＪＡＮ_Chk_Add turns that into the
        ' returned mlngOutJAN.
        gobj共通JAN.mlngInJAN = 210000000000 + gobjCommDB.mintLabelSEQ_999
        If gobj共通JAN.fncＪＡＮ_Chk_Add Then
            fncGetNewJAN = gobj共通JAN.mlngOutJAN
        End If
    End Function

    '''*******************************************************************************
    '''* 機能　：商品コードの存在チェック
    '''*******************************************************************************
    Public Function fncGetJAN_Flag(intTenpo As Integer, lngJAN As Long) As Integer
        gobjSYOHN.mintKaisya = gintIni会社
        gobjSYOHN.mintTenpo = intTenpo
        gobjSYOHN.mlngCd = lngJAN
        ' Returns 1 when the check succeeds for this company, store and code, otherwise 2; no
        ' other value is produced.
        If gobjSYOHN.fncSyohn_Check() Then
            fncGetJAN_Flag = 1  '再取り込み
        Else
            fncGetJAN_Flag = 2    '初回取り込み
        End If
    End Function

    '''********************************************************************************
    ''' <summary>サイズ名称の取得を行う
    ''' </summary>
    ''' <param name="intSIZEKUBN"></param>
    ''' <param name="intSIZENO"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    '''********************************************************************************
    Public Function fncGetSIZE_NM(intSIZEKUBN As Integer, intSIZENO As Integer, Optional intBUMON As Integer = 0) As String
        ' Size names are cut by fncTrimByteSize to 10 Shift_JIS bytes, which is five full-width
        ' characters.
        Dim intDefaultSize As Integer = 10
        Dim intSIZEKUBN_Use As Integer = intSIZEKUBN

        ' A positive department replaces intSIZEKUBN with that department's size category; if the
        ' department lookup fails, an empty string is returned without reading gobjSName.
        If 0 < intBUMON Then
            gobjBumon.mudtBUMON = New clsBUMON.mclsBUMON.Data(0) {}

            gobjBumon.mudtBUMON(0).mintKAISYA = gintIni会社
            gobjBumon.mudtBUMON(0).mintCD = intBUMON

            If gobjBumon.fnc部門_get() Then
                intSIZEKUBN_Use = gobjBumon.mudtBUMON(0).mintSIZEKUBN
            Else
                Return ""
            End If
        End If

        With gobjSName
            .mintKaisya = gintIni会社
            .mintMain = intSIZEKUBN_Use
            .mlngSub = intSIZENO
        End With
        If gobjSName.fncSname_Check() Then
            Return fncTrimByteSize(gobjSName.mstrSname_Name, intDefaultSize)
        Else
            Return ""
        End If

    End Function

    '''********************************************************************************
    ''' <summary>部門名称の取得を行う -> 品名又は商品名で追加</summary>
    ''' <param name="intBUMON"></param>
    ''' <param name="intKIKAKMEISAI"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    '''********************************************************************************
    Public Function fncGetBumonNMForTag(intBUMON As Integer, intKIKAKMEISAI As Integer) As String
        '2015.03.06 廃番・従来部門対応
        Return ""

    End Function

    '''********************************************************************************
    ''' <summary>品番区分名称の取得を行う</summary>
    ''' <param name="intHINKUBN1"></param>
    ''' <param name="intHINKUBN2"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    '''********************************************************************************
    Public Function fncGet品番区分名称(intHINKUBN1 As Integer, intHINKUBN2 As Integer) As String
        With gobjSName
            .mintKaisya = gintIni会社
            .mintMain = intHINKUBN1
            .mlngSub = intHINKUBN2
        End With

        ' The check result is not tested here, so mstrSname_Name is returned as the check leaves
        ' it and without byte trimming, unlike fncGetSIZE_NM, which returns an empty string on
        ' failure.
        gobjSName.fncSname_Check()
        Return gobjSName.mstrSname_Name

    End Function

End Module
