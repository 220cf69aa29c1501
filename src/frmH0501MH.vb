' Partial form with designer-managed dispose logic, the detail grid and check-box fields, and two
' routines that open modal sales-history lookups. The product lookup uses the JAN code held in
' glngMrsJAN from earlier processing. The customer lookup reads the code typed in txt顧客. Both pass
' the shared gobjCommDB connection, the store-lock setting, the processing store and the store
' number from txtTenpo, then repaint the form once the dialog closes.
Imports GrapeCity.Win.MultiRow
Imports System.Xml.Serialization
Imports GrapeCity.ActiveReports.LayoutEngine.Common
Imports GrapeCity.ActiveReports.Toolbar

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmH0501MH
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit dispose, not on the finalizer path, and this
        ' happens before the base form cleans up.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkReceipt As System.Windows.Forms.CheckBox
    Friend WithEvents mrsMeisai As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Template_YA05011 As Template_F0501YA

    Private Const C_FILE_MyXML As String = "\INI\H0501MH_売上入力.xml"

    Private mblnChk_Cancel As Boolean '取消有(T) or 無(F)

    Private mblnERR_On As Boolean

    Private mblnFlgUpKey As Boolean

    Private mXml画面定義 As XmlData

    '画面表示合計額(項目表示は丸められた値を表示するが内部計算用実数額として保持する)　項目表示額は丸めた单位金額と数量により総計する


    '伝票マスタと伝票明細マスタを一度に登録しないので２回実行される処理を防止する

    'MrSのエラーイベントのフラグ
    Private mblnFlgMrsNG As Boolean

#Region "  Clickイベント"
    '****************************************************************************
    '*                                   定型処理
    '****************************************************************************
    Private Sub sub商品売上履歴()

        CntFP.cntsubFP_Focus(7)

        '前回の処理で見つかったJANコードを呼び出す
        If glngMrsJAN <> 0 Then

            ' This runs only for a nonzero JAN. With zero the dialog is skipped, but focus still
            ' moves to the grid.
            With New Frm商品売上履歴.mFrm商品売上履歴
                .CommDB = gobjCommDB
                .lngJAN = glngMrsJAN         'JANコード
                .intSyohnTenpoLock = gintSyohnTenpoLock
                .intSyoriTenpo = gintIni処理店舗
                .intMyTenpo = CInt(Me.txtTenpo.Text)
                .ShowDialog()
                Me.Refresh()
                ' A form shown with ShowDialog is not disposed when it closes, so it is released
                ' here.
                .Dispose()
            End With

        End If

        '終了後はMrSにフォーカス
        Me.ActiveControl = mrsMeisai

    End Sub

    '顧客売上履歴照会を呼び出す
    Private Sub sub顧客売上履歴()
        Dim lngCCD As Long

        ' Comparing a String to Nothing with = also matches an empty string, so a blank field
        ' exits here too.
        If Me.txt顧客.Text = Nothing Then
            Exit Sub
        End If

        lngCCD = CLng(Me.txt顧客.Text)

        ' A customer code of 0 is treated as no customer and opens nothing.
        If lngCCD = 0 Then
            Exit Sub
        End If

        With New Frm顧客売上履歴.mFrm顧客売上履歴
            .CommDB = gobjCommDB
            .lngCCD = lngCCD             '顧客CD
            .intSyohnTenpoLock = gintSyohnTenpoLock
            .intSyoriTenpo = gintIni処理店舗
            .intMyTenpo = CInt(Me.txtTenpo.Text)
            .ShowDialog()
            Me.Refresh()
            .Dispose()
        End With

    End Sub
#End Region

End Class
