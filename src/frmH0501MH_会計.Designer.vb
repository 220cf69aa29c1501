<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmH0501MH_会計
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cntFP = New cntFkeyPanel86.cntFkeyPanel86()
        Me.dgv会計 = New System.Windows.Forms.DataGridView()
        Me.TENDER = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KINGAKU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CREDIT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CREDIT_NM = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KAISU = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DELETE = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DKUBN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CntHP = New cntHaedPanel86.cntHeadPanel86()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cbo回数 = New System.Windows.Forms.ComboBox()
        Me.lbl回数NM = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl回数 = New System.Windows.Forms.Label()
        Me.lblCredit = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCredit = New NnsTextBox.NnsTextBox()
        Me.txtTender = New NnsTextBox.NnsTextBox()
        Me.txt回数 = New NnsTextBox.NnsTextBox()
        Me.cboCredit = New System.Windows.Forms.ComboBox()
        Me.cboTender = New System.Windows.Forms.ComboBox()
        Me.lblTenderNM = New System.Windows.Forms.Label()
        Me.lblCreditNM = New System.Windows.Forms.Label()
        Me.lbl残金額 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt金額 = New NnsTextBox.NnsTextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txt小計割引 = New NnsTextBox.NnsTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txt小計値引 = New NnsTextBox.NnsTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl売価合計 = New System.Windows.Forms.Label()
        Me.lbl伝票合計 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.dgv会計, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cntFP
        '
        Me.cntFP.Location = New System.Drawing.Point(4, 472)
        Me.cntFP.Name = "cntFP"
        Me.cntFP.Size = New System.Drawing.Size(796, 100)
        Me.cntFP.TabIndex = 3
        '
        'dgv会計
        '
        Me.dgv会計.AllowUserToAddRows = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv会計.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgv会計.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv会計.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TENDER, Me.KINGAKU, Me.CREDIT, Me.CREDIT_NM, Me.KAISU, Me.DELETE, Me.DKUBN})
        Me.dgv会計.Location = New System.Drawing.Point(4, 216)
        Me.dgv会計.MultiSelect = False
        Me.dgv会計.Name = "dgv会計"
        Me.dgv会計.RowTemplate.Height = 21
        Me.dgv会計.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgv会計.Size = New System.Drawing.Size(788, 254)
        Me.dgv会計.TabIndex = 2
        '
        'TENDER
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TENDER.DefaultCellStyle = DataGridViewCellStyle1
        Me.TENDER.HeaderText = "会計種別"
        Me.TENDER.Name = "TENDER"
        Me.TENDER.ReadOnly = True
        Me.TENDER.Width = 130
        '
        'KINGAKU
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.Format = "C0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.KINGAKU.DefaultCellStyle = DataGridViewCellStyle2
        Me.KINGAKU.HeaderText = "会計金額"
        Me.KINGAKU.Name = "KINGAKU"
        Me.KINGAKU.ReadOnly = True
        Me.KINGAKU.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.KINGAKU.Width = 130
        '
        'CREDIT
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CREDIT.DefaultCellStyle = DataGridViewCellStyle3
        Me.CREDIT.HeaderText = "会計詳細 Ｎｏ"
        Me.CREDIT.Name = "CREDIT"
        Me.CREDIT.ReadOnly = True
        '
        'CREDIT_NM
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CREDIT_NM.DefaultCellStyle = DataGridViewCellStyle4
        Me.CREDIT_NM.HeaderText = "会計詳細名称"
        Me.CREDIT_NM.Name = "CREDIT_NM"
        Me.CREDIT_NM.ReadOnly = True
        Me.CREDIT_NM.Width = 217
        '
        'KAISU
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KAISU.DefaultCellStyle = DataGridViewCellStyle5
        Me.KAISU.HeaderText = "支払回数"
        Me.KAISU.Name = "KAISU"
        Me.KAISU.ReadOnly = True
        Me.KAISU.Width = 80
        '
        'DELETE
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.DELETE.DefaultCellStyle = DataGridViewCellStyle6
        Me.DELETE.HeaderText = "削除"
        Me.DELETE.Name = "DELETE"
        Me.DELETE.ReadOnly = True
        Me.DELETE.Text = "削除"
        Me.DELETE.ToolTipText = "削除"
        Me.DELETE.UseColumnTextForButtonValue = True
        Me.DELETE.Width = 90
        '
        'DKUBN
        '
        Me.DKUBN.HeaderText = "区分"
        Me.DKUBN.Name = "DKUBN"
        Me.DKUBN.Visible = False
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(804, 80)
        Me.CntHP.TabIndex = 40
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.cbo回数)
        Me.Panel1.Controls.Add(Me.lbl回数NM)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.lbl回数)
        Me.Panel1.Controls.Add(Me.lblCredit)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtCredit)
        Me.Panel1.Controls.Add(Me.txtTender)
        Me.Panel1.Controls.Add(Me.txt回数)
        Me.Panel1.Controls.Add(Me.cboCredit)
        Me.Panel1.Controls.Add(Me.cboTender)
        Me.Panel1.Controls.Add(Me.lblTenderNM)
        Me.Panel1.Controls.Add(Me.lblCreditNM)
        Me.Panel1.Controls.Add(Me.lbl残金額)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.txt金額)
        Me.Panel1.Location = New System.Drawing.Point(376, 84)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(416, 128)
        Me.Panel1.TabIndex = 1
        '
        'cbo回数
        '
        Me.cbo回数.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo回数.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo回数.FormattingEnabled = True
        Me.cbo回数.Location = New System.Drawing.Point(200, 96)
        Me.cbo回数.Name = "cbo回数"
        Me.cbo回数.Size = New System.Drawing.Size(20, 21)
        Me.cbo回数.TabIndex = 49
        '
        'lbl回数NM
        '
        Me.lbl回数NM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl回数NM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl回数NM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl回数NM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl回数NM.Location = New System.Drawing.Point(220, 96)
        Me.lbl回数NM.Name = "lbl回数NM"
        Me.lbl回数NM.Size = New System.Drawing.Size(184, 21)
        Me.lbl回数NM.TabIndex = 48
        Me.lbl回数NM.Text = "12345678901234567890"
        Me.lbl回数NM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(208, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 26)
        Me.Label2.TabIndex = 47
        Me.Label2.Text = "入力額"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl回数
        '
        Me.lbl回数.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl回数.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl回数.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl回数.Location = New System.Drawing.Point(52, 96)
        Me.lbl回数.Name = "lbl回数"
        Me.lbl回数.Size = New System.Drawing.Size(100, 22)
        Me.lbl回数.TabIndex = 46
        Me.lbl回数.Text = "支払回数"
        Me.lbl回数.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCredit
        '
        Me.lblCredit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCredit.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCredit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCredit.Location = New System.Drawing.Point(52, 72)
        Me.lblCredit.Name = "lblCredit"
        Me.lblCredit.Size = New System.Drawing.Size(100, 22)
        Me.lblCredit.TabIndex = 45
        Me.lblCredit.Text = "クレジット"
        Me.lblCredit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(52, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 22)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "会計種別"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtCredit
        '
        Me.txtCredit.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCredit.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCredit.Location = New System.Drawing.Point(152, 72)
        Me.txtCredit.MaxLength = 4
        Me.txtCredit.Name = "txtCredit"
        Me.txtCredit.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NONE
        Me.txtCredit.NnsDecimal = 0
        Me.txtCredit.NnsDefault = ""
        Me.txtCredit.NnsErrValue = False
        Me.txtCredit.NnsExitCheck = True
        Me.txtCredit.NnsFormat = ""
        Me.txtCredit.NnsMaxByte = CType(32767, Short)
        Me.txtCredit.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtCredit.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtCredit.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.HANSLH
        Me.txtCredit.NnsMsg = "登録がありません"
        Me.txtCredit.NnsNextFocus = True
        Me.txtCredit.NnsOnlyChar = ""
        Me.txtCredit.NnsSelAll = True
        Me.txtCredit.Nnsﾏｲﾅｽ = False
        Me.txtCredit.Size = New System.Drawing.Size(48, 22)
        Me.txtCredit.TabIndex = 2
        Me.txtCredit.Tag = "8"
        Me.txtCredit.Text = "1234"
        Me.txtCredit.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTender
        '
        Me.txtTender.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTender.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTender.Location = New System.Drawing.Point(152, 40)
        Me.txtTender.MaxLength = 4
        Me.txtTender.Name = "txtTender"
        Me.txtTender.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NONE
        Me.txtTender.NnsDecimal = 0
        Me.txtTender.NnsDefault = ""
        Me.txtTender.NnsErrValue = False
        Me.txtTender.NnsExitCheck = True
        Me.txtTender.NnsFormat = ""
        Me.txtTender.NnsMaxByte = CType(32767, Short)
        Me.txtTender.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtTender.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtTender.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.HANSLH
        Me.txtTender.NnsMsg = "会計種別は １ ～ ９９９９ です"
        Me.txtTender.NnsNextFocus = False
        Me.txtTender.NnsOnlyChar = ""
        Me.txtTender.NnsSelAll = True
        Me.txtTender.Nnsﾏｲﾅｽ = False
        Me.txtTender.Size = New System.Drawing.Size(48, 22)
        Me.txtTender.TabIndex = 1
        Me.txtTender.Tag = "8"
        Me.txtTender.Text = "1234"
        Me.txtTender.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt回数
        '
        Me.txt回数.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt回数.Location = New System.Drawing.Point(152, 96)
        Me.txt回数.MaxLength = 2
        Me.txt回数.Name = "txt回数"
        Me.txt回数.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NONE
        Me.txt回数.NnsDecimal = 0
        Me.txt回数.NnsDefault = ""
        Me.txt回数.NnsErrValue = False
        Me.txt回数.NnsExitCheck = True
        Me.txt回数.NnsFormat = ""
        Me.txt回数.NnsMaxByte = CType(32767, Short)
        Me.txt回数.NnsMaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txt回数.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt回数.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.ZENSLH
        Me.txt回数.NnsMsg = ""
        Me.txt回数.NnsNextFocus = False
        Me.txt回数.NnsOnlyChar = ""
        Me.txt回数.NnsSelAll = True
        Me.txt回数.Nnsﾏｲﾅｽ = False
        Me.txt回数.Size = New System.Drawing.Size(48, 22)
        Me.txt回数.TabIndex = 3
        Me.txt回数.Text = "99"
        Me.txt回数.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cboCredit
        '
        Me.cboCredit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCredit.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboCredit.FormattingEnabled = True
        Me.cboCredit.Location = New System.Drawing.Point(200, 72)
        Me.cboCredit.Name = "cboCredit"
        Me.cboCredit.Size = New System.Drawing.Size(20, 21)
        Me.cboCredit.TabIndex = 41
        '
        'cboTender
        '
        Me.cboTender.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTender.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboTender.FormattingEnabled = True
        Me.cboTender.Location = New System.Drawing.Point(200, 40)
        Me.cboTender.Name = "cboTender"
        Me.cboTender.Size = New System.Drawing.Size(20, 21)
        Me.cboTender.TabIndex = 40
        '
        'lblTenderNM
        '
        Me.lblTenderNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblTenderNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTenderNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenderNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblTenderNM.Location = New System.Drawing.Point(220, 40)
        Me.lblTenderNM.Name = "lblTenderNM"
        Me.lblTenderNM.Size = New System.Drawing.Size(184, 21)
        Me.lblTenderNM.TabIndex = 42
        Me.lblTenderNM.Text = "12345678901234567890"
        Me.lblTenderNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblCreditNM
        '
        Me.lblCreditNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblCreditNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCreditNM.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCreditNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblCreditNM.Location = New System.Drawing.Point(220, 72)
        Me.lblCreditNM.Name = "lblCreditNM"
        Me.lblCreditNM.Size = New System.Drawing.Size(184, 21)
        Me.lblCreditNM.TabIndex = 43
        Me.lblCreditNM.Text = "12345678901234567890"
        Me.lblCreditNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl残金額
        '
        Me.lbl残金額.BackColor = System.Drawing.Color.White
        Me.lbl残金額.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl残金額.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl残金額.ForeColor = System.Drawing.Color.Blue
        Me.lbl残金額.Location = New System.Drawing.Point(68, 4)
        Me.lbl残金額.Name = "lbl残金額"
        Me.lbl残金額.Size = New System.Drawing.Size(132, 26)
        Me.lbl残金額.TabIndex = 27
        Me.lbl残金額.Text = "123,456,789"
        Me.lbl残金額.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(4, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(64, 26)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "残金額"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt金額
        '
        Me.txt金額.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt金額.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txt金額.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt金額.Location = New System.Drawing.Point(272, 4)
        Me.txt金額.Name = "txt金額"
        Me.txt金額.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NONE
        Me.txt金額.NnsDecimal = 0
        Me.txt金額.NnsDefault = "0"
        Me.txt金額.NnsErrValue = False
        Me.txt金額.NnsExitCheck = True
        Me.txt金額.NnsFormat = "#,###,###,##0"
        Me.txt金額.NnsMaxByte = CType(32767, Short)
        Me.txt金額.NnsMaxValue = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txt金額.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt金額.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.HANSLH
        Me.txt金額.NnsMsg = ""
        Me.txt金額.NnsNextFocus = True
        Me.txt金額.NnsOnlyChar = ""
        Me.txt金額.NnsSelAll = True
        Me.txt金額.Nnsﾏｲﾅｽ = False
        Me.txt金額.Size = New System.Drawing.Size(132, 26)
        Me.txt金額.TabIndex = 0
        Me.txt金額.Text = "123,456,789"
        Me.txt金額.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel2.Controls.Add(Me.txt小計割引)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txt小計値引)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.lbl売価合計)
        Me.Panel2.Controls.Add(Me.lbl伝票合計)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Location = New System.Drawing.Point(8, 84)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(352, 124)
        Me.Panel2.TabIndex = 0
        '
        'txt小計割引
        '
        Me.txt小計割引.BackColor = System.Drawing.SystemColors.Window
        Me.txt小計割引.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt小計割引.ForeColor = System.Drawing.Color.Red
        Me.txt小計割引.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt小計割引.Location = New System.Drawing.Point(52, 92)
        Me.txt小計割引.MaxLength = 2
        Me.txt小計割引.Name = "txt小計割引"
        Me.txt小計割引.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NONE
        Me.txt小計割引.NnsDecimal = 0
        Me.txt小計割引.NnsDefault = "0"
        Me.txt小計割引.NnsErrValue = False
        Me.txt小計割引.NnsExitCheck = True
        Me.txt小計割引.NnsFormat = ""
        Me.txt小計割引.NnsMaxByte = CType(32767, Short)
        Me.txt小計割引.NnsMaxValue = New Decimal(New Integer() {100, 0, 0, 0})
        Me.txt小計割引.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt小計割引.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.HANSLH
        Me.txt小計割引.NnsMsg = "入力の値が正しくありません"
        Me.txt小計割引.NnsNextFocus = True
        Me.txt小計割引.NnsOnlyChar = ""
        Me.txt小計割引.NnsSelAll = True
        Me.txt小計割引.Nnsﾏｲﾅｽ = False
        Me.txt小計割引.Size = New System.Drawing.Size(44, 22)
        Me.txt小計割引.TabIndex = 0
        Me.txt小計割引.Tag = "5"
        Me.txt小計割引.Text = "12"
        Me.txt小計割引.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt小計割引.Visible = False
        '
        'Label11
        '
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(96, 92)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 22)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "％"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Visible = False
        '
        'Label10
        '
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(8, 92)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(44, 22)
        Me.Label10.TabIndex = 47
        Me.Label10.Text = "割引"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Visible = False
        '
        'txt小計値引
        '
        Me.txt小計値引.Enabled = False
        Me.txt小計値引.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt小計値引.ForeColor = System.Drawing.Color.Red
        Me.txt小計値引.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txt小計値引.Location = New System.Drawing.Point(208, 4)
        Me.txt小計値引.MaxLength = 10
        Me.txt小計値引.Name = "txt小計値引"
        Me.txt小計値引.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.NONE
        Me.txt小計値引.NnsDecimal = 0
        Me.txt小計値引.NnsDefault = "0"
        Me.txt小計値引.NnsErrValue = False
        Me.txt小計値引.NnsExitCheck = True
        Me.txt小計値引.NnsFormat = "#,###,###,##0"
        Me.txt小計値引.NnsMaxByte = CType(32767, Short)
        Me.txt小計値引.NnsMaxValue = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.txt小計値引.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txt小計値引.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.HANSLH
        Me.txt小計値引.NnsMsg = "入力の値が正しくありません"
        Me.txt小計値引.NnsNextFocus = True
        Me.txt小計値引.NnsOnlyChar = ""
        Me.txt小計値引.NnsSelAll = True
        Me.txt小計値引.Nnsﾏｲﾅｽ = False
        Me.txt小計値引.Size = New System.Drawing.Size(132, 22)
        Me.txt小計値引.TabIndex = 1
        Me.txt小計値引.Tag = "5"
        Me.txt小計値引.Text = "12"
        Me.txt小計値引.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt小計値引.Visible = False
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Location = New System.Drawing.Point(124, 4)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(84, 22)
        Me.Label12.TabIndex = 45
        Me.Label12.Text = "小計値引"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = False
        '
        'lbl売価合計
        '
        Me.lbl売価合計.BackColor = System.Drawing.Color.White
        Me.lbl売価合計.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl売価合計.Enabled = False
        Me.lbl売価合計.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl売価合計.Location = New System.Drawing.Point(208, 92)
        Me.lbl売価合計.Name = "lbl売価合計"
        Me.lbl売価合計.Size = New System.Drawing.Size(132, 22)
        Me.lbl売価合計.TabIndex = 44
        Me.lbl売価合計.Text = "123,456,789"
        Me.lbl売価合計.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl売価合計.Visible = False
        '
        'lbl伝票合計
        '
        Me.lbl伝票合計.BackColor = System.Drawing.Color.White
        Me.lbl伝票合計.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl伝票合計.Font = New System.Drawing.Font("ＭＳ ゴシック", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl伝票合計.Location = New System.Drawing.Point(144, 36)
        Me.lbl伝票合計.Name = "lbl伝票合計"
        Me.lbl伝票合計.Size = New System.Drawing.Size(184, 42)
        Me.lbl伝票合計.TabIndex = 43
        Me.lbl伝票合計.Text = "123,456,789"
        Me.lbl伝票合計.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Enabled = False
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(124, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 22)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "売価合計"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'Label6
        '
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(24, 36)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 40)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "伝票合計"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmH0501YA_会計
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.dgv会計)
        Me.Controls.Add(Me.cntFP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmF0501YA_会計"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "F0501YA売上会計入力"
        CType(Me.dgv会計, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cntFP As cntFkeyPanel86.cntFkeyPanel86
    Friend WithEvents dgv会計 As System.Windows.Forms.DataGridView
    Friend WithEvents CntHP As cntHaedPanel86.cntHeadPanel86
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lbl残金額 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt金額 As NnsTextBox.NnsTextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txt小計割引 As NnsTextBox.NnsTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txt小計値引 As NnsTextBox.NnsTextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lbl売価合計 As System.Windows.Forms.Label
    Friend WithEvents lbl伝票合計 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lbl回数 As System.Windows.Forms.Label
    Friend WithEvents lblCredit As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCredit As NnsTextBox.NnsTextBox
    Friend WithEvents txtTender As NnsTextBox.NnsTextBox
    Friend WithEvents txt回数 As NnsTextBox.NnsTextBox
    Friend WithEvents cboCredit As System.Windows.Forms.ComboBox
    Friend WithEvents cboTender As System.Windows.Forms.ComboBox
    Friend WithEvents lblTenderNM As System.Windows.Forms.Label
    Friend WithEvents lblCreditNM As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbo回数 As System.Windows.Forms.ComboBox
    Friend WithEvents lbl回数NM As System.Windows.Forms.Label
    Friend WithEvents TENDER As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KINGAKU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CREDIT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CREDIT_NM As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KAISU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DELETE As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents DKUBN As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
