''' <summary>
''' JANコード(EAN-13 / EAN-8)のチェックデジット。顧客ラベル(EAN-13: 先頭2桁が mintKYAKU_Label_CD、
''' 続く10桁が得意先コード)から得意先コードを取り出す。
''' </summary>
Public Class mClsＪＡＮ管理

    ''' <summary>
    ''' Held as a Long, so any leading zeros are lost and the length checks count only the digits of
    ''' the number as it stands.
    ''' </summary>
    Public mlngInJAN As Long
    Public mlngOutJAN As Long
    Public mintKYAKU_Label_CD As Integer

    ''' <summary>mlngInJAN のチェックデジットが正しければ True</summary>
    Public Function fncＪＡＮ_Chk() As Boolean
        Dim strJAN As String = mlngInJAN.ToString
        If strJAN.Length <> 13 AndAlso strJAN.Length <> 8 Then Return False
        ' The body is every digit but the last, and its computed check digit must equal that last
        ' digit.
        Return fncDigit(strJAN.Substring(0, strJAN.Length - 1)) = CInt(strJAN.Substring(strJAN.Length - 1))
    End Function

    ''' <summary>チェックデジットの無い12桁(7桁)の mlngInJAN に付けて mlngOutJAN へ</summary>
    Public Function fncＪＡＮ_Chk_Add() As Boolean
        Dim strJAN As String = mlngInJAN.ToString
        If strJAN.Length <> 12 AndAlso strJAN.Length <> 7 Then Return False
        ' Appends the digit as a new last place. For 1234567 the weighted sum is 60, the digit is
        ' 0, and the result is 12345670.
        mlngOutJAN = mlngInJAN * 10 + fncDigit(strJAN)
        Return True
    End Function

    ''' <summary>顧客ラベルの mlngInJAN から得意先コードを mlngOutJAN へ。ラベルでなければ False</summary>
    Public Function Fnc顧客ラベル処理() As Boolean
        Dim strJAN As String = mlngInJAN.ToString
        If Not fncＪＡＮ_Chk() OrElse strJAN.Length <> 13 OrElse CInt(strJAN.Substring(0, 2)) <> mintKYAKU_Label_CD Then Return False
        ' Takes the ten digits after the two-digit prefix and leaves the check digit out.
        mlngOutJAN = CLng(strJAN.Substring(2, 10))
        Return True
    End Function

    ''' <summary>モジュラス10 ウェイト3・1(右端から3)</summary>
    Private Shared Function fncDigit(ByVal strBody As String) As Integer
        Dim intSum As Integer = 0
        For i As Integer = 0 To strBody.Length - 1
            ' i counts from the rightmost body digit, which gets weight 3, then 1, then 3, and so
            ' on.
            intSum += CInt(strBody.Substring(strBody.Length - 1 - i, 1)) * If(i Mod 2 = 0, 3, 1)
        Next
        ' The outer Mod 10 turns a sum ending in 0 into digit 0 rather than 10.
        Return (10 - intSum Mod 10) Mod 10
    End Function

End Class
