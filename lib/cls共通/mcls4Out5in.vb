''' <summary>
''' 端数処理。mintInType 0:切捨て 1:四捨五入 2:切上げ。mintInKETA は残す小数桁数。
''' 負の値は絶対値で丸めて符号を戻す。
''' </summary>
Public Class mcls4Out5in

    Public mdecInData As Decimal
    Public mintInType As Integer
    Public mintInKETA As Integer
    Public mintInHandanKeta As Integer
    Public mdecOutData As Decimal

    Public Sub sub4Out5In()
        mdecOutData = fncRound(mdecInData, mintInKETA, mintInType)
    End Sub

    Friend Shared Function fncRound(ByVal decValue As Decimal, ByVal intKeta As Integer, ByVal intType As Integer) As Decimal
        ' Scales so the kept places become whole units. For -1.235 with 2 places and type 1, 123.5
        ' rounds to 124, giving -1.24.
        Dim decM As Decimal = CDec(10 ^ intKeta)
        Dim decAbs As Decimal = Math.Abs(decValue) * decM

        Select Case intType
            Case 1
                decAbs = Math.Floor(decAbs + 0.5D)
            Case 2
                decAbs = Math.Ceiling(decAbs)
            Case Else
                decAbs = Math.Floor(decAbs)
        End Select

        ' Restores the sign, and an input of zero gives zero.
        Return Math.Sign(decValue) * decAbs / decM
    End Function

End Class
