' マスタ検索: code and name list of one master, narrowed by typed text and an optional code range.
Imports Oracle.DataAccess.Client

''' <summary>
''' The caller sets the connection, master number, company, optional ranges and sort fields, then
''' shows the form. After it closes, the caller reads mblnOutFlag, mlngOutCD and mstrOutNM.
''' </summary>
Public Class mfrmMASTER_GET
    Inherits Form

    Public mcnnMate As OracleConnection
    Public mobjCmn As clsCommDB.mclsCommDB

    ''' <summary>
    ''' Every number other than 3, 5, 8, 13 and 14 falls through to the customer table, including
    ''' 22.
    ''' </summary>
    Public mintInMaster As Integer          '3:店舗 5:部門 8:仕入先 13:その他名(mintInMasterSub) 14:担当者 22:顧客
    ''' <summary>
    ''' Used only for master 13, as the MAIN value.
    ''' </summary>
    Public mintInMasterSub As Integer
    Public mintInKaisya As Integer
    Public mblnInCond1_Flag As Boolean
    Public mstrInCond1_Name As String = ""
    ''' <summary>
    ''' The range is inclusive. Edits in the boxes are written back here, so the next show starts
    ''' from the edited range.
    ''' </summary>
    Public mlngInCond1_From As Long
    Public mlngInCond1_To As Long
    Public mblnInCond2_Flag As Boolean
    Public mstrInCond2_Name As String = ""
    Public mlngInCond2_From As Long
    Public mlngInCond2_To As Long

    '表示順 (1:名称順) 番号はマスタ番号
    Public intDispSort_03 As Integer
    Public intDispSort_07 As Integer
    Public intDispSort_06 As Integer
    Public intDispSort_05 As Integer
    Public intDispSort_08 As Integer
    Public intDispSort_09 As Integer
    Public intDispSort_14 As Integer
    Public intDispSort_22 As Integer
    Public intDispSort_23 As Integer
    Public intDispSort_1308 As Integer
    Public intDispSort_1306 As Integer
    Public intDispSort_1303 As Integer
    Public intDispSort_10 As Integer
    Public intDispSort_04 As Integer

    ''' <summary>
    ''' Reset on each show, so closing with Escape leaves it False.
    ''' </summary>
    Public mblnOutFlag As Boolean
    Public mlngOutCD As Long
    Public mstrOutNM As String = ""

    Private txt検索 As New TextBox With {.Dock = DockStyle.Top}
    Private dgv As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False, .RowHeadersVisible = False,
        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
    ''' <summary>
    ''' Index 0 holds condition 1 and index 1 holds condition 2.
    ''' </summary>
    Private pnlCond(1) As Panel
    Private lblCond(1) As Label
    Private txtFrom(1) As TextBox
    Private txtTo(1) As TextBox
    ''' <summary>
    ''' Suppresses subRefresh while OnVisibleChanged fills the boxes, so a single query runs at the
    ''' end instead of one per TextChanged.
    ''' </summary>
    Private mblnSetting As Boolean

    ' fncInitDB passes the display orders when this is 2000 or more; Mono's Control.ProductVersion ignores the assembly version.
    Public Shadows ReadOnly Property ProductVersion As String
        Get
            Return GetType(mfrmMASTER_GET).Assembly.GetName().Version.ToString
        End Get
    End Property

    Public Sub New()
        Text = "マスタ検索"
        Size = New Size(480, 450)
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
        Controls.Add(dgv)
        Controls.Add(txt検索)
        ' Docking lays out the last-added control first. Adding condition 2 before condition 1
        ' therefore stacks condition 1 at the top, then condition 2, then the search box, with the
        ' grid filling the rest.
        For i = 1 To 0 Step -1
            pnlCond(i) = New Panel With {.Dock = DockStyle.Top, .Height = 25}
            lblCond(i) = New Label With {.Location = New Point(4, 4), .AutoSize = True}
            txtFrom(i) = New TextBox With {.Location = New Point(90, 2), .Width = 100}
            txtTo(i) = New TextBox With {.Location = New Point(220, 2), .Width = 100}
            pnlCond(i).Controls.AddRange({lblCond(i), txtFrom(i), New Label With {.Text = "～", .Location = New Point(196, 4), .AutoSize = True}, txtTo(i)})
            AddHandler txtFrom(i).TextChanged, AddressOf subRefresh
            AddHandler txtTo(i).TextChanged, AddressOf subRefresh
            Controls.Add(pnlCond(i))
        Next
        AddHandler txt検索.TextChanged, AddressOf subRefresh
        ' A RowIndex of -1 is the header row and is ignored.
        AddHandler dgv.CellDoubleClick, Sub(s, e) If e.RowIndex >= 0 Then subPick()
    End Sub

    '表示のたびに条件を入れ直す (フォームは使い回される)
    Protected Overrides Sub OnVisibleChanged(e As EventArgs)
        If Visible Then
            ' The result starts False, so only a pick sets it.
            mblnOutFlag = False
            mblnSetting = True
            subSetCond(0, mblnInCond1_Flag, mstrInCond1_Name, mlngInCond1_From, mlngInCond1_To)
            subSetCond(1, mblnInCond2_Flag, mstrInCond2_Name, mlngInCond2_From, mlngInCond2_To)
            txt検索.Text = ""
            mblnSetting = False
            ' One explicit refresh after every box is set.
            subRefresh(Nothing, Nothing)
            ActiveControl = txt検索
        End If
        MyBase.OnVisibleChanged(e)
    End Sub

    Private Sub subSetCond(i As Integer, blnFlag As Boolean, strName As String, lngFrom As Long, lngTo As Long)
        pnlCond(i).Visible = blnFlag
        lblCond(i).Text = strName
        txtFrom(i).Text = lngFrom.ToString
        txtTo(i).Text = lngTo.ToString
    End Sub

    Private Sub subRefresh(sender As Object, e As EventArgs)
        ' Also skips the TextChanged events raised while the form is hidden.
        If mblnSetting OrElse Not Visible Then Return
        ' Val reads the leading number, so an empty box gives 0 and "12a" gives 12.
        If mblnInCond1_Flag Then mlngInCond1_From = Val(txtFrom(0).Text) : mlngInCond1_To = Val(txtTo(0).Text)
        If mblnInCond2_Flag Then mlngInCond2_From = Val(txtFrom(1).Text) : mlngInCond2_To = Val(txtTo(1).Text)
        ' Binding a new table regenerates the columns, so the headers are set again each time.
        dgv.DataSource = fncGetList(txt検索.Text.Trim)
        dgv.Columns("CD").HeaderText = "コード"
        dgv.Columns("NM").HeaderText = "名称"
    End Sub

    ''' <summary>mintInMaster の一覧 (CD, NM)。strText は名称の一部かコードの頭、条件フラグが立てばコード範囲で絞る</summary>
    Public Function fncGetList(ByVal strText As String) As DataTable
        ' intSort stays 0 for master 13, which is then ordered by code.
        Dim strTable As String, strCD As String = "CD", intSort As Integer
        Select Case mintInMaster
            Case 3 : strTable = "TENPO" : intSort = intDispSort_03
            Case 5 : strTable = "BUMON" : intSort = intDispSort_05
            Case 8 : strTable = "SIIRE" : intSort = intDispSort_08
            Case 13 : strTable = "SNAME" : strCD = "SUB"
            Case 14 : strTable = "TANTO" : intSort = intDispSort_14
            Case Else : strTable = "KMF" : strCD = "CCD" : intSort = intDispSort_22
        End Select
        ' Only table and column names are concatenated, taken from the fixed cases above. Every
        ' typed value is bound as a parameter.
        Dim strSQL As String = "SELECT " & strCD & " AS CD, NM FROM " & strTable & " WHERE KAISYA = :KAISYA AND DELDATE = 0"
        Dim cmd As New OracleCommand("", mcnnMate)
        ' OracleCommand binds by position unless BindByName is set. Parameters are therefore added
        ' in the order their placeholders appear, and any new clause must keep both in step.
        cmd.Parameters.Add("KAISYA", mintInKaisya)
        If mintInMaster = 13 Then
            ' Rows with SUB 0 are left out.
            strSQL &= " AND MAIN = :MAIN AND SUB >= 1"
            cmd.Parameters.Add("MAIN", mintInMasterSub)
        End If
        If mblnInCond1_Flag Then
            ' Both ranges apply together, so 100–199 and 150–300 give 150–199.
            strSQL &= " AND " & strCD & " BETWEEN :FROM1 AND :TO1"
            cmd.Parameters.Add("FROM1", mlngInCond1_From)
            cmd.Parameters.Add("TO1", mlngInCond1_To)
        End If
        If mblnInCond2_Flag Then
            strSQL &= " AND " & strCD & " BETWEEN :FROM2 AND :TO2"
            cmd.Parameters.Add("FROM2", mlngInCond2_From)
            cmd.Parameters.Add("TO2", mlngInCond2_To)
        End If
        If strText <> "" Then
            ' The text matches anywhere in the name but only at the start of the code. "12" finds
            ' codes such as 12, 120 and 1234.
            strSQL &= " AND (NM LIKE :NM OR " & strCD & " LIKE :CD)"
            cmd.Parameters.Add("NM", "%" & strText & "%")
            cmd.Parameters.Add("CD", strText & "%")
        End If
        ' A sort value of 1 orders by name and then code. Any other value orders by code only.
        cmd.CommandText = strSQL & If(intSort = 1, " ORDER BY NM, " & strCD, " ORDER BY " & strCD)
        Dim dtb As New DataTable
        ' Using disposes the command once Fill has loaded the table.
        Using cmd
            Call New OracleDataAdapter(cmd).Fill(dtb)
        End Using
        Return dtb
    End Function

    Private Sub subPick()
        If dgv.CurrentRow Is Nothing Then Return
        Dim drv As DataRowView = CType(dgv.CurrentRow.DataBoundItem, DataRowView)
        ' The CD column must convert to Long.
        mlngOutCD = CLng(drv("CD"))
        mstrOutNM = drv("NM").ToString
        mblnOutFlag = True
        Close()
    End Sub

    ''' <summary>
    ''' ProcessCmdKey sees keys before the focused control, so Enter and Escape work from both the
    ''' search box and the grid.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Enter : subPick() : Return True
            Case Keys.Escape : Close() : Return True
            Case Keys.Up, Keys.Down
                If txt検索.Focused AndAlso dgv.RowCount > 0 Then
                    ' With no current row it starts at row 0. At the first or last row nothing
                    ' moves, but the key is still consumed.
                    Dim i As Integer = If(dgv.CurrentRow Is Nothing, 0, dgv.CurrentRow.Index + If(keyData = Keys.Up, -1, 1))
                    If i >= 0 AndAlso i < dgv.RowCount Then dgv.CurrentCell = dgv.Rows(i).Cells(0)
                    Return True
                End If
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

End Class
