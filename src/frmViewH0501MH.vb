''' <summary>
''' Shows one of two ActiveReports viewers at full size and prints the visible one, with
''' gintPrintMode Mod 10 choosing the layout. A remainder of 0 puts print and exit buttons on
''' Viewer1. A remainder of 1 also adds toggle buttons on both viewers and a checkbox for printing
''' the receipt at the same time, and 2 puts the buttons on Viewer2 and shows it instead. The
''' constructor builds the toolbars, Load picks the starting viewer, and F10 or the toggle buttons
''' swap them. Every print path runs through subPRINT_Go, which after a confirmed print writes a log
''' line and closes the form with DialogResult.Yes.
''' </summary>
Public Class frmViewH0501MH
    Private WithEvents btn1 As New ToolStripButton("F1 終了")
    Private WithEvents btn2 As New ToolStripButton("F9 印刷")
    Private WithEvents btn3 As New ToolStripButton("F10 領収証の表示")
    Private WithEvents btn21 As New ToolStripButton("F1 終了")
    Private WithEvents btn22 As New ToolStripButton("F9 印刷")
    Private WithEvents btn23 As New ToolStripButton("F10 伝票の表示")
    Private mchkBox As New CheckBox
    Public Sub New()

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        With Me
            .StartPosition = FormStartPosition.CenterScreen
            .Text = ""
            .ControlBox = False
            .MaximizeBox = False
            .MinimizeBox = False
            .FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
            .KeyPreview = True
            ' Both viewers get the same zoom, so toggling between them keeps the same scale.
            .Viewer1.ReportViewer.Zoom = 0.88
            .Viewer2.ReportViewer.Zoom = 0.88
            .Width = 1021
            .Height = 747
        End With

        '請求書・伝票は片方のみ
        Me.Viewer1.Dock = DockStyle.Fill
        Me.Viewer2.Dock = DockStyle.Fill

        With Me.Viewer1.Toolbar.ToolStrip

            Dim itms As New ToolStripSeparator

            'チェックボックスをツールバーに追加
            mchkBox.Text = "領収証も同時に印刷する"
            ' The host is named so subPRINT_Go can find it by key. It is built in every mode but
            ' added only in mode 1, so the lookup finds nothing in the other modes.
            Dim chkHost As New ToolStripControlHost(mchkBox)
            chkHost.Name = "chkReceipt"

            '請求書・伝票は片方のみ
            If gintPrintMode Mod 10 = 0 Then
                .Items.Add(btn2)
                .Items.Add(btn1)

            ElseIf gintPrintMode Mod 10 = 1 Then

                .Items.Add(btn2)
                .Items.Add(btn1)
                .Items.Add(itms)
                .Items.Add(btn3)
                .Items.Add(New ToolStripSeparator)
                '@@@1310↓↓↓
                .Items.Add(chkHost)

                ' Viewer2 needs its own buttons because Viewer1's toolbar is hidden whenever
                ' Viewer2 is shown. btn21 to btn23 share handlers with btn1 to btn3.
                Me.Viewer2.Toolbar.ToolStrip.Items.Add(btn22)
                Me.Viewer2.Toolbar.ToolStrip.Items.Add(btn21)
                Me.Viewer2.Toolbar.ToolStrip.Items.Add(New ToolStripSeparator)
                Me.Viewer2.Toolbar.ToolStrip.Items.Add(btn23)

            ElseIf gintPrintMode Mod 10 = 2 Then

                ' In mode 2 Viewer1 gets no buttons, which matches Load starting with Viewer2
                ' visible.
                Me.Viewer2.Toolbar.ToolStrip.Items.Add(btn2)
                Me.Viewer2.Toolbar.ToolStrip.Items.Add(btn1)
            End If
        End With


    End Sub

    Private Sub frmViewH0501MH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '印刷Viewer選択
        If gintPrintMode Mod 10 = 2 Then
            Viewer1.Visible = False
            Viewer2.Visible = True
        Else
            Viewer1.Visible = True
            Viewer2.Visible = False
        End If
    End Sub
    Private Sub frmViewH0501MH_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Call Me.Refresh()
    End Sub

    '---------------------------------------------------------------------
    ' KeyDownイベント
    '
    ' 機能：Key押下時の処理
    ' 備考：
    '
    '---------------------------------------------------------------------
    Private Sub frmViewH0501MH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F1 Then

            ' F1 closes with Cancel, unlike a completed print, which closes with Yes, so the
            ' caller can tell the two outcomes apart.
            Me.DialogResult = DialogResult.Cancel
            Call Me.Close()
        ElseIf (e.KeyCode = Keys.F9) Then

            Call subPRINT_Go()
        ElseIf (e.KeyCode = Keys.F10) Then

            ' F10 toggles in every mode, including 0 and 2, where no toggle button exists.
            If Viewer1.Visible Then
                Viewer1.Visible = False
                Viewer2.Visible = True
            Else
                Viewer1.Visible = True
                Viewer2.Visible = False
            End If
        End If
    End Sub
    '---------------------------------------------------------------------
    ' 印刷処理
    '---------------------------------------------------------------------
    Private Sub subPRINT_Go()

        Dim pd As New PrintDialog

        Call Me.Refresh()
        Dim vwr As GrapeCity.ActiveReports.Viewer.Win.Viewer

        ' Printing acts on whichever viewer is visible, so after a toggle F9 prints the other
        ' document.
        If Viewer1.Visible Then
            vwr = Viewer1
        Else
            vwr = Viewer2
        End If

        With pd
            ' Binding the dialog to the document's own printer makes the choices made in the
            ' dialog apply to that printer directly.
            .Document = vwr.Document.Printer
            .AllowPrintToFile = False
            ' For a multi-page report the range is preset to all pages, so 5 pages gives 1 to 5
            ' and the user only narrows it. A single page keeps the default range.
            If vwr.Document.Pages.Count > 1 Then
                '選択ページ数が1ページより多いとき、印刷ページ範囲指定　(No.3049)
                .AllowSomePages = True
                .PrinterSettings.PrintRange = Drawing.Printing.PrintRange.SomePages
                .PrinterSettings.FromPage = 1
                .PrinterSettings.ToPage = vwr.Document.Pages.Count
            End If
        End With

        If pd.ShowDialog() = DialogResult.OK Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Call Me.Refresh()

            GrapeCity.ActiveReports.PrintExtension.Print(vwr.Document, False, False, False)

            '領収書印刷
            If Viewer1.Visible Then
                ' The keyed lookup returns Nothing outside mode 1, so the extra print is skipped
                ' there.
                If Viewer1.Toolbar.ToolStrip.Items("chkReceipt") IsNot Nothing Then
                    Dim ctl As ToolStripControlHost
                    Dim chk As CheckBox
                    ctl = Viewer1.Toolbar.ToolStrip.Items("chkReceipt")
                    chk = ctl.Control

                    If chk.Checked Then
                        ' Copying the dialog's settings sends Viewer2's document to the same
                        ' printer with the same options, without a second dialog.
                        CType(Viewer2.Document.Printer, Printing.PrintDocument).PrinterSettings = pd.PrinterSettings
                        GrapeCity.ActiveReports.PrintExtension.Print(Viewer2.Document, False, False, False)
                    End If
                End If
            End If

            Me.Cursor = System.Windows.Forms.Cursors.Default

            pd = Nothing
            '印刷時間をセット

            Call gobjCommDB.pfcGetSysdate()

            Call gobjCommDB.pfcGetRrinrSEQ_999()
            With gobjCommDB
                ' The sequence number is padded to eight digits, so 42 becomes 00000042.
                Call .psbログ出力(gstrPGMID & _
                                  ",売上伝票印字 ," & _
                                  "文書管理連番 :" & Format(gobjCommDB.mintPrintSEQ_999, "00000000") & _
                                  ",担当者 : " & glngIni担当者.ToString)
            End With

            Me.DialogResult = Windows.Forms.DialogResult.Yes
            Call Me.Close()
        End If

        pd = Nothing
    End Sub
    ''' <summary>
    ''' Unlike F1, these buttons close the form without setting DialogResult.
    ''' </summary>
    Private Sub btn1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn1.Click, btn21.Click
        Call Me.Close()
    End Sub
    Private Sub btn2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn2.Click, btn22.Click

        '印刷実行
        Call subPRINT_Go()

    End Sub
    ''' <summary>
    ''' This is the same toggle as F10, reached from either viewer's toolbar.
    ''' </summary>
    Private Sub btn3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn3.Click, btn23.Click

        '印刷Viewer選択
        If Viewer1.Visible Then
            Viewer1.Visible = False
            Viewer2.Visible = True
        Else
            Viewer1.Visible = True
            Viewer2.Visible = False
        End If

    End Sub
End Class
