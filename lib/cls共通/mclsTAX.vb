''' <summary>
''' 消費税計算。mintTAX は税率(%)。税額を mintInType の端数処理で mintInKeta 桁に丸める。
''' subTAXIN: 税抜額(mdecTAXOutData) → 税込額(mdecTAXInData)
''' subTAXOut: 税込額(mdecTAXInData) → 税抜額(mdecTAXOutData)
''' </summary>
Public Class mclsTAX

    Public mintTAX As Integer
    Public mintInType As Integer
    Public mintInKeta As Integer
    Public mintInHandanKeta As Integer
    Public mdecTAXInData As Decimal
    Public mdecTAXOutData As Decimal

    Public Sub subTAXIN()
        mdecTAXInData = mdecTAXOutData + mcls4Out5in.fncRound(mdecTAXOutData * mintTAX / 100D, mintInKeta, mintInType)
    End Sub

    Public Sub subTAXOut()
        mdecTAXOutData = mdecTAXInData - mcls4Out5in.fncRound(mdecTAXInData * mintTAX / (100D + mintTAX), mintInKeta, mintInType)
    End Sub

End Class
