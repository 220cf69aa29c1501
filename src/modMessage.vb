' Holds the shared notice texts for an unregistered staff member, store, product, department or
' customer segment, plus a department-handling label. They are public fields rather than
' constants, so code anywhere in the assembly can read or replace them.
Option Explicit On

'============================================================================
'   クラス名    : modMessage
'   変更履歴    :
'    2007.04.01 : 新規作成
'============================================================================
Friend Module modMessage
    'お知らせメッセージ -----------------------------------------------------------
    Public gstrMsg担当者未登録 As String = "担当者 未登録"        '2010.12.27
    Public gstrMsg店舗未登録 As String = "店舗 未登録"        '2010.12.27
    Public gstrMsg商品未登録 As String = "商品 未登録"          '2010.12.27
    Public gstrMsg部門未登録 As String = "部門 未登録"      'H26.04.23
    Public gstrMsg部門扱い As String = "部門扱い"      'H26.04.23
    Public gstrMsg客層未登録 As String = "客層 未登録"      'H26.04.23
End Module
