<Global.System.ComponentModel.ToolboxItem(True), _
 Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Template_F0501YA
    Inherits GrapeCity.Win.MultiRow.Template

    'コンポーネント デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'メモ: 以下のプロシージャは、コンポーネント デザイナーで必要です。
    'コンポーネント デザイナーを使用して変更を行ってください。
    'コード エディターを使って変更しないでください。
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell1_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell2_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell3_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell4_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border11 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell5_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border16 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell6_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell7_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell8_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border10 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell9_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell10_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border12 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell11_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border17 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell12_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border18 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell13_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border19 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell14_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border20 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell15_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border21 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ColumnHeaderCell16_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim JAN_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border62 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim SIIRE_NM_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border66 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim ITEM_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border90 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim SIZE_A_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border74 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim HKIN_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border78 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim WARIBIKI_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border86 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim KISETU_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border88 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim chkDelete_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border91 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim JAN_NM_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border63 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim HINBAN_CD_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border29 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim COLOR_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border35 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim KOSU_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim URKIN_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border52 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim NEBIKI_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border46 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim URKEI_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border38 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Dim RowHeaderCell1_Style As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle
        Dim Border13 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border
        Me.ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection
        Me.ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell10 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell11 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell12 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell13 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell14 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell15 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.ColumnHeaderCell16 = New GrapeCity.Win.MultiRow.ColumnHeaderCell
        Me.JAN = New GrapeCity.Win.MultiRow.NumericUpDownCell
        Me.SIIRE_NM = New GrapeCity.Win.MultiRow.LabelCell
        Me.ITEM = New GrapeCity.Win.MultiRow.LabelCell
        Me.SIZE_A = New GrapeCity.Win.MultiRow.LabelCell
        Me.HKIN = New GrapeCity.Win.MultiRow.NumericUpDownCell
        Me.WARIBIKI = New GrapeCity.Win.MultiRow.NumericUpDownCell
        Me.KISETU = New GrapeCity.Win.MultiRow.LabelCell
        Me.chkDelete = New GrapeCity.Win.MultiRow.CheckBoxCell
        Me.JAN_NM = New GrapeCity.Win.MultiRow.LabelCell
        Me.HINBAN_CD = New GrapeCity.Win.MultiRow.LabelCell
        Me.COLOR = New GrapeCity.Win.MultiRow.LabelCell
        Me.KOSU = New GrapeCity.Win.MultiRow.NumericUpDownCell
        Me.URKIN = New GrapeCity.Win.MultiRow.NumericUpDownCell
        Me.NEBIKI = New GrapeCity.Win.MultiRow.NumericUpDownCell
        Me.URKEI = New GrapeCity.Win.MultiRow.NumericUpDownCell
        Me.RowHeaderCell1 = New GrapeCity.Win.MultiRow.RowHeaderCell
        '
        'Border1
        '
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.Black)
        '
        'Row
        '
        Me.Row.Border = Border1
        Me.Row.Cells.Add(Me.JAN)
        Me.Row.Cells.Add(Me.SIIRE_NM)
        Me.Row.Cells.Add(Me.ITEM)
        Me.Row.Cells.Add(Me.SIZE_A)
        Me.Row.Cells.Add(Me.HKIN)
        Me.Row.Cells.Add(Me.WARIBIKI)
        Me.Row.Cells.Add(Me.KISETU)
        Me.Row.Cells.Add(Me.chkDelete)
        Me.Row.Cells.Add(Me.JAN_NM)
        Me.Row.Cells.Add(Me.HINBAN_CD)
        Me.Row.Cells.Add(Me.COLOR)
        Me.Row.Cells.Add(Me.KOSU)
        Me.Row.Cells.Add(Me.URKIN)
        Me.Row.Cells.Add(Me.NEBIKI)
        Me.Row.Cells.Add(Me.URKEI)
        Me.Row.Cells.Add(Me.RowHeaderCell1)
        Me.Row.Height = 40
        '
        'ColumnHeaderSection1
        '
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell1)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell2)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell3)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell4)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell5)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell6)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell7)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell8)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell9)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell10)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell11)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell12)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell13)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell14)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell15)
        Me.ColumnHeaderSection1.Cells.Add(Me.ColumnHeaderCell16)
        Me.ColumnHeaderSection1.Height = 44
        Me.ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        '
        'ColumnHeaderCell1
        '
        Me.ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell1.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell1.Location = New System.Drawing.Point(42, 0)
        Me.ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        Me.ColumnHeaderCell1.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell1.Size = New System.Drawing.Size(172, 22)
        ColumnHeaderCell1_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell1_Style.Border = Border2
        ColumnHeaderCell1_Style.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell1_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell1_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell1_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell1_Style.TextAngle = 0.0!
        ColumnHeaderCell1_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell1_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell1_Style.TextIndent = 0
        ColumnHeaderCell1_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell1.Style = ColumnHeaderCell1_Style
        Me.ColumnHeaderCell1.TabIndex = 0
        Me.ColumnHeaderCell1.Value = "商品コード *"
        '
        'ColumnHeaderCell2
        '
        Me.ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell2.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell2.Location = New System.Drawing.Point(214, 0)
        Me.ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        Me.ColumnHeaderCell2.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell2.Size = New System.Drawing.Size(147, 22)
        ColumnHeaderCell2_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell2_Style.Border = Border4
        ColumnHeaderCell2_Style.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell2_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell2_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell2_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell2_Style.TextAngle = 0.0!
        ColumnHeaderCell2_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell2_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell2_Style.TextIndent = 0
        ColumnHeaderCell2_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell2.Style = ColumnHeaderCell2_Style
        Me.ColumnHeaderCell2.TabIndex = 0
        Me.ColumnHeaderCell2.Value = "ブランド名称"
        '
        'ColumnHeaderCell3
        '
        Me.ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell3.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell3.Location = New System.Drawing.Point(361, 0)
        Me.ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        Me.ColumnHeaderCell3.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell3.Size = New System.Drawing.Size(132, 22)
        ColumnHeaderCell3_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell3_Style.Border = Border6
        ColumnHeaderCell3_Style.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell3_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell3_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell3_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell3_Style.TextAngle = 0.0!
        ColumnHeaderCell3_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell3_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell3_Style.TextIndent = 0
        ColumnHeaderCell3_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell3.Style = ColumnHeaderCell3_Style
        Me.ColumnHeaderCell3.TabIndex = 0
        Me.ColumnHeaderCell3.Value = "部門"
        '
        'ColumnHeaderCell4
        '
        Me.ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell4.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell4.Location = New System.Drawing.Point(493, 0)
        Me.ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        Me.ColumnHeaderCell4.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell4.Size = New System.Drawing.Size(84, 22)
        ColumnHeaderCell4_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell4_Style.Border = Border11
        ColumnHeaderCell4_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell4_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell4_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell4_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell4_Style.TextAngle = 0.0!
        ColumnHeaderCell4_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell4_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell4_Style.TextIndent = 0
        ColumnHeaderCell4_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell4.Style = ColumnHeaderCell4_Style
        Me.ColumnHeaderCell4.TabIndex = 0
        Me.ColumnHeaderCell4.Value = "サイズ"
        '
        'ColumnHeaderCell5
        '
        Me.ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell5.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell5.Location = New System.Drawing.Point(577, 0)
        Me.ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        Me.ColumnHeaderCell5.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell5.Size = New System.Drawing.Size(126, 22)
        ColumnHeaderCell5_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell5_Style.Border = Border16
        ColumnHeaderCell5_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell5_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell5_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell5_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell5_Style.TextAngle = 0.0!
        ColumnHeaderCell5_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell5_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell5_Style.TextIndent = 0
        ColumnHeaderCell5_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell5.Style = ColumnHeaderCell5_Style
        Me.ColumnHeaderCell5.TabIndex = 0
        Me.ColumnHeaderCell5.Value = "標準売価"
        '
        'ColumnHeaderCell6
        '
        Me.ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell6.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell6.Location = New System.Drawing.Point(703, 0)
        Me.ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        Me.ColumnHeaderCell6.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell6.Size = New System.Drawing.Size(112, 22)
        ColumnHeaderCell6_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell6_Style.Border = Border3
        ColumnHeaderCell6_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell6_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell6_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell6_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell6_Style.TextAngle = 0.0!
        ColumnHeaderCell6_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell6_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell6_Style.TextIndent = 0
        ColumnHeaderCell6_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell6.Style = ColumnHeaderCell6_Style
        Me.ColumnHeaderCell6.TabIndex = 0
        Me.ColumnHeaderCell6.Value = "割引率（％）"
        '
        'ColumnHeaderCell7
        '
        Me.ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell7.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell7.Location = New System.Drawing.Point(815, 0)
        Me.ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        Me.ColumnHeaderCell7.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell7.Size = New System.Drawing.Size(124, 22)
        ColumnHeaderCell7_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell7_Style.Border = Border5
        ColumnHeaderCell7_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell7_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell7_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell7_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell7_Style.TextAngle = 0.0!
        ColumnHeaderCell7_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell7_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell7_Style.TextIndent = 0
        ColumnHeaderCell7_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell7.Style = ColumnHeaderCell7_Style
        Me.ColumnHeaderCell7.TabIndex = 0
        Me.ColumnHeaderCell7.Value = "季節"
        '
        'ColumnHeaderCell8
        '
        Me.ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell8.Location = New System.Drawing.Point(939, 0)
        Me.ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        Me.ColumnHeaderCell8.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell8.Size = New System.Drawing.Size(44, 44)
        ColumnHeaderCell8_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell8_Style.Border = Border10
        ColumnHeaderCell8_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell8_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell8_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell8_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell8_Style.TextAngle = 0.0!
        ColumnHeaderCell8_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell8_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell8_Style.TextIndent = 0
        ColumnHeaderCell8_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell8.Style = ColumnHeaderCell8_Style
        Me.ColumnHeaderCell8.TabIndex = 0
        Me.ColumnHeaderCell8.Value = "取消"
        '
        'ColumnHeaderCell9
        '
        Me.ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell9.Location = New System.Drawing.Point(42, 22)
        Me.ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        Me.ColumnHeaderCell9.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell9.Size = New System.Drawing.Size(172, 22)
        ColumnHeaderCell9_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell9_Style.Border = Border9
        ColumnHeaderCell9_Style.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell9_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell9_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell9_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell9_Style.TextAngle = 0.0!
        ColumnHeaderCell9_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell9_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell9_Style.TextIndent = 0
        ColumnHeaderCell9_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell9.Style = ColumnHeaderCell9_Style
        Me.ColumnHeaderCell9.TabIndex = 0
        Me.ColumnHeaderCell9.Value = "商品名称"
        '
        'ColumnHeaderCell10
        '
        Me.ColumnHeaderCell10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell10.Location = New System.Drawing.Point(214, 22)
        Me.ColumnHeaderCell10.Name = "ColumnHeaderCell10"
        Me.ColumnHeaderCell10.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell10.Size = New System.Drawing.Size(147, 22)
        ColumnHeaderCell10_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell10_Style.Border = Border12
        ColumnHeaderCell10_Style.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell10_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell10_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell10_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell10_Style.TextAngle = 0.0!
        ColumnHeaderCell10_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell10_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell10_Style.TextIndent = 0
        ColumnHeaderCell10_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell10.Style = ColumnHeaderCell10_Style
        Me.ColumnHeaderCell10.TabIndex = 0
        Me.ColumnHeaderCell10.Value = "品番"
        '
        'ColumnHeaderCell11
        '
        Me.ColumnHeaderCell11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell11.Location = New System.Drawing.Point(361, 22)
        Me.ColumnHeaderCell11.Name = "ColumnHeaderCell11"
        Me.ColumnHeaderCell11.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell11.Size = New System.Drawing.Size(132, 22)
        ColumnHeaderCell11_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell11_Style.Border = Border17
        ColumnHeaderCell11_Style.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell11_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell11_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell11_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell11_Style.TextAngle = 0.0!
        ColumnHeaderCell11_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell11_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell11_Style.TextIndent = 0
        ColumnHeaderCell11_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell11.Style = ColumnHeaderCell11_Style
        Me.ColumnHeaderCell11.TabIndex = 0
        Me.ColumnHeaderCell11.Value = " カラー"
        '
        'ColumnHeaderCell12
        '
        Me.ColumnHeaderCell12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell12.Location = New System.Drawing.Point(493, 22)
        Me.ColumnHeaderCell12.Name = "ColumnHeaderCell12"
        Me.ColumnHeaderCell12.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell12.Size = New System.Drawing.Size(84, 22)
        ColumnHeaderCell12_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell12_Style.Border = Border18
        ColumnHeaderCell12_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell12_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell12_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell12_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell12_Style.TextAngle = 0.0!
        ColumnHeaderCell12_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell12_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell12_Style.TextIndent = 0
        ColumnHeaderCell12_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell12.Style = ColumnHeaderCell12_Style
        Me.ColumnHeaderCell12.TabIndex = 0
        Me.ColumnHeaderCell12.Value = "数量"
        '
        'ColumnHeaderCell13
        '
        Me.ColumnHeaderCell13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell13.Location = New System.Drawing.Point(577, 22)
        Me.ColumnHeaderCell13.Name = "ColumnHeaderCell13"
        Me.ColumnHeaderCell13.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell13.Size = New System.Drawing.Size(126, 22)
        ColumnHeaderCell13_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell13_Style.Border = Border19
        ColumnHeaderCell13_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell13_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell13_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell13_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell13_Style.TextAngle = 0.0!
        ColumnHeaderCell13_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell13_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell13_Style.TextIndent = 0
        ColumnHeaderCell13_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell13.Style = ColumnHeaderCell13_Style
        Me.ColumnHeaderCell13.TabIndex = 0
        Me.ColumnHeaderCell13.Value = "売単価"
        '
        'ColumnHeaderCell14
        '
        Me.ColumnHeaderCell14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell14.Location = New System.Drawing.Point(703, 22)
        Me.ColumnHeaderCell14.Name = "ColumnHeaderCell14"
        Me.ColumnHeaderCell14.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell14.Size = New System.Drawing.Size(112, 22)
        ColumnHeaderCell14_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell14_Style.Border = Border20
        ColumnHeaderCell14_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell14_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell14_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell14_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell14_Style.TextAngle = 0.0!
        ColumnHeaderCell14_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell14_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell14_Style.TextIndent = 0
        ColumnHeaderCell14_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell14.Style = ColumnHeaderCell14_Style
        Me.ColumnHeaderCell14.TabIndex = 0
        Me.ColumnHeaderCell14.Value = "値引金額"
        '
        'ColumnHeaderCell15
        '
        Me.ColumnHeaderCell15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell15.Location = New System.Drawing.Point(815, 22)
        Me.ColumnHeaderCell15.Name = "ColumnHeaderCell15"
        Me.ColumnHeaderCell15.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell15.Size = New System.Drawing.Size(124, 22)
        ColumnHeaderCell15_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        ColumnHeaderCell15_Style.Border = Border21
        ColumnHeaderCell15_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell15_Style.ForeColor = System.Drawing.SystemColors.Info
        ColumnHeaderCell15_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell15_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell15_Style.TextAngle = 0.0!
        ColumnHeaderCell15_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell15_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell15_Style.TextIndent = 0
        ColumnHeaderCell15_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell15.Style = ColumnHeaderCell15_Style
        Me.ColumnHeaderCell15.TabIndex = 0
        Me.ColumnHeaderCell15.Value = "売上金額"
        '
        'ColumnHeaderCell16
        '
        Me.ColumnHeaderCell16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ColumnHeaderCell16.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        Me.ColumnHeaderCell16.Location = New System.Drawing.Point(0, 0)
        Me.ColumnHeaderCell16.Name = "ColumnHeaderCell16"
        Me.ColumnHeaderCell16.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        Me.ColumnHeaderCell16.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.None
        Me.ColumnHeaderCell16.Size = New System.Drawing.Size(42, 44)
        ColumnHeaderCell16_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        ColumnHeaderCell16_Style.Border = Border7
        ColumnHeaderCell16_Style.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ColumnHeaderCell16_Style.ForeColor = System.Drawing.SystemColors.ControlText
        ColumnHeaderCell16_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell16_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        ColumnHeaderCell16_Style.TextAngle = 0.0!
        ColumnHeaderCell16_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ColumnHeaderCell16_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ColumnHeaderCell16_Style.TextIndent = 0
        ColumnHeaderCell16_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ColumnHeaderCell16.Style = ColumnHeaderCell16_Style
        Me.ColumnHeaderCell16.TabIndex = 0
        '
        'JAN
        '
        Me.JAN.HighlightText = True
        Me.JAN.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.JAN.InterceptArrowKeys = False
        Me.JAN.Location = New System.Drawing.Point(42, 0)
        Me.JAN.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.JAN.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.JAN.Name = "JAN"
        Me.JAN.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentCell
        Me.JAN.ShowSpinButtonInEditState = False
        Me.JAN.Size = New System.Drawing.Size(172, 20)
        JAN_Style.BackColor = System.Drawing.SystemColors.Window
        Border62.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border62.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border62.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border62.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        JAN_Style.Border = Border62
        JAN_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        JAN_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        JAN_Style.ForeColor = System.Drawing.SystemColors.WindowText
        JAN_Style.ImeMode = System.Windows.Forms.ImeMode.Off
        JAN_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        JAN_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        JAN_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.JAN.Style = JAN_Style
        Me.JAN.TabIndex = 0
        Me.JAN.Value = 0R
        '
        'SIIRE_NM
        '
        Me.SIIRE_NM.Location = New System.Drawing.Point(214, 0)
        Me.SIIRE_NM.Name = "SIIRE_NM"
        Me.SIIRE_NM.Selectable = False
        Me.SIIRE_NM.Size = New System.Drawing.Size(147, 20)
        SIIRE_NM_Style.BackColor = System.Drawing.SystemColors.Window
        Border66.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border66.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border66.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border66.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        SIIRE_NM_Style.Border = Border66
        SIIRE_NM_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        SIIRE_NM_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        SIIRE_NM_Style.ForeColor = System.Drawing.SystemColors.WindowText
        SIIRE_NM_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        SIIRE_NM_Style.ImeMode = System.Windows.Forms.ImeMode.NoControl
        SIIRE_NM_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        SIIRE_NM_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        SIIRE_NM_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        SIIRE_NM_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        SIIRE_NM_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.SIIRE_NM.Style = SIIRE_NM_Style
        Me.SIIRE_NM.TabIndex = 0
        Me.SIIRE_NM.Value = ""
        '
        'ITEM
        '
        Me.ITEM.Location = New System.Drawing.Point(361, 0)
        Me.ITEM.Name = "ITEM"
        Me.ITEM.Selectable = False
        Me.ITEM.Size = New System.Drawing.Size(132, 20)
        ITEM_Style.BackColor = System.Drawing.SystemColors.Window
        Border90.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border90.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border90.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border90.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        ITEM_Style.Border = Border90
        ITEM_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        ITEM_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ITEM_Style.ForeColor = System.Drawing.SystemColors.WindowText
        ITEM_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        ITEM_Style.ImeMode = System.Windows.Forms.ImeMode.NoControl
        ITEM_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        ITEM_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        ITEM_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        ITEM_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        ITEM_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.ITEM.Style = ITEM_Style
        Me.ITEM.TabIndex = 0
        Me.ITEM.Value = ""
        '
        'SIZE_A
        '
        Me.SIZE_A.Location = New System.Drawing.Point(493, 0)
        Me.SIZE_A.Name = "SIZE_A"
        Me.SIZE_A.Selectable = False
        Me.SIZE_A.Size = New System.Drawing.Size(84, 20)
        SIZE_A_Style.BackColor = System.Drawing.SystemColors.Window
        Border74.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border74.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border74.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border74.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        SIZE_A_Style.Border = Border74
        SIZE_A_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        SIZE_A_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        SIZE_A_Style.ForeColor = System.Drawing.SystemColors.WindowText
        SIZE_A_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        SIZE_A_Style.ImeMode = System.Windows.Forms.ImeMode.Disable
        SIZE_A_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        SIZE_A_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        SIZE_A_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        SIZE_A_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        SIZE_A_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.SIZE_A.Style = SIZE_A_Style
        Me.SIZE_A.TabIndex = 0
        Me.SIZE_A.Value = ""
        '
        'HKIN
        '
        Me.HKIN.HighlightText = True
        Me.HKIN.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.HKIN.InterceptArrowKeys = False
        Me.HKIN.Location = New System.Drawing.Point(577, 0)
        Me.HKIN.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.HKIN.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.HKIN.Name = "HKIN"
        Me.HKIN.Selectable = False
        Me.HKIN.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentCell
        Me.HKIN.ShowSpinButtonInEditState = False
        Me.HKIN.Size = New System.Drawing.Size(126, 20)
        HKIN_Style.BackColor = System.Drawing.SystemColors.Window
        Border78.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border78.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border78.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border78.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        HKIN_Style.Border = Border78
        HKIN_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        HKIN_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        HKIN_Style.ForeColor = System.Drawing.SystemColors.WindowText
        HKIN_Style.ImeMode = System.Windows.Forms.ImeMode.Disable
        HKIN_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        HKIN_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        HKIN_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.HKIN.Style = HKIN_Style
        Me.HKIN.TabIndex = 0
        Me.HKIN.ThousandsSeparator = True
        Me.HKIN.Value = 0R
        '
        'WARIBIKI
        '
        Me.WARIBIKI.HighlightText = True
        Me.WARIBIKI.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.WARIBIKI.InterceptArrowKeys = False
        Me.WARIBIKI.Location = New System.Drawing.Point(703, 0)
        Me.WARIBIKI.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.WARIBIKI.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.WARIBIKI.Name = "WARIBIKI"
        Me.WARIBIKI.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentCell
        Me.WARIBIKI.ShowSpinButtonInEditState = False
        Me.WARIBIKI.Size = New System.Drawing.Size(112, 20)
        WARIBIKI_Style.BackColor = System.Drawing.SystemColors.Window
        Border86.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border86.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border86.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border86.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        WARIBIKI_Style.Border = Border86
        WARIBIKI_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        WARIBIKI_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        WARIBIKI_Style.ForeColor = System.Drawing.SystemColors.WindowText
        WARIBIKI_Style.ImeMode = System.Windows.Forms.ImeMode.Disable
        WARIBIKI_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        WARIBIKI_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        WARIBIKI_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.WARIBIKI.Style = WARIBIKI_Style
        Me.WARIBIKI.TabIndex = 3
        Me.WARIBIKI.Value = 0R
        '
        'KISETU
        '
        Me.KISETU.Location = New System.Drawing.Point(815, 0)
        Me.KISETU.Name = "KISETU"
        Me.KISETU.Selectable = False
        Me.KISETU.Size = New System.Drawing.Size(124, 20)
        KISETU_Style.BackColor = System.Drawing.SystemColors.Window
        Border88.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border88.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border88.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border88.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        KISETU_Style.Border = Border88
        KISETU_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        KISETU_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        KISETU_Style.ForeColor = System.Drawing.SystemColors.WindowText
        KISETU_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        KISETU_Style.ImeMode = System.Windows.Forms.ImeMode.Disable
        KISETU_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        KISETU_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        KISETU_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        KISETU_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        KISETU_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        Me.KISETU.Style = KISETU_Style
        Me.KISETU.TabIndex = 0
        '
        'chkDelete
        '
        Me.chkDelete.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkDelete.Location = New System.Drawing.Point(939, 0)
        Me.chkDelete.Name = "chkDelete"
        Me.chkDelete.Size = New System.Drawing.Size(44, 40)
        chkDelete_Style.BackColor = System.Drawing.SystemColors.Window
        Border91.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border91.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border91.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        chkDelete_Style.Border = Border91
        chkDelete_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        chkDelete_Style.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        chkDelete_Style.ForeColor = System.Drawing.SystemColors.WindowText
        chkDelete_Style.ImeMode = System.Windows.Forms.ImeMode.Off
        chkDelete_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        chkDelete_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        chkDelete_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        chkDelete_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        Me.chkDelete.Style = chkDelete_Style
        Me.chkDelete.TabIndex = 4
        Me.chkDelete.TabStop = False
        Me.chkDelete.Text = ""
        Me.chkDelete.Value = 0R
        '
        'JAN_NM
        '
        Me.JAN_NM.Location = New System.Drawing.Point(42, 20)
        Me.JAN_NM.Name = "JAN_NM"
        Me.JAN_NM.Selectable = False
        Me.JAN_NM.Size = New System.Drawing.Size(172, 20)
        JAN_NM_Style.BackColor = System.Drawing.SystemColors.Window
        Border63.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border63.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border63.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border63.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        JAN_NM_Style.Border = Border63
        JAN_NM_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        JAN_NM_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        JAN_NM_Style.ForeColor = System.Drawing.SystemColors.WindowText
        JAN_NM_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        JAN_NM_Style.ImeMode = System.Windows.Forms.ImeMode.NoControl
        JAN_NM_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        JAN_NM_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        JAN_NM_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        JAN_NM_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        JAN_NM_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.JAN_NM.Style = JAN_NM_Style
        Me.JAN_NM.TabIndex = 0
        Me.JAN_NM.Value = ""
        '
        'HINBAN_CD
        '
        Me.HINBAN_CD.Location = New System.Drawing.Point(214, 20)
        Me.HINBAN_CD.Name = "HINBAN_CD"
        Me.HINBAN_CD.Selectable = False
        Me.HINBAN_CD.Size = New System.Drawing.Size(147, 20)
        HINBAN_CD_Style.BackColor = System.Drawing.SystemColors.Window
        Border29.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border29.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border29.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border29.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        HINBAN_CD_Style.Border = Border29
        HINBAN_CD_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        HINBAN_CD_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        HINBAN_CD_Style.ForeColor = System.Drawing.SystemColors.WindowText
        HINBAN_CD_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        HINBAN_CD_Style.ImeMode = System.Windows.Forms.ImeMode.NoControl
        HINBAN_CD_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        HINBAN_CD_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        HINBAN_CD_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        HINBAN_CD_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        HINBAN_CD_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.HINBAN_CD.Style = HINBAN_CD_Style
        Me.HINBAN_CD.TabIndex = 0
        Me.HINBAN_CD.Value = ""
        '
        'COLOR
        '
        Me.COLOR.Location = New System.Drawing.Point(361, 20)
        Me.COLOR.Name = "COLOR"
        Me.COLOR.Selectable = False
        Me.COLOR.Size = New System.Drawing.Size(132, 20)
        COLOR_Style.BackColor = System.Drawing.SystemColors.Window
        Border35.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border35.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border35.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border35.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        COLOR_Style.Border = Border35
        COLOR_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        COLOR_Style.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        COLOR_Style.ForeColor = System.Drawing.SystemColors.WindowText
        COLOR_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        COLOR_Style.ImeMode = System.Windows.Forms.ImeMode.NoControl
        COLOR_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        COLOR_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        COLOR_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        COLOR_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        COLOR_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.COLOR.Style = COLOR_Style
        Me.COLOR.TabIndex = 0
        Me.COLOR.Value = ""
        '
        'KOSU
        '
        Me.KOSU.HighlightText = True
        Me.KOSU.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.KOSU.InterceptArrowKeys = False
        Me.KOSU.Location = New System.Drawing.Point(493, 20)
        Me.KOSU.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.KOSU.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.KOSU.Name = "KOSU"
        Me.KOSU.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentCell
        Me.KOSU.ShowSpinButtonInEditState = False
        Me.KOSU.Size = New System.Drawing.Size(84, 20)
        KOSU_Style.BackColor = System.Drawing.SystemColors.Window
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        KOSU_Style.Border = Border8
        KOSU_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        KOSU_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        KOSU_Style.ForeColor = System.Drawing.SystemColors.WindowText
        KOSU_Style.ImeMode = System.Windows.Forms.ImeMode.Disable
        KOSU_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        KOSU_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        KOSU_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.KOSU.Style = KOSU_Style
        Me.KOSU.TabIndex = 1
        Me.KOSU.ThousandsSeparator = True
        Me.KOSU.Value = 0R
        '
        'URKIN
        '
        Me.URKIN.HighlightText = True
        Me.URKIN.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.URKIN.InterceptArrowKeys = False
        Me.URKIN.Location = New System.Drawing.Point(577, 20)
        Me.URKIN.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.URKIN.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.URKIN.Name = "URKIN"
        Me.URKIN.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentCell
        Me.URKIN.ShowSpinButtonInEditState = False
        Me.URKIN.Size = New System.Drawing.Size(126, 20)
        URKIN_Style.BackColor = System.Drawing.SystemColors.Window
        Border52.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border52.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border52.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border52.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        URKIN_Style.Border = Border52
        URKIN_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        URKIN_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        URKIN_Style.ForeColor = System.Drawing.SystemColors.WindowText
        URKIN_Style.ImeMode = System.Windows.Forms.ImeMode.Disable
        URKIN_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        URKIN_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        URKIN_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.URKIN.Style = URKIN_Style
        Me.URKIN.TabIndex = 2
        Me.URKIN.ThousandsSeparator = True
        Me.URKIN.Value = 0R
        '
        'NEBIKI
        '
        Me.NEBIKI.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.NEBIKI.InterceptArrowKeys = False
        Me.NEBIKI.Location = New System.Drawing.Point(703, 20)
        Me.NEBIKI.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.NEBIKI.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.NEBIKI.Name = "NEBIKI"
        Me.NEBIKI.Selectable = False
        Me.NEBIKI.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentCell
        Me.NEBIKI.ShowSpinButtonInEditState = False
        Me.NEBIKI.Size = New System.Drawing.Size(112, 20)
        NEBIKI_Style.BackColor = System.Drawing.SystemColors.Window
        Border46.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border46.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border46.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border46.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        NEBIKI_Style.Border = Border46
        NEBIKI_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        NEBIKI_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        NEBIKI_Style.ForeColor = System.Drawing.Color.Red
        NEBIKI_Style.ImeMode = System.Windows.Forms.ImeMode.Disable
        NEBIKI_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        NEBIKI_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        NEBIKI_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.NEBIKI.Style = NEBIKI_Style
        Me.NEBIKI.TabIndex = 0
        Me.NEBIKI.ThousandsSeparator = True
        Me.NEBIKI.Value = 0R
        '
        'URKEI
        '
        Me.URKEI.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.URKEI.InterceptArrowKeys = False
        Me.URKEI.Location = New System.Drawing.Point(815, 20)
        Me.URKEI.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.URKEI.Minimum = New Decimal(New Integer() {99999999, 0, 0, -2147483648})
        Me.URKEI.Name = "URKEI"
        Me.URKEI.Selectable = False
        Me.URKEI.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.ShowForCurrentCell
        Me.URKEI.ShowSpinButtonInEditState = False
        Me.URKEI.Size = New System.Drawing.Size(124, 20)
        URKEI_Style.BackColor = System.Drawing.SystemColors.Window
        Border38.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border38.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border38.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        Border38.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Dashed, System.Drawing.Color.LightGray)
        URKEI_Style.Border = Border38
        URKEI_Style.DisabledForeColor = System.Drawing.SystemColors.GrayText
        URKEI_Style.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        URKEI_Style.ForeColor = System.Drawing.SystemColors.WindowText
        URKEI_Style.ImeMode = System.Windows.Forms.ImeMode.Disable
        URKEI_Style.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Off
        URKEI_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        URKEI_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        Me.URKEI.Style = URKEI_Style
        Me.URKEI.TabIndex = 0
        Me.URKEI.ThousandsSeparator = True
        Me.URKEI.Value = 0R
        '
        'RowHeaderCell1
        '
        Me.RowHeaderCell1.Location = New System.Drawing.Point(0, 0)
        Me.RowHeaderCell1.Name = "RowHeaderCell1"
        Me.RowHeaderCell1.ShowIndicator = False
        Me.RowHeaderCell1.Size = New System.Drawing.Size(42, 40)
        RowHeaderCell1_Style.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        RowHeaderCell1_Style.Border = Border13
        RowHeaderCell1_Style.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        RowHeaderCell1_Style.ForeColor = System.Drawing.SystemColors.ControlText
        RowHeaderCell1_Style.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        RowHeaderCell1_Style.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        RowHeaderCell1_Style.TextAngle = 0.0!
        RowHeaderCell1_Style.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        RowHeaderCell1_Style.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        RowHeaderCell1_Style.TextIndent = 0
        RowHeaderCell1_Style.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.RowHeaderCell1.Style = RowHeaderCell1_Style
        Me.RowHeaderCell1.TabIndex = 0
        Me.RowHeaderCell1.ValueFormat = "%1%"
        '
        'Template_F0501YA
        '
        Me.ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {Me.ColumnHeaderSection1})
        Me.Width = 983

    End Sub
    Friend WithEvents JAN As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents SIIRE_NM As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents ITEM As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents SIZE_A As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents HKIN As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents WARIBIKI As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents KISETU As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents chkDelete As GrapeCity.Win.MultiRow.CheckBoxCell
    Friend WithEvents JAN_NM As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents HINBAN_CD As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents COLOR As GrapeCity.Win.MultiRow.LabelCell
    Friend WithEvents KOSU As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents URKIN As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents NEBIKI As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents URKEI As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents RowHeaderCell1 As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell10 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell11 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell12 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell13 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell14 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell15 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell16 As GrapeCity.Win.MultiRow.ColumnHeaderCell

End Class
