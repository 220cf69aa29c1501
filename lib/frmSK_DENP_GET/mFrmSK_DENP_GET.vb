' 伝票検索: live sales slips of one 区分 and store, narrowed by the given keys and typed text; a pick returns the slip key.
Imports Oracle.DataAccess.Client

''' <summary>
''' The caller sets the connection, company, 区分 and store, any optional keys, and the lookup tables,
''' then shows the form. After it closes, the caller reads gblnOutFlag and the Out fields, which
''' together hold the slip's full key.
''' </summary>
Public Class mFrmSK_DENP_GET
    Inherits Form

    Public mcnnMate As OracleConnection
    Public gobjCommDB As clsCommDB.mclsCommDB

    Public gintInMode As Integer
    Public gintInDenpNo As Integer
    Public gintInIKaisya As Integer
    Public gintIn区分 As Integer
    Public gintIn処理日付 As Integer      '0以外で絞込 (以下同じ)
    Public gintIn伝票日付 As Integer
    Public gintIn店舗 As Integer
    Public glngIn担当者 As Long
    Public gintIn伝票番号 As Integer
    Public glngIn顧客 As Long

    ''' <summary>
    ''' fncNM finds rows with Rows.Find, so these tables need a primary key on the code column.
    ''' </summary>
    Public gdtbTENPO As DataTable
    Public gdtbSIIRE As DataTable
    Public gdtbTANTO As DataTable
    Public gdtbBUMON As DataTable

    ''' <summary>
    ''' Reset on every show, so closing with Escape leaves it False.
    ''' </summary>
    Public gblnOutFlag As Boolean
    Public gintOut区分 As Integer
    Public gintOut伝票日付 As Integer
    Public gintOut店舗 As Integer
    Public gintOut伝票番号 As Integer
    Public glngOut顧客 As Long
    Public gintOutレジ番号 As Integer

    Private lblTitle As New Label With {.Dock = DockStyle.Top, .Height = 22, .TextAlign = ContentAlignment.MiddleLeft}
    Private txt検索 As New TextBox With {.Dock = DockStyle.Top}
    Private dgv As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Text = "伝票検索"
        Size = New Size(760, 450)
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        Controls.Add(dgv)
        Controls.Add(txt検索)
        Controls.Add(lblTitle)
        AddHandler txt検索.TextChanged, Sub() subRefresh()
        AddHandler dgv.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then subPick()
    End Sub

    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        If Visible Then
            gblnOutFlag = False
            ' 区分 1 is labelled 売上, and every other value 返品.
            lblTitle.Text = If(gintIn区分 = 1, "売上", "返品") & "　店舗 " & gintIn店舗 & " " & fncNM(gdtbTENPO, gintIn店舗) & "　(伝票番号・顧客コードで絞込)"
            txt検索.Text = ""
            subRefresh()
            ActiveControl = txt検索
        End If
        MyBase.OnVisibleChanged(e)
    End Sub

    Private Function fncNM(dtb As DataTable, objCD As Object) As String
        If dtb Is Nothing Then Return ""
        ' A code not found in the table gives an empty name.
        Dim drw As DataRow = dtb.Rows.Find(objCD)
        Return If(drw Is Nothing, "", drw("NM").ToString)
    End Function

    Private Sub subRefresh()
        If Not Visible Then Return
        Dim dtb As DataTable = fncGetList(txt検索.Text.Trim)
        ' Inserted right after TANTO so that it sits before TOTAL, matching the 担当者名 position in
        ' the header list.
        dtb.Columns.Add("TANTO_NM", GetType(String)).SetOrdinal(dtb.Columns("TANTO").Ordinal + 1)
        For Each drw As DataRow In dtb.Rows
            drw("TANTO_NM") = fncNM(gdtbTANTO, CLng(drw("TANTO")))
        Next
        dgv.DataSource = dtb
        ' Headers are set by position over DDATE, REGNO, DENP, CCD, KMF_NM, TANTO, TANTO_NM and
        ' TOTAL, so a change to the SELECT column order shifts them.
        Dim strHead() As String = {"伝票日付", "ﾚｼﾞ", "伝票番号", "顧客", "顧客名", "担当", "担当者名", "合計"}
        For i = 0 To strHead.Length - 1
            dgv.Columns(i).HeaderText = strHead(i)
        Next
        For Each strCol In {"KUBN", "TENPO", "S_DATE"}
            ' Removing these grid columns keeps their values in the bound row, where subPick reads
            ' them.
            dgv.Columns.Remove(strCol)
        Next
        ' An eight-digit number shows with slashes after its fourth and sixth digits.
        dgv.Columns("DDATE").DefaultCellStyle.Format = "0000/00/00"
        dgv.Columns("TOTAL").DefaultCellStyle = New DataGridViewCellStyle With {.Format = "#,##0", .Alignment = DataGridViewContentAlignment.MiddleRight}
    End Sub

    ''' <summary>区分・店舗の生きた伝票 (URTZT DKUBN 0) 新しい順。0 以外の入力キーと、伝票番号か顧客コードの頭 strText で絞る</summary>
    Public Function fncGetList(ByVal strText As String) As DataTable
        ' The left join keeps slips whose customer has no KMF row, and NVL gives them a blank
        ' name.
        Dim strSQL As String = "SELECT G.DDATE, G.REGNO, G.DENP, G.CCD, NVL(K.NM, ' ') AS KMF_NM, G.TANTO, G.DATA3 AS TOTAL, G.KUBN, G.TENPO, G.S_DATE" &
            " FROM URTZT G LEFT JOIN KMF K ON K.KAISYA = G.KAISYA AND K.CCD = G.CCD" &
            " WHERE G.KAISYA = :KAISYA AND G.KUBN = :KUBN AND G.TENPO = :TENPO AND G.DKUBN = 0 AND G.DELDATE = 0"
        Dim cmd As New OracleCommand("", mcnnMate)
        cmd.Parameters.Add("KAISYA", gintInIKaisya)
        cmd.Parameters.Add("KUBN", gintIn区分)
        cmd.Parameters.Add("TENPO", gintIn店舗)
        ' The two arrays pair by position. A key of 0 adds no clause.
        Dim strKeys() As String = {"S_DATE", "DDATE", "TANTO", "DENP", "CCD"}
        Dim lngKeys() As Long = {gintIn処理日付, gintIn伝票日付, glngIn担当者, gintIn伝票番号, glngIn顧客}
        For i = 0 To strKeys.Length - 1
            If lngKeys(i) <> 0 Then
                ' Column names come from the fixed array and values are bound. Parameters are
                ' added in the same order as their placeholders because binding is positional.
                strSQL &= " AND G." & strKeys(i) & " = :" & strKeys(i)
                cmd.Parameters.Add(strKeys(i), lngKeys(i))
            End If
        Next
        If strText <> "" Then
            ' Prefix match on the slip number or customer code, so "45" finds 45, 450 and 4512.
            strSQL &= " AND (G.DENP LIKE :DENP_T OR G.CCD LIKE :CCD_T)"
            cmd.Parameters.Add("DENP_T", strText & "%")
            cmd.Parameters.Add("CCD_T", strText & "%")
        End If
        ' Newest first, with higher slip numbers first within the same date.
        cmd.CommandText = strSQL & " ORDER BY G.DDATE DESC, G.DENP DESC"
        Dim dtb As New DataTable
        Using cmd
            Call New OracleDataAdapter(cmd).Fill(dtb)
        End Using
        Return dtb
    End Function

    Private Sub subPick()
        If dgv.CurrentRow Is Nothing Then Return
        Dim drv As DataRowView = CType(dgv.CurrentRow.DataBoundItem, DataRowView)
        ' These values come from the columns hidden in the grid.
        gintOut区分 = CInt(drv("KUBN"))
        gintOut伝票日付 = CInt(drv("DDATE"))
        gintOut店舗 = CInt(drv("TENPO"))
        gintOut伝票番号 = CInt(drv("DENP"))
        glngOut顧客 = CLng(drv("CCD"))
        gintOutレジ番号 = CInt(drv("REGNO"))
        gblnOutFlag = True
        Close()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Enter : subPick() : Return True
            Case Keys.Escape : Close() : Return True
            Case Keys.Up, Keys.Down
                If txt検索.Focused AndAlso dgv.RowCount > 0 Then
                    ' With no current row it starts at row 0. At either end nothing moves, but the
                    ' key is still consumed.
                    Dim i As Integer = If(dgv.CurrentRow Is Nothing, 0, dgv.CurrentRow.Index + If(keyData = Keys.Up, -1, 1))
                    If i >= 0 AndAlso i < dgv.RowCount Then dgv.CurrentCell = dgv.Rows(i).Cells(0)
                    Return True
                End If
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
