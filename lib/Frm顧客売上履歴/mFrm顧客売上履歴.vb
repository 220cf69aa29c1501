' 顧客売上履歴: live slips of one customer, newest first, and the lines of the selected slip.
Imports Oracle.DataAccess.Client

Public Class mFrm顧客売上履歴
    Inherits Form

    Public CommDB As clsCommDB.mclsCommDB
    Public lngCCD As Long
    Public intSyohnTenpoLock As Integer     '1:商品名は店舗0の行
    Public intSyoriTenpo As Integer         '99999:全店舗
    Public intMyTenpo As Integer

    Private lblTitle As New Label With {.Dock = DockStyle.Top, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft}
    Private spl As New SplitContainer With {.Dock = DockStyle.Fill, .Orientation = Orientation.Horizontal}
    ''' <summary>
    ''' Field initializers run before the constructor body, so both grids exist when the constructor
    ''' adds them to the split panels.
    ''' </summary>
    Private dgvDenp As DataGridView = fncGrid()
    Private dgvMeisai As DataGridView = fncGrid()

    Public Sub New()
        Text = "顧客売上履歴"
        Size = New Size(820, 560)
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        spl.Panel1.Controls.Add(dgvDenp)
        spl.Panel2.Controls.Add(dgvMeisai)
        Controls.Add(spl)
        Controls.Add(lblTitle)
        ' Each change of the selected slip reloads the lower grid with that slip's lines.
        AddHandler dgvDenp.SelectionChanged, Sub() subShowMeisai()
    End Sub

    Private Shared Function fncGrid() As DataGridView
        Return New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    End Function

    Private Shared Sub subHead(dgv As DataGridView, strHead() As String, strNum() As String)
        For i = 0 To strHead.Length - 1
            dgv.Columns(i).HeaderText = strHead(i)
        Next
        ' Drops every column past the headers. For the slip grid this hides KAISYA, S_DATE, REGNO,
        ' KUBN and KYAKU (12 columns down to 7), while the bound DataTable rows keep them for
        ' fncGetMeisai.
        Do While dgv.Columns.Count > strHead.Length
            dgv.Columns.RemoveAt(strHead.Length)
        Loop
        ' Each name in strNum must be among the columns left after the removal.
        For Each strCol In strNum
            dgv.Columns(strCol).DefaultCellStyle = New DataGridViewCellStyle With {.Format = "#,##0", .Alignment = DataGridViewContentAlignment.MiddleRight}
        Next
    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' Set in OnLoad, where the container's height is known, to split the area evenly.
        spl.SplitterDistance = spl.Height \ 2
        lblTitle.Text = "顧客 " & lngCCD & "　" & If(intSyoriTenpo = 99999, "全店舗", "店舗 " & intMyTenpo) & "　(F1/Esc:閉じる)"
        dgvDenp.DataSource = fncGetDenp()
        subHead(dgvDenp, {"伝票日付", "店舗", "店舗名", "伝票番号", "区分", "数量", "合計"}, {"KOSU", "TOTAL"})
        dgvDenp.Columns("DDATE").DefaultCellStyle.Format = "0000/00/00"
        ' Called directly so the lower grid is filled even if binding raised no selection change.
        subShowMeisai()
    End Sub

    Private Sub subShowMeisai()
        ' With no current slip, for example when the customer has none, the lower grid is cleared.
        If dgvDenp.CurrentRow Is Nothing Then dgvMeisai.DataSource = Nothing : Return
        ' Passes the underlying DataRow, which still holds the key columns removed from view.
        dgvMeisai.DataSource = fncGetMeisai(CType(dgvDenp.CurrentRow.DataBoundItem, DataRowView).Row)
        subHead(dgvMeisai, {"行", "商品コード", "商品名", "数量", "売単価", "金額"}, {"KOSU", "URKIN", "URKEI"})
    End Sub

    ''' <summary>lngCCD の生きた伝票 (URTZT DKUBN 0) 新しい順。店舗は intMyTenpo、処理店舗 99999 なら全店舗</summary>
    Public Function fncGetDenp() As DataTable
        ' DKUBN 0 rows are read as slip headers, with DATA2 shown as quantity and DATA3 as total.
        ' The trailing key columns identify the slip's lines.
        Dim strSQL As String = "SELECT G.DDATE, G.TENPO, NVL(C.NM, ' ') AS TENPO_NM, G.DENP, DECODE(G.KUBN, 1, '売上', '返品') AS KUBN_NM," &
            " G.DATA2 AS KOSU, G.DATA3 AS TOTAL, G.KAISYA, G.S_DATE, G.REGNO, G.KUBN, G.KYAKU" &
            " FROM URTZT G LEFT JOIN TENPO C ON C.KAISYA = G.KAISYA AND C.CD = G.TENPO" &
            " WHERE G.KAISYA = :KAISYA AND G.CCD = :CCD AND G.DKUBN = 0 AND G.DELDATE = 0"
        Dim cmd As New OracleCommand("", CommDB.mcnnMate)
        cmd.Parameters.Add("KAISYA", CommDB.Xml初期設定.Xml会社)
        cmd.Parameters.Add("CCD", lngCCD)
        If intSyoriTenpo <> 99999 Then
            strSQL &= " AND G.TENPO = :TENPO"
            cmd.Parameters.Add("TENPO", intMyTenpo)
        End If
        cmd.CommandText = strSQL & " ORDER BY G.DDATE DESC, G.DENP DESC"
        Return fncFill(cmd)
    End Function

    ''' <summary>fncGetDenp の1行の伝票の生きた明細 (セット構成行 BGYO>0 を除く)</summary>
    Public Function fncGetMeisai(ByVal drwDenp As DataRow) As DataTable
        ' Lines with BGYO above 0 are left out. The product name comes from store 0 when
        ' intSyohnTenpoLock is 1; otherwise it comes from the line's own store.
        Dim cmd As New OracleCommand("SELECT A.GYO, A.JAN, NVL(B.NM, ' ') AS JAN_NM, A.KOSU," &
            " DECODE(A.TAXKUBN, 0, A.URKIN, A.URKINS) AS URKIN, DECODE(A.TAXKUBN, 0, A.URKEI, A.URKEIS) AS URKEI" &
            " FROM URTZM A LEFT JOIN SYOHN B ON B.KAISYA = A.KAISYA AND B.TENPO = " & If(intSyohnTenpoLock = 1, "0", "A.TENPO") & " AND B.CD = A.JAN" &
            " WHERE A.KAISYA = :KAISYA AND A.S_DATE = :S_DATE AND A.TENPO = :TENPO AND A.REGNO = :REGNO AND A.KUBN = :KUBN" &
            " AND A.KYAKU = :KYAKU AND A.DDATE = :DDATE AND A.DENP = :DENP AND A.BGYO = 0 AND A.DELDATE = 0 ORDER BY A.GYO", CommDB.mcnnMate)
        ' The eight keys are added in placeholder order for positional binding, each taken from
        ' the slip row under the same column name.
        For Each strKey In {"KAISYA", "S_DATE", "TENPO", "REGNO", "KUBN", "KYAKU", "DDATE", "DENP"}
            cmd.Parameters.Add(strKey, drwDenp(strKey))
        Next
        Return fncFill(cmd)
    End Function

    Private Shared Function fncFill(cmd As OracleCommand) As DataTable
        Dim dtb As New DataTable
        ' Using disposes the command once Fill has run.
        Using cmd
            Call New OracleDataAdapter(cmd).Fill(dtb)
        End Using
        Return dtb
    End Function

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If keyData = Keys.Escape OrElse keyData = Keys.F1 Then Close() : Return True
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
