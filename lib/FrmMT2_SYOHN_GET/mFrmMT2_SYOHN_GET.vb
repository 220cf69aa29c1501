' 商品検索: products of one store, narrowed by typed name or code; a pick returns the product code.
Imports Oracle.DataAccess.Client

Public Class mFrmMT2_SYOHN_GET
    Inherits Form

    ''' <summary>
    ''' The caller supplies this connection, and every query in fncGetList uses it; it has to be
    ''' usable before the form is shown, because showing the form runs the first query.
    ''' </summary>
    Public mcnnMate As OracleConnection
    Public mobjCmn As clsCommDB.mclsCommDB

    Public mintInKaisya As Integer
    Public mintInTenpo As Integer
    ''' <summary>
    ''' Both flags choose which column is read under the aliases COLOR and SSIZE, so the grid's
    ''' column names stay the same either way.
    ''' </summary>
    Public mblnInColorNameType As Boolean   'True:色名 False:色番号
    Public mblnInSizeNameType As Boolean    'True:サイズ名 False:サイズ番号
    ''' <summary>
    ''' With this False and an empty search box, the grid stays empty until something is typed.
    ''' </summary>
    Public mbln初期表示 As Boolean           'True:開いた時に全件表示

    Public mblnOutFlag As Boolean
    Public mlngOutCD As Long

    Private txt検索 As New TextBox With {.Dock = DockStyle.Top}
    Private dgv As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}

    Public Sub New()
        Text = "商品検索"
        Size = New Size(720, 450)
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        Controls.Add(dgv)
        ' The Fill grid is added before the Top-docked box, so the box takes its strip first and
        ' the grid fills the rest.
        Controls.Add(txt検索)
        AddHandler txt検索.TextChanged, Sub() subRefresh()
        ' A double-click on the header gives RowIndex -1, so only data rows pick.
        AddHandler dgv.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then subPick()
    End Sub

    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        If Visible Then
            mblnOutFlag = False
            txt検索.Text = ""
            ' Called directly because clearing a box that is already empty raises no TextChanged.
            subRefresh()
            ActiveControl = txt検索
        End If
        MyBase.OnVisibleChanged(e)
    End Sub

    Private Sub subRefresh()
        If Not Visible Then Return
        Dim strText As String = txt検索.Text.Trim
        dgv.DataSource = If(strText = "" AndAlso Not mbln初期表示, Nothing, fncGetList(strText))
        If dgv.DataSource Is Nothing Then Return
        Dim strHead() As String = {"コード", "商品名", "品番", "色", "サイズ", "売価"}
        ' Headers are set by position and match the SELECT order CD, NM, HINBAN, COLOR, SSIZE,
        ' UKIN. They are set again on each refresh because binding a new table rebuilds the
        ' columns.
        For i = 0 To strHead.Length - 1
            dgv.Columns(i).HeaderText = strHead(i)
        Next
        dgv.Columns("UKIN").DefaultCellStyle = New DataGridViewCellStyle With {.Format = "#,##0", .Alignment = DataGridViewContentAlignment.MiddleRight}
    End Sub

    ''' <summary>店舗 mintInTenpo の商品 (CD, NM, HINBAN, COLOR, SSIZE, UKIN)。strText は名称の一部かコードの頭</summary>
    Public Function fncGetList(ByVal strText As String) As DataTable
        Dim strSQL As String = "SELECT CD, NM, HINBAN, " &
            If(mblnInColorNameType, "COLOR", "COLONO AS COLOR") & ", " & If(mblnInSizeNameType, "SSIZE", "SIZENO AS SSIZE") &
            ", UKIN FROM SYOHN WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND DELDATE = 0"
        ' Parameters are added in the order their placeholders appear in the final SQL, which
        ' ODP.NET's default positional binding depends on.
        Dim cmd As New OracleCommand("", mcnnMate)
        cmd.Parameters.Add("KAISYA", mintInKaisya)
        cmd.Parameters.Add("TENPO", mintInTenpo)
        If strText <> "" Then
            strSQL &= " AND (NM LIKE :NM OR CD LIKE :CD)"
            ' Typing 12 matches names that contain 12 anywhere and codes that start with 12.
            cmd.Parameters.Add("NM", "%" & strText & "%")
            cmd.Parameters.Add("CD", strText & "%")
        End If
        cmd.CommandText = strSQL & " ORDER BY CD"
        Dim dtb As New DataTable
        Using cmd
            Call New OracleDataAdapter(cmd).Fill(dtb)
        End Using
        Return dtb
    End Function

    Private Sub subPick()
        ' There is no current row when the grid is empty or unbound, so Enter then does nothing
        ' but is still consumed.
        If dgv.CurrentRow Is Nothing Then Return
        mlngOutCD = CLng(CType(dgv.CurrentRow.DataBoundItem, DataRowView)("CD"))
        mblnOutFlag = True
        Close()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Enter : subPick() : Return True
            Case Keys.Escape : Close() : Return True
            Case Keys.Up, Keys.Down
                If txt検索.Focused AndAlso dgv.RowCount > 0 Then
                    ' Moves the grid row from the search box: at row 3, Down goes to 4. With no
                    ' current row, either key goes to row 0. Past either end, i is out of range
                    ' and nothing moves, though the key is still consumed.
                    Dim i As Integer = If(dgv.CurrentRow Is Nothing, 0, dgv.CurrentRow.Index + If(keyData = Keys.Up, -1, 1))
                    If i >= 0 AndAlso i < dgv.RowCount Then dgv.CurrentCell = dgv.Rows(i).Cells(0)
                    Return True
                End If
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
