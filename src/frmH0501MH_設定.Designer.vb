<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmH0501MH_設定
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
        Me.CntFP = New cntFkeyPanel86.cntFkeyPanel86()
        Me.CntHP = New cntHaedPanel86.cntHeadPanel86()
        Me.lblSDate = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmbUse1 = New System.Windows.Forms.ComboBox()
        Me.cmbUse2 = New System.Windows.Forms.ComboBox()
        Me.cmbUse3 = New System.Windows.Forms.ComboBox()
        Me.cmbUse4 = New System.Windows.Forms.ComboBox()
        Me.cmbUse5 = New System.Windows.Forms.ComboBox()
        Me.cmbUse6 = New System.Windows.Forms.ComboBox()
        Me.cmbUse7 = New System.Windows.Forms.ComboBox()
        Me.cmbUse8 = New System.Windows.Forms.ComboBox()
        Me.cmbUse9 = New System.Windows.Forms.ComboBox()
        Me.cmbInit1 = New System.Windows.Forms.ComboBox()
        Me.cmbInit2 = New System.Windows.Forms.ComboBox()
        Me.cmbInit3 = New System.Windows.Forms.ComboBox()
        Me.cmbInit4 = New System.Windows.Forms.ComboBox()
        Me.cmbInit5 = New System.Windows.Forms.ComboBox()
        Me.cmbInit6 = New System.Windows.Forms.ComboBox()
        Me.cmbInit7 = New System.Windows.Forms.ComboBox()
        Me.cmbInit8 = New System.Windows.Forms.ComboBox()
        Me.cmbInit9 = New System.Windows.Forms.ComboBox()
        Me.txtValue1 = New NnsTextBox.NnsTextBox()
        Me.txtValue2 = New NnsTextBox.NnsTextBox()
        Me.txtValue3 = New NnsTextBox.NnsTextBox()
        Me.txtValue4 = New NnsTextBox.NnsTextBox()
        Me.txtValue5 = New NnsTextBox.NnsTextBox()
        Me.txtValue6 = New NnsTextBox.NnsTextBox()
        Me.txtValue7 = New NnsTextBox.NnsTextBox()
        Me.txtValue8 = New NnsTextBox.NnsTextBox()
        Me.txtValue9 = New NnsTextBox.NnsTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbn10 = New System.Windows.Forms.RadioButton()
        Me.rbn9 = New System.Windows.Forms.RadioButton()
        Me.rbn8 = New System.Windows.Forms.RadioButton()
        Me.rbn7 = New System.Windows.Forms.RadioButton()
        Me.rbn6 = New System.Windows.Forms.RadioButton()
        Me.rbn5 = New System.Windows.Forms.RadioButton()
        Me.rbn4 = New System.Windows.Forms.RadioButton()
        Me.rbn3 = New System.Windows.Forms.RadioButton()
        Me.rbn2 = New System.Windows.Forms.RadioButton()
        Me.rbn1 = New System.Windows.Forms.RadioButton()
        Me.txtValue10 = New NnsTextBox.NnsTextBox()
        Me.cmbInit10 = New System.Windows.Forms.ComboBox()
        Me.cmbUse10 = New System.Windows.Forms.ComboBox()
        Me.lblLine = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 480)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(800, 99)
        Me.CntFP.TabIndex = 0
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(804, 80)
        Me.CntHP.TabIndex = 1
        '
        'lblSDate
        '
        Me.lblSDate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSDate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSDate.Location = New System.Drawing.Point(72, 140)
        Me.lblSDate.Name = "lblSDate"
        Me.lblSDate.Size = New System.Drawing.Size(88, 21)
        Me.lblSDate.TabIndex = 51
        Me.lblSDate.Text = "区分:"
        Me.lblSDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(72, 204)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 21)
        Me.Label1.TabIndex = 53
        Me.Label1.Text = "店舗:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(60, 172)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 21)
        Me.Label2.TabIndex = 52
        Me.Label2.Text = "伝票印刷:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(72, 236)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 21)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "得意先:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(72, 268)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 21)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "客層:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(72, 300)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 21)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "担当者:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(72, 332)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 21)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "備考:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(72, 364)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 21)
        Me.Label7.TabIndex = 58
        Me.Label7.Text = "レジ番号:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(72, 396)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 21)
        Me.Label8.TabIndex = 59
        Me.Label8.Text = "売上日付:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Location = New System.Drawing.Point(72, 428)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 21)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "伝票番号:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(248, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 21)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "使用"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(328, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(68, 37)
        Me.Label11.TabIndex = 63
        Me.Label11.Text = "実行後の初期化"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Location = New System.Drawing.Point(160, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 33)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "実行後の　フォーカス"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Location = New System.Drawing.Point(416, 112)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(60, 21)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "初期値"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmbUse1
        '
        Me.cmbUse1.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbUse1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUse1.Enabled = False
        Me.cmbUse1.FormattingEnabled = True
        Me.cmbUse1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbUse1.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbUse1.Location = New System.Drawing.Point(248, 144)
        Me.cmbUse1.Name = "cmbUse1"
        Me.cmbUse1.Size = New System.Drawing.Size(72, 20)
        Me.cmbUse1.TabIndex = 0
        Me.cmbUse1.Tag = "1"
        '
        'cmbUse2
        '
        Me.cmbUse2.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbUse2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUse2.FormattingEnabled = True
        Me.cmbUse2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbUse2.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbUse2.Location = New System.Drawing.Point(248, 176)
        Me.cmbUse2.Name = "cmbUse2"
        Me.cmbUse2.Size = New System.Drawing.Size(72, 20)
        Me.cmbUse2.TabIndex = 1
        Me.cmbUse2.Tag = "1"
        '
        'cmbUse3
        '
        Me.cmbUse3.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbUse3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUse3.Enabled = False
        Me.cmbUse3.FormattingEnabled = True
        Me.cmbUse3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbUse3.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbUse3.Location = New System.Drawing.Point(248, 208)
        Me.cmbUse3.Name = "cmbUse3"
        Me.cmbUse3.Size = New System.Drawing.Size(72, 20)
        Me.cmbUse3.TabIndex = 2
        Me.cmbUse3.Tag = "1"
        '
        'cmbUse4
        '
        Me.cmbUse4.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbUse4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUse4.Enabled = False
        Me.cmbUse4.FormattingEnabled = True
        Me.cmbUse4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbUse4.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbUse4.Location = New System.Drawing.Point(248, 240)
        Me.cmbUse4.Name = "cmbUse4"
        Me.cmbUse4.Size = New System.Drawing.Size(72, 20)
        Me.cmbUse4.TabIndex = 3
        Me.cmbUse4.Tag = "1"
        '
        'cmbUse5
        '
        Me.cmbUse5.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbUse5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUse5.Enabled = False
        Me.cmbUse5.FormattingEnabled = True
        Me.cmbUse5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbUse5.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbUse5.Location = New System.Drawing.Point(248, 272)
        Me.cmbUse5.Name = "cmbUse5"
        Me.cmbUse5.Size = New System.Drawing.Size(72, 20)
        Me.cmbUse5.TabIndex = 4
        Me.cmbUse5.Tag = "1"
        '
        'cmbUse6
        '
        Me.cmbUse6.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbUse6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUse6.Enabled = False
        Me.cmbUse6.FormattingEnabled = True
        Me.cmbUse6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbUse6.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbUse6.Location = New System.Drawing.Point(248, 304)
        Me.cmbUse6.Name = "cmbUse6"
        Me.cmbUse6.Size = New System.Drawing.Size(72, 20)
        Me.cmbUse6.TabIndex = 5
        Me.cmbUse6.Tag = "1"
        '
        'cmbUse7
        '
        Me.cmbUse7.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbUse7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUse7.Enabled = False
        Me.cmbUse7.FormattingEnabled = True
        Me.cmbUse7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbUse7.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbUse7.Location = New System.Drawing.Point(248, 336)
        Me.cmbUse7.Name = "cmbUse7"
        Me.cmbUse7.Size = New System.Drawing.Size(72, 20)
        Me.cmbUse7.TabIndex = 6
        Me.cmbUse7.Tag = "1"
        '
        'cmbUse8
        '
        Me.cmbUse8.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbUse8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUse8.Enabled = False
        Me.cmbUse8.FormattingEnabled = True
        Me.cmbUse8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbUse8.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbUse8.Location = New System.Drawing.Point(248, 368)
        Me.cmbUse8.Name = "cmbUse8"
        Me.cmbUse8.Size = New System.Drawing.Size(72, 20)
        Me.cmbUse8.TabIndex = 7
        Me.cmbUse8.Tag = "1"
        '
        'cmbUse9
        '
        Me.cmbUse9.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbUse9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUse9.Enabled = False
        Me.cmbUse9.FormattingEnabled = True
        Me.cmbUse9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbUse9.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbUse9.Location = New System.Drawing.Point(248, 400)
        Me.cmbUse9.Name = "cmbUse9"
        Me.cmbUse9.Size = New System.Drawing.Size(72, 20)
        Me.cmbUse9.TabIndex = 8
        Me.cmbUse9.Tag = "1"
        '
        'cmbInit1
        '
        Me.cmbInit1.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbInit1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInit1.FormattingEnabled = True
        Me.cmbInit1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbInit1.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbInit1.Location = New System.Drawing.Point(328, 144)
        Me.cmbInit1.Name = "cmbInit1"
        Me.cmbInit1.Size = New System.Drawing.Size(72, 20)
        Me.cmbInit1.TabIndex = 10
        Me.cmbInit1.Tag = "1"
        '
        'cmbInit2
        '
        Me.cmbInit2.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbInit2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInit2.FormattingEnabled = True
        Me.cmbInit2.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbInit2.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbInit2.Location = New System.Drawing.Point(328, 176)
        Me.cmbInit2.Name = "cmbInit2"
        Me.cmbInit2.Size = New System.Drawing.Size(72, 20)
        Me.cmbInit2.TabIndex = 11
        Me.cmbInit2.Tag = "1"
        '
        'cmbInit3
        '
        Me.cmbInit3.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbInit3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInit3.FormattingEnabled = True
        Me.cmbInit3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbInit3.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbInit3.Location = New System.Drawing.Point(328, 208)
        Me.cmbInit3.Name = "cmbInit3"
        Me.cmbInit3.Size = New System.Drawing.Size(72, 20)
        Me.cmbInit3.TabIndex = 12
        Me.cmbInit3.Tag = "1"
        '
        'cmbInit4
        '
        Me.cmbInit4.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbInit4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInit4.FormattingEnabled = True
        Me.cmbInit4.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbInit4.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbInit4.Location = New System.Drawing.Point(328, 240)
        Me.cmbInit4.Name = "cmbInit4"
        Me.cmbInit4.Size = New System.Drawing.Size(72, 20)
        Me.cmbInit4.TabIndex = 13
        Me.cmbInit4.Tag = "1"
        '
        'cmbInit5
        '
        Me.cmbInit5.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbInit5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInit5.FormattingEnabled = True
        Me.cmbInit5.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbInit5.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbInit5.Location = New System.Drawing.Point(328, 272)
        Me.cmbInit5.Name = "cmbInit5"
        Me.cmbInit5.Size = New System.Drawing.Size(72, 20)
        Me.cmbInit5.TabIndex = 14
        Me.cmbInit5.Tag = "1"
        '
        'cmbInit6
        '
        Me.cmbInit6.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbInit6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInit6.FormattingEnabled = True
        Me.cmbInit6.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbInit6.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbInit6.Location = New System.Drawing.Point(328, 304)
        Me.cmbInit6.Name = "cmbInit6"
        Me.cmbInit6.Size = New System.Drawing.Size(72, 20)
        Me.cmbInit6.TabIndex = 15
        Me.cmbInit6.Tag = "1"
        '
        'cmbInit7
        '
        Me.cmbInit7.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbInit7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInit7.FormattingEnabled = True
        Me.cmbInit7.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbInit7.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbInit7.Location = New System.Drawing.Point(328, 336)
        Me.cmbInit7.Name = "cmbInit7"
        Me.cmbInit7.Size = New System.Drawing.Size(72, 20)
        Me.cmbInit7.TabIndex = 16
        Me.cmbInit7.Tag = "1"
        '
        'cmbInit8
        '
        Me.cmbInit8.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbInit8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInit8.FormattingEnabled = True
        Me.cmbInit8.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbInit8.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbInit8.Location = New System.Drawing.Point(328, 368)
        Me.cmbInit8.Name = "cmbInit8"
        Me.cmbInit8.Size = New System.Drawing.Size(72, 20)
        Me.cmbInit8.TabIndex = 17
        Me.cmbInit8.Tag = "1"
        '
        'cmbInit9
        '
        Me.cmbInit9.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbInit9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInit9.FormattingEnabled = True
        Me.cmbInit9.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbInit9.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbInit9.Location = New System.Drawing.Point(328, 400)
        Me.cmbInit9.Name = "cmbInit9"
        Me.cmbInit9.Size = New System.Drawing.Size(72, 20)
        Me.cmbInit9.TabIndex = 18
        Me.cmbInit9.Tag = "1"
        '
        'txtValue1
        '
        Me.txtValue1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtValue1.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtValue1.Location = New System.Drawing.Point(412, 144)
        Me.txtValue1.MaxLength = 1
        Me.txtValue1.Name = "txtValue1"
        Me.txtValue1.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.文字_数字
        Me.txtValue1.NnsDecimal = CType(0, Short)
        Me.txtValue1.NnsDefault = "0"
        Me.txtValue1.NnsErrValue = False
        Me.txtValue1.NnsExitCheck = True
        Me.txtValue1.NnsFormat = "0"
        Me.txtValue1.NnsMaxByte = CType(32767, Short)
        Me.txtValue1.NnsMaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtValue1.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtValue1.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数字
        Me.txtValue1.NnsMsg = "入力の値が正しくありません"
        Me.txtValue1.NnsNextFocus = True
        Me.txtValue1.NnsOnlyChar = "01"
        Me.txtValue1.NnsSelAll = True
        Me.txtValue1.Nnsﾏｲﾅｽ = False
        Me.txtValue1.Size = New System.Drawing.Size(28, 22)
        Me.txtValue1.TabIndex = 20
        Me.txtValue1.Tag = "4"
        Me.txtValue1.Text = "1"
        Me.txtValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtValue2
        '
        Me.txtValue2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtValue2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtValue2.Location = New System.Drawing.Point(412, 176)
        Me.txtValue2.MaxLength = 1
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.文字_数字
        Me.txtValue2.NnsDecimal = CType(0, Short)
        Me.txtValue2.NnsDefault = "0"
        Me.txtValue2.NnsErrValue = False
        Me.txtValue2.NnsExitCheck = True
        Me.txtValue2.NnsFormat = "0"
        Me.txtValue2.NnsMaxByte = CType(32767, Short)
        Me.txtValue2.NnsMaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtValue2.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtValue2.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数字
        Me.txtValue2.NnsMsg = "入力の値が正しくありません"
        Me.txtValue2.NnsNextFocus = True
        Me.txtValue2.NnsOnlyChar = "01"
        Me.txtValue2.NnsSelAll = True
        Me.txtValue2.Nnsﾏｲﾅｽ = False
        Me.txtValue2.Size = New System.Drawing.Size(28, 22)
        Me.txtValue2.TabIndex = 21
        Me.txtValue2.Tag = "4"
        Me.txtValue2.Text = "1"
        Me.txtValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtValue3
        '
        Me.txtValue3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtValue3.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtValue3.Location = New System.Drawing.Point(412, 208)
        Me.txtValue3.MaxLength = 5
        Me.txtValue3.Name = "txtValue3"
        Me.txtValue3.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.文字_数字
        Me.txtValue3.NnsDecimal = CType(0, Short)
        Me.txtValue3.NnsDefault = ""
        Me.txtValue3.NnsErrValue = False
        Me.txtValue3.NnsExitCheck = True
        Me.txtValue3.NnsFormat = "0"
        Me.txtValue3.NnsMaxByte = CType(32767, Short)
        Me.txtValue3.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtValue3.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtValue3.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数字
        Me.txtValue3.NnsMsg = "入力の値が正しくありません"
        Me.txtValue3.NnsNextFocus = True
        Me.txtValue3.NnsOnlyChar = ""
        Me.txtValue3.NnsSelAll = True
        Me.txtValue3.Nnsﾏｲﾅｽ = False
        Me.txtValue3.Size = New System.Drawing.Size(72, 22)
        Me.txtValue3.TabIndex = 22
        Me.txtValue3.Tag = "4"
        Me.txtValue3.Text = "12345"
        Me.txtValue3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue4
        '
        Me.txtValue4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtValue4.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtValue4.Location = New System.Drawing.Point(412, 240)
        Me.txtValue4.MaxLength = 5
        Me.txtValue4.Name = "txtValue4"
        Me.txtValue4.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.文字_数字
        Me.txtValue4.NnsDecimal = CType(0, Short)
        Me.txtValue4.NnsDefault = ""
        Me.txtValue4.NnsErrValue = False
        Me.txtValue4.NnsExitCheck = True
        Me.txtValue4.NnsFormat = "0"
        Me.txtValue4.NnsMaxByte = CType(32767, Short)
        Me.txtValue4.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtValue4.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtValue4.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数字
        Me.txtValue4.NnsMsg = "入力の値が正しくありません"
        Me.txtValue4.NnsNextFocus = True
        Me.txtValue4.NnsOnlyChar = ""
        Me.txtValue4.NnsSelAll = True
        Me.txtValue4.Nnsﾏｲﾅｽ = False
        Me.txtValue4.Size = New System.Drawing.Size(72, 22)
        Me.txtValue4.TabIndex = 23
        Me.txtValue4.Tag = "4"
        Me.txtValue4.Text = "12345"
        Me.txtValue4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue5
        '
        Me.txtValue5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtValue5.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtValue5.Location = New System.Drawing.Point(412, 272)
        Me.txtValue5.MaxLength = 3
        Me.txtValue5.Name = "txtValue5"
        Me.txtValue5.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.文字_数字
        Me.txtValue5.NnsDecimal = CType(0, Short)
        Me.txtValue5.NnsDefault = ""
        Me.txtValue5.NnsErrValue = False
        Me.txtValue5.NnsExitCheck = True
        Me.txtValue5.NnsFormat = "0"
        Me.txtValue5.NnsMaxByte = CType(32767, Short)
        Me.txtValue5.NnsMaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtValue5.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtValue5.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数字
        Me.txtValue5.NnsMsg = "入力の値が正しくありません"
        Me.txtValue5.NnsNextFocus = True
        Me.txtValue5.NnsOnlyChar = ""
        Me.txtValue5.NnsSelAll = True
        Me.txtValue5.Nnsﾏｲﾅｽ = False
        Me.txtValue5.Size = New System.Drawing.Size(72, 22)
        Me.txtValue5.TabIndex = 24
        Me.txtValue5.Tag = "4"
        Me.txtValue5.Text = "123"
        Me.txtValue5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue6
        '
        Me.txtValue6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtValue6.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtValue6.Location = New System.Drawing.Point(412, 304)
        Me.txtValue6.MaxLength = 5
        Me.txtValue6.Name = "txtValue6"
        Me.txtValue6.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.文字_数字
        Me.txtValue6.NnsDecimal = CType(0, Short)
        Me.txtValue6.NnsDefault = ""
        Me.txtValue6.NnsErrValue = False
        Me.txtValue6.NnsExitCheck = True
        Me.txtValue6.NnsFormat = "0"
        Me.txtValue6.NnsMaxByte = CType(32767, Short)
        Me.txtValue6.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtValue6.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtValue6.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数字
        Me.txtValue6.NnsMsg = "入力の値が正しくありません"
        Me.txtValue6.NnsNextFocus = True
        Me.txtValue6.NnsOnlyChar = ""
        Me.txtValue6.NnsSelAll = True
        Me.txtValue6.Nnsﾏｲﾅｽ = False
        Me.txtValue6.Size = New System.Drawing.Size(72, 22)
        Me.txtValue6.TabIndex = 25
        Me.txtValue6.Tag = "4"
        Me.txtValue6.Text = "12345"
        Me.txtValue6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue7
        '
        Me.txtValue7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtValue7.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.txtValue7.Location = New System.Drawing.Point(412, 336)
        Me.txtValue7.MaxLength = 0
        Me.txtValue7.Name = "txtValue7"
        Me.txtValue7.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.文字_数字
        Me.txtValue7.NnsDecimal = CType(0, Short)
        Me.txtValue7.NnsDefault = "0"
        Me.txtValue7.NnsErrValue = False
        Me.txtValue7.NnsExitCheck = True
        Me.txtValue7.NnsFormat = ""
        Me.txtValue7.NnsMaxByte = CType(32767, Short)
        Me.txtValue7.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtValue7.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtValue7.NnsMode = CType(0, NnsTextBox.NnsTextBox.USE_MODE)
        Me.txtValue7.NnsMsg = ""
        Me.txtValue7.NnsNextFocus = True
        Me.txtValue7.NnsOnlyChar = ""
        Me.txtValue7.NnsSelAll = True
        Me.txtValue7.Nnsﾏｲﾅｽ = False
        Me.txtValue7.Size = New System.Drawing.Size(192, 22)
        Me.txtValue7.TabIndex = 26
        Me.txtValue7.Tag = "4"
        Me.txtValue7.Text = "-----"
        '
        'txtValue8
        '
        Me.txtValue8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtValue8.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtValue8.Location = New System.Drawing.Point(412, 368)
        Me.txtValue8.MaxLength = 4
        Me.txtValue8.Name = "txtValue8"
        Me.txtValue8.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.文字_数字
        Me.txtValue8.NnsDecimal = CType(0, Short)
        Me.txtValue8.NnsDefault = ""
        Me.txtValue8.NnsErrValue = False
        Me.txtValue8.NnsExitCheck = True
        Me.txtValue8.NnsFormat = "0"
        Me.txtValue8.NnsMaxByte = CType(32767, Short)
        Me.txtValue8.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtValue8.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtValue8.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数字
        Me.txtValue8.NnsMsg = "入力の値が正しくありません"
        Me.txtValue8.NnsNextFocus = True
        Me.txtValue8.NnsOnlyChar = ""
        Me.txtValue8.NnsSelAll = True
        Me.txtValue8.Nnsﾏｲﾅｽ = False
        Me.txtValue8.Size = New System.Drawing.Size(72, 22)
        Me.txtValue8.TabIndex = 27
        Me.txtValue8.Tag = "4"
        Me.txtValue8.Text = "1234"
        Me.txtValue8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtValue9
        '
        Me.txtValue9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtValue9.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtValue9.Location = New System.Drawing.Point(412, 400)
        Me.txtValue9.MaxLength = 1
        Me.txtValue9.Name = "txtValue9"
        Me.txtValue9.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.文字_数字
        Me.txtValue9.NnsDecimal = CType(0, Short)
        Me.txtValue9.NnsDefault = ""
        Me.txtValue9.NnsErrValue = False
        Me.txtValue9.NnsExitCheck = True
        Me.txtValue9.NnsFormat = ""
        Me.txtValue9.NnsMaxByte = CType(32767, Short)
        Me.txtValue9.NnsMaxValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtValue9.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtValue9.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数字
        Me.txtValue9.NnsMsg = "入力の値が正しくありません"
        Me.txtValue9.NnsNextFocus = True
        Me.txtValue9.NnsOnlyChar = "01"
        Me.txtValue9.NnsSelAll = True
        Me.txtValue9.Nnsﾏｲﾅｽ = False
        Me.txtValue9.Size = New System.Drawing.Size(28, 22)
        Me.txtValue9.TabIndex = 28
        Me.txtValue9.Tag = "4"
        Me.txtValue9.Text = "1"
        Me.txtValue9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbn10)
        Me.GroupBox1.Controls.Add(Me.rbn9)
        Me.GroupBox1.Controls.Add(Me.rbn8)
        Me.GroupBox1.Controls.Add(Me.rbn7)
        Me.GroupBox1.Controls.Add(Me.rbn6)
        Me.GroupBox1.Controls.Add(Me.rbn5)
        Me.GroupBox1.Controls.Add(Me.rbn4)
        Me.GroupBox1.Controls.Add(Me.rbn3)
        Me.GroupBox1.Controls.Add(Me.rbn2)
        Me.GroupBox1.Controls.Add(Me.rbn1)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(172, 132)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(52, 320)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.TabStop = False
        '
        'rbn10
        '
        Me.rbn10.AutoSize = True
        Me.rbn10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn10.Location = New System.Drawing.Point(20, 300)
        Me.rbn10.Name = "rbn10"
        Me.rbn10.Size = New System.Drawing.Size(14, 13)
        Me.rbn10.TabIndex = 9
        Me.rbn10.TabStop = True
        Me.rbn10.UseVisualStyleBackColor = True
        '
        'rbn9
        '
        Me.rbn9.AutoSize = True
        Me.rbn9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn9.Location = New System.Drawing.Point(20, 268)
        Me.rbn9.Name = "rbn9"
        Me.rbn9.Size = New System.Drawing.Size(14, 13)
        Me.rbn9.TabIndex = 8
        Me.rbn9.TabStop = True
        Me.rbn9.UseVisualStyleBackColor = True
        '
        'rbn8
        '
        Me.rbn8.AutoSize = True
        Me.rbn8.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn8.Location = New System.Drawing.Point(20, 236)
        Me.rbn8.Name = "rbn8"
        Me.rbn8.Size = New System.Drawing.Size(14, 13)
        Me.rbn8.TabIndex = 7
        Me.rbn8.TabStop = True
        Me.rbn8.UseVisualStyleBackColor = True
        '
        'rbn7
        '
        Me.rbn7.AutoSize = True
        Me.rbn7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn7.Location = New System.Drawing.Point(20, 204)
        Me.rbn7.Name = "rbn7"
        Me.rbn7.Size = New System.Drawing.Size(14, 13)
        Me.rbn7.TabIndex = 6
        Me.rbn7.TabStop = True
        Me.rbn7.UseVisualStyleBackColor = True
        '
        'rbn6
        '
        Me.rbn6.AutoSize = True
        Me.rbn6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn6.Location = New System.Drawing.Point(20, 172)
        Me.rbn6.Name = "rbn6"
        Me.rbn6.Size = New System.Drawing.Size(14, 13)
        Me.rbn6.TabIndex = 5
        Me.rbn6.TabStop = True
        Me.rbn6.UseVisualStyleBackColor = True
        '
        'rbn5
        '
        Me.rbn5.AutoSize = True
        Me.rbn5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn5.Location = New System.Drawing.Point(20, 140)
        Me.rbn5.Name = "rbn5"
        Me.rbn5.Size = New System.Drawing.Size(14, 13)
        Me.rbn5.TabIndex = 4
        Me.rbn5.TabStop = True
        Me.rbn5.UseVisualStyleBackColor = True
        '
        'rbn4
        '
        Me.rbn4.AutoSize = True
        Me.rbn4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn4.Location = New System.Drawing.Point(20, 108)
        Me.rbn4.Name = "rbn4"
        Me.rbn4.Size = New System.Drawing.Size(14, 13)
        Me.rbn4.TabIndex = 3
        Me.rbn4.TabStop = True
        Me.rbn4.UseVisualStyleBackColor = True
        '
        'rbn3
        '
        Me.rbn3.AutoSize = True
        Me.rbn3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn3.Location = New System.Drawing.Point(20, 76)
        Me.rbn3.Name = "rbn3"
        Me.rbn3.Size = New System.Drawing.Size(14, 13)
        Me.rbn3.TabIndex = 2
        Me.rbn3.TabStop = True
        Me.rbn3.UseVisualStyleBackColor = True
        '
        'rbn2
        '
        Me.rbn2.AutoSize = True
        Me.rbn2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn2.Location = New System.Drawing.Point(20, 44)
        Me.rbn2.Name = "rbn2"
        Me.rbn2.Size = New System.Drawing.Size(14, 13)
        Me.rbn2.TabIndex = 1
        Me.rbn2.TabStop = True
        Me.rbn2.UseVisualStyleBackColor = True
        '
        'rbn1
        '
        Me.rbn1.AutoSize = True
        Me.rbn1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbn1.Location = New System.Drawing.Point(20, 12)
        Me.rbn1.Name = "rbn1"
        Me.rbn1.Size = New System.Drawing.Size(14, 13)
        Me.rbn1.TabIndex = 0
        Me.rbn1.TabStop = True
        Me.rbn1.UseVisualStyleBackColor = True
        '
        'txtValue10
        '
        Me.txtValue10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtValue10.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txtValue10.Location = New System.Drawing.Point(412, 432)
        Me.txtValue10.MaxLength = 5
        Me.txtValue10.Name = "txtValue10"
        Me.txtValue10.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.文字_数字
        Me.txtValue10.NnsDecimal = CType(0, Short)
        Me.txtValue10.NnsDefault = ""
        Me.txtValue10.NnsErrValue = False
        Me.txtValue10.NnsExitCheck = True
        Me.txtValue10.NnsFormat = "0"
        Me.txtValue10.NnsMaxByte = CType(32767, Short)
        Me.txtValue10.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtValue10.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtValue10.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.数字
        Me.txtValue10.NnsMsg = "入力の値が正しくありません"
        Me.txtValue10.NnsNextFocus = True
        Me.txtValue10.NnsOnlyChar = ""
        Me.txtValue10.NnsSelAll = True
        Me.txtValue10.Nnsﾏｲﾅｽ = False
        Me.txtValue10.Size = New System.Drawing.Size(72, 22)
        Me.txtValue10.TabIndex = 29
        Me.txtValue10.Tag = "4"
        Me.txtValue10.Text = "12345"
        Me.txtValue10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbInit10
        '
        Me.cmbInit10.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbInit10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbInit10.FormattingEnabled = True
        Me.cmbInit10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbInit10.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbInit10.Location = New System.Drawing.Point(328, 432)
        Me.cmbInit10.Name = "cmbInit10"
        Me.cmbInit10.Size = New System.Drawing.Size(72, 20)
        Me.cmbInit10.TabIndex = 19
        Me.cmbInit10.Tag = "1"
        '
        'cmbUse10
        '
        Me.cmbUse10.AutoCompleteCustomSource.AddRange(New String() {"01(仕入)", "02(返品)", "03(値引)", "04(現金仕入)", "05(現金返品)"})
        Me.cmbUse10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUse10.Enabled = False
        Me.cmbUse10.FormattingEnabled = True
        Me.cmbUse10.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.cmbUse10.Items.AddRange(New Object() {"する", "しない"})
        Me.cmbUse10.Location = New System.Drawing.Point(248, 432)
        Me.cmbUse10.Name = "cmbUse10"
        Me.cmbUse10.Size = New System.Drawing.Size(72, 20)
        Me.cmbUse10.TabIndex = 9
        Me.cmbUse10.Tag = "1"
        '
        'lblLine
        '
        Me.lblLine.BackColor = System.Drawing.Color.Black
        Me.lblLine.Location = New System.Drawing.Point(60, 132)
        Me.lblLine.Name = "lblLine"
        Me.lblLine.Size = New System.Drawing.Size(680, 2)
        Me.lblLine.TabIndex = 70
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label14.Location = New System.Drawing.Point(452, 176)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(192, 20)
        Me.Label14.TabIndex = 68
        Me.Label14.Text = " 0:ﾁｪｯｸなし　1:ﾁｪｯｸあり"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label18
        '
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label18.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label18.Location = New System.Drawing.Point(452, 144)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(192, 21)
        Me.Label18.TabIndex = 67
        Me.Label18.Text = " 0:売上  1:返品"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label12.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label12.Location = New System.Drawing.Point(452, 400)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(264, 21)
        Me.Label12.TabIndex = 87
        Me.Label12.Text = " 0:初期値なし  1: 本日を初期値とします"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmH0501MH_設定
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(796, 573)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.lblLine)
        Me.Controls.Add(Me.txtValue10)
        Me.Controls.Add(Me.cmbInit10)
        Me.Controls.Add(Me.cmbUse10)
        Me.Controls.Add(Me.txtValue9)
        Me.Controls.Add(Me.txtValue8)
        Me.Controls.Add(Me.txtValue7)
        Me.Controls.Add(Me.txtValue6)
        Me.Controls.Add(Me.txtValue5)
        Me.Controls.Add(Me.txtValue4)
        Me.Controls.Add(Me.txtValue3)
        Me.Controls.Add(Me.txtValue2)
        Me.Controls.Add(Me.txtValue1)
        Me.Controls.Add(Me.cmbInit9)
        Me.Controls.Add(Me.cmbInit8)
        Me.Controls.Add(Me.cmbInit7)
        Me.Controls.Add(Me.cmbInit6)
        Me.Controls.Add(Me.cmbInit5)
        Me.Controls.Add(Me.cmbInit4)
        Me.Controls.Add(Me.cmbInit3)
        Me.Controls.Add(Me.cmbInit2)
        Me.Controls.Add(Me.cmbInit1)
        Me.Controls.Add(Me.cmbUse9)
        Me.Controls.Add(Me.cmbUse8)
        Me.Controls.Add(Me.cmbUse7)
        Me.Controls.Add(Me.cmbUse6)
        Me.Controls.Add(Me.cmbUse5)
        Me.Controls.Add(Me.cmbUse4)
        Me.Controls.Add(Me.cmbUse3)
        Me.Controls.Add(Me.cmbUse2)
        Me.Controls.Add(Me.cmbUse1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblSDate)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "frmF0501YA_設定"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "運用設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CntFP As cntFkeyPanel86.cntFkeyPanel86
    Friend WithEvents CntHP As cntHaedPanel86.cntHeadPanel86
    Friend WithEvents lblSDate As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbUse1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUse2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUse3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUse4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUse5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUse6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUse7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUse8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUse9 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInit1 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInit2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInit3 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInit4 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInit5 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInit6 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInit7 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInit8 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbInit9 As System.Windows.Forms.ComboBox
    Friend WithEvents txtValue1 As NnsTextBox.NnsTextBox
    Friend WithEvents txtValue2 As NnsTextBox.NnsTextBox
    Friend WithEvents txtValue3 As NnsTextBox.NnsTextBox
    Friend WithEvents txtValue4 As NnsTextBox.NnsTextBox
    Friend WithEvents txtValue5 As NnsTextBox.NnsTextBox
    Friend WithEvents txtValue6 As NnsTextBox.NnsTextBox
    Friend WithEvents txtValue7 As NnsTextBox.NnsTextBox
    Friend WithEvents txtValue8 As NnsTextBox.NnsTextBox
    Friend WithEvents txtValue9 As NnsTextBox.NnsTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbn1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn9 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn8 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbn6 As System.Windows.Forms.RadioButton
    Friend WithEvents txtValue10 As NnsTextBox.NnsTextBox
    Friend WithEvents cmbInit10 As System.Windows.Forms.ComboBox
    Friend WithEvents cmbUse10 As System.Windows.Forms.ComboBox
    Friend WithEvents rbn10 As System.Windows.Forms.RadioButton
    Friend WithEvents lblLine As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
