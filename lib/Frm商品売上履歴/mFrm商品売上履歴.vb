' 商品売上履歴: live sales lines of one product, newest first, with their total quantity.
Imports Oracle.DataAccess.Client

Public Class mFrm商品売上履歴
    Inherits Form

    ''' <summary>
    ''' Supplies the open connection and the company number read from the settings file.
    ''' </summary>
    Public CommDB As clsCommDB.mclsCommDB
    Public lngJAN As Long
    Public intSyohnTenpoLock As Integer     '1:商品は店舗0の行
    Public intSyoriTenpo As Integer         '99999:全店舗
    Public intMyTenpo As Integer

    Private lblTitle As New Label With {.Dock = DockStyle.Top, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft}
    Private lblTotal As New Label With {.Dock = DockStyle.Bottom, .Height = 22, .TextAlign = ContentAlignment.MiddleRight}
    Private dgv As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Text = "商品売上履歴"
        Size = New Size(820, 500)
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        ' The Fill grid is added first, so the Bottom and Top labels claim their strips before it
        ' fills the rest.
        Controls.Add(dgv)
        Controls.Add(lblTotal)
        Controls.Add(lblTitle)
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        lblTitle.Text = "商品 " & lngJAN & " " & fncSyohnNM() & "　" & If(intSyoriTenpo = 99999, "全店舗", "店舗 " & intMyTenpo) & "　(F1/Esc:閉じる)"
        Dim dtb As DataTable = fncGetList()
        dgv.DataSource = dtb
        ' Ten headers by position, matching the ten columns that fncGetList selects.
        Dim strHead() As String = {"伝票日付", "店舗", "店舗名", "伝票番号", "顧客", "顧客名", "区分", "数量", "売単価", "金額"}
        For i = 0 To strHead.Length - 1
            dgv.Columns(i).HeaderText = strHead(i)
        Next
        ' Shows a yyyyMMdd number with slashes, 12345678 as 1234/56/78; the slashes are literal
        ' characters in the numeric format.
        dgv.Columns("DDATE").DefaultCellStyle.Format = "0000/00/00"
        For Each strCol In {"KOSU", "URKIN", "URKEI"}
            dgv.Columns(strCol).DefaultCellStyle = New DataGridViewCellStyle With {.Format = "#,##0", .Alignment = DataGridViewContentAlignment.MiddleRight}
        Next
        ' Compute over no rows returns DBNull, which Format cannot take, so an empty table shows
        ' 0.
        lblTotal.Text = "数量合計 " & Format(If(dtb.Rows.Count = 0, 0, dtb.Compute("SUM(KOSU)", "")), "#,##0")
    End Sub

    Private Function fncSyohnNM() As String
        Using cmd As New OracleCommand("SELECT NM FROM SYOHN WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND CD = :CD", CommDB.mcnnMate)
            cmd.Parameters.Add("KAISYA", CommDB.Xml初期設定.Xml会社)
            ' Lock 1 reads the product's name from its store 0 row instead of the store's own row.
            cmd.Parameters.Add("TENPO", If(intSyohnTenpoLock = 1, 0, intMyTenpo))
            cmd.Parameters.Add("CD", lngJAN)
            ' ExecuteScalar gives Nothing when no product row matches, and that becomes an empty
            ' name.
            Return CStr(If(cmd.ExecuteScalar(), ""))
        End Using
    End Function

    ''' <summary>lngJAN の生きた売上明細 (URTZM) 新しい順。店舗は intMyTenpo、処理店舗 99999 なら全店舗</summary>
    Public Function fncGetList() As DataTable
        ' Missing store or customer names show as a blank. KUBN 1 is labelled 売上 and any other
        ' value 返品. TAXKUBN 0 takes URKIN and URKEI; any other value takes the URKINS and URKEIS
        ' amounts.
        Dim strSQL As String = "SELECT A.DDATE, A.TENPO, NVL(C.NM, ' ') AS TENPO_NM, A.DENP, A.CCD, NVL(D.NM, ' ') AS KMF_NM," &
            " DECODE(A.KUBN, 1, '売上', '返品') AS KUBN_NM, A.KOSU," &
            " DECODE(A.TAXKUBN, 0, A.URKIN, A.URKINS) AS URKIN, DECODE(A.TAXKUBN, 0, A.URKEI, A.URKEIS) AS URKEI" &
            " FROM URTZM A LEFT JOIN TENPO C ON C.KAISYA = A.KAISYA AND C.CD = A.TENPO" &
            " LEFT JOIN KMF D ON D.KAISYA = A.KAISYA AND D.CCD = A.CCD" &
            " WHERE A.KAISYA = :KAISYA AND A.JAN = :JAN AND A.DELDATE = 0"
        Dim cmd As New OracleCommand("", CommDB.mcnnMate)
        cmd.Parameters.Add("KAISYA", CommDB.Xml初期設定.Xml会社)
        cmd.Parameters.Add("JAN", lngJAN)
        ' 99999 drops the store condition, so every store's lines are listed.
        If intSyoriTenpo <> 99999 Then
            strSQL &= " AND A.TENPO = :TENPO"
            cmd.Parameters.Add("TENPO", intMyTenpo)
        End If
        ' Newest slip first, with its lines in ascending GYO order.
        cmd.CommandText = strSQL & " ORDER BY A.DDATE DESC, A.DENP DESC, A.GYO"
        Dim dtb As New DataTable
        Using cmd
            Call New OracleDataAdapter(cmd).Fill(dtb)
        End Using
        Return dtb
    End Function

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' F1 and Escape both close the form; they are caught here before any control can handle
        ' them.
        If keyData = Keys.Escape OrElse keyData = Keys.F1 Then Close() : Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
