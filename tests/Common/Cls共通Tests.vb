Imports Xunit
Imports cls共通

Public Class Cls共通Tests

    ''' <summary>
    ''' Type 0 cuts the fraction (1.25 → 1.2). Type 1 rounds half away from zero (−1.25 → −1.3).
    ''' Type 2 rounds up (1.21 → 1.3). Digits −1 works on the tens (1234.5 → 1230).
    ''' </summary>
    <Theory>
    <InlineData(1.25, 1, 0, 1.2)>
    <InlineData(1.25, 1, 1, 1.3)>
    <InlineData(1.21, 1, 2, 1.3)>
    <InlineData(-1.25, 1, 1, -1.3)>
    <InlineData(1234.5, -1, 0, 1230)>
    Public Sub RoundingByTypeAndDigits(value As Decimal, digits As Integer, type As Integer, expected As Decimal)
        Dim obj As New mcls4Out5in With {.mdecInData = value, .mintInKETA = digits, .mintInType = type, .mintInHandanKeta = 1}
        obj.sub4Out5In()
        Assert.Equal(expected, obj.mdecOutData)
    End Sub

    ''' <summary>
    ''' Type 0 cuts both taxes to 98 (1234 + 98 = 1332, 1333 − 98 = 1235). Type 1 rounds both to 99
    ''' (1333, 1234). Type 2 gives 99 and 97 (1330, 1203).
    ''' </summary>
    <Theory>
    <InlineData(0, 1234, 1332, 1333, 1235)>
    <InlineData(1, 1234, 1333, 1333, 1234)>
    <InlineData(2, 1231, 1330, 1300, 1203)>
    Public Sub TaxInAndOutFollowTheRoundingType(type As Integer, taxOut As Decimal, expectedIn As Decimal, taxIn As Decimal, expectedOut As Decimal)
        ' 8%: 1234 * 0.08 = 98.72 ; 1333 * 8 / 108 = 98.74 ; type 2 rounds up 1231 * 0.08 = 98.48
        ' and 1300 * 8 / 108 = 96.30, where rounding off would give 98 and 96.
        Dim obj As New mclsTAX With {.mintTAX = 8, .mintInType = type, .mintInKeta = 0, .mintInHandanKeta = 1, .mdecTAXOutData = taxOut}
        obj.subTAXIN()
        Assert.Equal(expectedIn, obj.mdecTAXInData)
        obj.mdecTAXInData = taxIn
        obj.subTAXOut()
        Assert.Equal(expectedOut, obj.mdecTAXOutData)
    End Sub

    <Fact>
    Public Sub CheckDigitGoodBadAndAdded()
        Dim jan As New mClsＪＡＮ管理
        ' The EAN weights 1, 3, 1, … on 490123456789 sum to 126, so the check digit is 10 − 6 = 4
        ' and a final 5 fails. 49012347 is an eight-digit code.
        jan.mlngInJAN = 4901234567894 : Assert.True(jan.fncＪＡＮ_Chk())
        jan.mlngInJAN = 4901234567895 : Assert.False(jan.fncＪＡＮ_Chk())
        jan.mlngInJAN = 49012347 : Assert.True(jan.fncＪＡＮ_Chk())
        jan.mlngInJAN = 123 : Assert.False(jan.fncＪＡＮ_Chk())
        jan.mlngInJAN = 210000000057
        Assert.True(jan.fncＪＡＮ_Chk_Add())
        jan.mlngInJAN = jan.mlngOutJAN
        Assert.True(jan.fncＪＡＮ_Chk())
        Assert.Equal(13, jan.mlngOutJAN.ToString.Length)
    End Sub

    <Fact>
    Public Sub CustomerLabelGivesTheCustomerCode()
        ' With label code 29, the customer code 12345 is taken from the checked code. With label
        ' code 28 the call returns False.
        Dim jan As New mClsＪＡＮ管理 With {.mintKYAKU_Label_CD = 29, .mlngInJAN = 290000012345}
        Assert.True(jan.fncＪＡＮ_Chk_Add())
        jan.mlngInJAN = jan.mlngOutJAN
        Assert.True(jan.Fnc顧客ラベル処理())
        Assert.Equal(12345L, jan.mlngOutJAN)
        jan.mintKYAKU_Label_CD = 28
        Assert.False(jan.Fnc顧客ラベル処理())
    End Sub

End Class
