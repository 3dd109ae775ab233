' Searches job applicants by reception number range, reception date range, kana name, address and
' briefing session, shows the results in a grid with a check box on each row, and acts on the
' checked rows. CheckBeforeSearch validates the criteria, then SearchApplicantData fills a new
' DataTable with the grid's schema and binds it. The F2, F3 and F10 to F12 handlers then read the
' checked rows back from the grid. F3 writes the briefing chosen in the combo box and re-runs the
' search through the F5 button, while F10 to F12 pass the checked reception numbers to a report
' business class and open a report viewer. Login information arrives encrypted, is kept decrypted
' in m_loginInfo, and is encrypted again for each child form.
Imports System
Imports TellaNex.Define
Imports TellaNex.Common

''' <summary>
''' The column layout is fixed twice, in InitializeDataGridViewStyle and in MakeApplicantTable, and
''' several methods read cells by position (0 for the check box, 1 for the reception number), so the
''' ViewPhyColumn members, the grid columns and the table columns must stay in the same order.
''' </summary>
Public Class EntryList
    Inherits TellaNex.Common.Forms.InputLogBaseForm

#Region "定数定義"
    ''' <summary>内部保持列名</summary>
    Private Enum ViewPhyColumn
        ''' <summary>
        ''' Each member's ToString is used both as the DataTable column name and as the key for
        ''' looking up grid columns and cells, so renaming a member renames the column in every
        ''' place at once. RowState holds the Boolean check box value.
        ''' </summary>
        RowState
        ApplicantNo
        EntryDate
        Name
        City
        BriefingName
        BriefingID
    End Enum

    ''' <summary>表示列名</summary>
    Private Enum ViewLogColumn
        指定
        受付番号
        受付日
        氏名
        住所
        会社説明会
        会社説明会ID
    End Enum
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' Decrypts the incoming login string once and keeps the result in m_loginInfo. The operator ID
    ''' in it goes to the report business class, and the F1 and F2 handlers encrypt it again before
    ''' passing it to child forms.
    ''' </summary>
    Public Sub New(ByVal loginInfo As String)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'ログイン情報を復号し、メンバーに保管
        m_loginInfo = TellaNex.Common.Classes.DecryptLoginInfo(loginInfo)

    End Sub

    ''' <summary>
    ''' Does the same as the one-argument constructor and also stores the calling screen's title in
    ''' OwnerFormTitle, so that SetToolTip can name that screen in the Esc button tooltip instead of
    ''' the menu.
    ''' </summary>
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'ログイン情報を復号し、メンバーに保管
        m_loginInfo = TellaNex.Common.Classes.DecryptLoginInfo(loginInfo)

        'メニューFORMTITLEを記録する
        MyBase.OwnerFormTitle = ownerFormTitle
    End Sub
#End Region

#Region "フォームロード"
    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
    ''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub EntryList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Order matters here. ClearFormView empties the combo box, labels and grid binding before
        ' SetBriefingComboBox fills the combo. InitializeDataGridViewStyle runs last and binds the
        ' empty table that SearchApplicantData later clones. An exception from any step is shown
        ' as a message, and the form still opens.
        Try

            'ツールチップ設定
            SetToolTip()

            ' This also checks rdoBriefing1, so the first search ignores the briefing-name text
            ' until the other option is chosen.
            ClearFormView()

            'ブリーフィングプルダウンセット
            Call SetBriefingComboBox()

            '初期値セット
            txtApplicantNoFrom.Text = 1L
            txtApplicantNoTo.Text = 9999999999
            ' Date.MinValue and Date.MaxValue format as 0001/01/01 and 9999/12/31, because "/" in
            ' the pattern is the culture's date separator. Both are exactly the 10 characters that
            ' CheckBeforeSearch allows.
            txtEntryDateFrom.Text = Date.MinValue.ToString("yyyy/MM/dd")
            txtEntryDateTo.Text = Date.MaxValue.ToString("yyyy/MM/dd")

            'DataGridViewの表示設定処理
            InitializeDataGridViewStyle()
        Catch ex As Exception
            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub
#End Region

#Region "コントロールイベント"
    ''' <summary>
    ''' 異字体対応処理(濁点や半濁点付き文字を有効にする")
    ''' </sumary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub txtKanaWide_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
                                                    Handles txtFirstNameKana.Validated, _
                                                            txtFamilyNameKana.Validated
        Dim txtControl As Smart.Common.ControlLibrary.TextBox
        Try

            ' DirectCast throws InvalidCastException if the sender is not this TextBox type; the
            ' catch shows that as a message. Only the two kana boxes are wired to this handler.
            txtControl = DirectCast(sender, Smart.Common.ControlLibrary.TextBox)

            ' Trims the text, converts hiragana to katakana, then converts narrow characters to
            ' wide. Any mix of hiragana, half-width katakana and full-width katakana therefore
            ' ends as full-width katakana before it is used as a search filter.
            txtControl.Text = StrConv(StrConv(txtControl.Text.Trim(), _
                                     VbStrConv.Katakana), VbStrConv.Wide)
        Catch ex As Exception
            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            txtControl = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' 異字体対応処理(濁点や半濁点付き文字を有効にする")
    ''' </sumary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub txtWide_Validated(ByVal sender As Object, ByVal e As System.EventArgs) _
                                Handles txtAddress.Validated, _
                                        txtBriefingName.Validated
        Dim txtControl As Smart.Common.ControlLibrary.TextBox
        Try

            txtControl = DirectCast(sender, Smart.Common.ControlLibrary.TextBox)

            txtControl.Text = StrConv(txtControl.Text.Trim(), _
                                     VbStrConv.Wide)
        Catch ex As Exception
            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            txtControl = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' コンボボックス選択インデックス変更
    ''' </sumary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub cboBriefing_SelectedIndexChanged(ByVal sender As System.Object, _
                                                 ByVal e As System.EventArgs) _
                                                    Handles cboBriefingSelect.SelectedIndexChanged
        Dim row As DataRow
        Try
            ' SelectedIndex is -1 when nothing is chosen, which is how SetBriefingComboBox leaves
            ' the combo, and then all three detail labels are blanked.
            If -1 < cboBriefingSelect.SelectedIndex Then
                ' The combo is bound to a DataTable, so each item is a DataRowView. Its Row gives
                ' access to BriefingDate, BriefingTime and BriefingSite, which the list itself
                ' does not display.
                row = DirectCast(cboBriefingSelect.SelectedItem, DataRowView).Row
                lblBriefingName.Text = row("BriefingName").ToString()
                ' BriefingDate must be eight digits in yyyyMMdd form and BriefingTime four digits
                ' in HHmm form; for example, time "0930" is shown as "09:30", after the date and
                ' two spaces. A value in any other shape makes ParseExact throw FormatException,
                ' which is shown as a message. In that case the name label has already been set
                ' and the site label keeps its old text.
                lblBriefingDate.Text = String.Format("{0}  {1}", _
                                                      Date.ParseExact(row("BriefingDate").ToString(), _
                                                                      "yyyyMMdd", Nothing).ToString("yyyy/MM/dd"), _
                                                      Date.ParseExact(row("BriefingTime").ToString(), _
                                                                      "HHmm", Nothing).ToString("HH:mm"))
                lblBriefingSite.Text = row("BriefingSite").ToString()
            Else
                lblBriefingName.Text = String.Empty
                lblBriefingDate.Text = String.Empty
                lblBriefingSite.Text = String.Empty
            End If
        Catch ex As Exception
            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            row = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 入力ログ以外へフォーカスが移った時
    ''' </sumary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub flp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles flpBriefing.Enter, _
                                                                                       dgvEntryInfo.Enter, _
                                                                                       btnEsc.Enter, btnF1.Enter, _
                                                                                       btnF2.Enter, btnF3.Enter, _
                                                                                       btnF4.Enter, btnF5.Enter, _
                                                                                       btnF6.Enter, btnF7.Enter, _
                                                                                       btnF8.Enter, btnF9.Enter, _
                                                                                       btnF10.Enter, btnF11.Enter, _
                                                                                       btnF12.Enter, cboBriefingSelect.Enter
        ' Hides lstInputLog whenever focus moves to the briefing panel, the grid, a function-key
        ' button or the combo box. The same Enter events also run Control_Enter, so both handlers
        ' fire for each of those controls.
        Me.lstInputLog.Visible = False
    End Sub

#End Region

#Region "フォームキーイベント"

#Region "終了"

    ''' <summary>
    ''' 終了ボタン押下処理
    ''' </summary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub btnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        Try
            Me.Close()
        Catch ex As Exception
            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try
    End Sub

#End Region

#Region "要望入力(F1)"

    ''' <summary>
    ''' 「要望入力画面」起動処理
    ''' </summary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks>「要望入力画面」へ遷移する処理</remarks>
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Try
            ' The child form takes the login in encrypted form, just as this form's constructors
            ' do, so the decrypted copy is encrypted again before it is handed over.
            Dim encLoginInfo As String = TellaNex.Common.Classes.EncryptLoginInfo(m_loginInfo)

            ' Keeps this form hidden for as long as the modal dialog is open. The Finally block
            ' makes it visible again even if creating or showing the dialog throws.
            Me.Hide()

            Using req As New TellaNex.Common.Forms.RequestInput(encLoginInfo, FormTitle)
                req.ShowDialog()
            End Using
        Catch ex As Exception
            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            Me.Visible = True
        End Try
    End Sub

#End Region

#Region "エントリー受付詳細(F2)"

    ''' <summary>
    ''' 「エントリー受付詳細画面」起動コントロール制御処理
    ''' </summary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks>「エントリ受付詳細画面」へ遷移する処理</remarks>
    Private Sub btnF2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.Click
        Try

            '遷移前チェック処理
            CheckBeforeFormMove()

            Dim applicantNo As Decimal = Nothing

            For Each row As DataGridViewRow In dgvEntryInfo.Rows
                ' Column 0 is the RowState check box and column 1 the reception number, following
                ' the column order in InitializeDataGridViewStyle. The loop stops at the first
                ' checked row.
                If CType(row.Cells(0).Value, Boolean) Then
                    applicantNo = CType(row.Cells(1).Value, Decimal)
                    Exit For
                End If
            Next

            Dim encLoginInfo As String = TellaNex.Common.Classes.EncryptLoginInfo(m_loginInfo)

            Me.Hide()

            ' EntryInput receives the reception number of the single checked row. This form does
            ' not search again after the dialog closes, so changes made there appear only after
            ' the next F5.
            Using entryIn As New EntryInput(encLoginInfo, FormTitle, applicantNo)
                entryIn.ShowDialog()
            End Using

        Catch ex As Exception
            '例外が発生した時はエラーメッセージを表示

            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            Me.Visible = True
        End Try
    End Sub
#End Region

#Region "会社説明会一括更新(F3)"

    ''' <summary>
    ''' 会社説明会一括更新
    ''' </summary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                      Handles btnF3.Click
        ' ans starts as OK, so the update runs unless a confirmation prompt is shown and returns
        ' another result.
        Dim ans As DialogResult = DialogResult.OK
        Try
            If "" <> String.Empty Then
                '更新確認メッセージを表示
                ans = Me.ShowQuestionMessage("", Me.FormTitle, MessageBoxButtons.OKCancel, 100)
            End If

            If ans = DialogResult.OK Then

                '更新前チェック
                CheckBeforeUpdate()

                '更新
                UpdateBriefingID()

                'データ再検索
                btnF5.PerformClick()
            End If


        Catch ex As Exception
            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            ans = Nothing
        End Try
    End Sub
#End Region

#Region "検索実行(F5)"

    ''' <summary>
    ''' 検索実行
    ''' </summary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click
        Try

            'チェック処理
            CheckBeforeSearch()

            'データ検索処理
            SearchApplicantData()

        Catch ex As Exception

            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)

        End Try
    End Sub
#End Region

#Region "採用試験申込書発行(F10)"

    ''' <summary>
    ''' 採用試験申込書発行
    ''' </summary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub btnF10_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                Handles btnF10.Click
        Dim dtReport As DataTable = Nothing
        Dim applicantNoList As Decimal()
        Dim employReport As TellaNex.Business.rtEmployReportB
        Try
            ' The wait cursor covers data loading. It is switched back just before the modal
            ' viewer opens, and the Finally block resets it again in case loading threw.
            Me.Cursor = Cursors.WaitCursor

            'チェック済み対象取得
            applicantNoList = GetTargetApplicantNoList()

            'ビジネスロジッククラスインスタンス生成
            employReport = New TellaNex.Business.rtEmployReportB(m_loginInfo.OperatorID)

            'データ取得
            dtReport = employReport.GetEmployEntryData(applicantNoList)

            'レポートフォーム
            Using report As New TellaNex.Personal.Employ.Reports.EmployEntry

                ' The report reads the DataTable set here. The table stays alive while the viewer
                ' is open, because it is disposed only in the Finally block, after both Using
                ' blocks have ended.
                report.SetDataSource(dtReport)

                'レポートビュアーフォーム
                Using viewer As New TellaNex.Common.Forms.ReportViewer
                    viewer.crvReportViewer.ReportSource = report

                    'レポートビューア起動
                    Me.Cursor = Cursors.Default

                    ' ShowDialog blocks until the viewer closes. Leaving the inner Using then
                    ' disposes the viewer, and leaving the outer one disposes the report document.
                    viewer.ShowDialog()
                End Using
            End Using

        Catch ex As Exception

            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)

        Finally
            Me.Cursor = Cursors.Default

            ' dtReport is still Nothing if the business call or the target lookup threw, hence the
            ' test.
            If dtReport IsNot Nothing Then
                dtReport.Dispose()
                dtReport = Nothing
            End If

            applicantNoList = Nothing

            employReport = Nothing
        End Try
    End Sub
#End Region

#Region "説明会通知書発行(F11)"

    ''' <summary>
    ''' 説明会通知書発行
    ''' </summary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                                Handles btnF11.Click
        Dim dtReport As DataTable = Nothing
        Dim applicantNoList As Decimal()
        Dim employReport As TellaNex.Business.rtEmployReportB
        Try
            ' Follows the same flow as btnF10_Click; only the data call and the report class
            ' differ. Here schedule data from GetBriefingScheduleData is bound to the
            ' BriefingSchedule report.
            Me.Cursor = Cursors.WaitCursor

            'チェック済み対象取得
            applicantNoList = GetTargetApplicantNoList()
            'ビジネスロジッククラスインスタンス生成
            employReport = New TellaNex.Business.rtEmployReportB(m_loginInfo.OperatorID)

            'データ取得
            dtReport = employReport.GetBriefingScheduleData(applicantNoList)

            'レポートフォーム
            Using report As New TellaNex.Personal.Employ.Reports.BriefingSchedule

                report.SetDataSource(dtReport)

                'レポートビュアーフォーム
                Using viewer As New TellaNex.Common.Forms.ReportViewer
                    viewer.crvReportViewer.ReportSource = report

                    'レポートビューア起動
                    Me.Cursor = Cursors.Default
                    viewer.ShowDialog()
                End Using
            End Using

        Catch ex As Exception

            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)

        Finally
            Me.Cursor = Cursors.Default

            If dtReport IsNot Nothing Then
                dtReport.Dispose()
                dtReport = Nothing
            End If

            applicantNoList = Nothing

            employReport = Nothing
        End Try
    End Sub
#End Region

#Region "説明会受付書発行(F12)"

    ''' <summary>
    ''' 説明会受付書発行
    ''' </summary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
	''' <param name="e">イベント パラメータを格納している EventArgs オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                            Handles btnF12.Click
        Dim dtReport As DataTable = Nothing
        Dim applicantNoList As Decimal()
        Dim employReport As TellaNex.Business.rtEmployReportB
        Try
            ' Follows the same flow again, with check-list data from GetBriefingCheckListData
            ' bound to the BriefingCheckList report.
            Me.Cursor = Cursors.WaitCursor

            'チェック済み対象取得
            applicantNoList = GetTargetApplicantNoList()
            'ビジネスロジッククラスインスタンス生成
            employReport = New TellaNex.Business.rtEmployReportB(m_loginInfo.OperatorID)

            'データ取得
            dtReport = employReport.GetBriefingCheckListData(applicantNoList)

            'レポートフォーム
            Using report As New TellaNex.Personal.Employ.Reports.BriefingCheckList

                report.SetDataSource(dtReport)

                'レポートビュアーフォーム
                Using viewer As New TellaNex.Common.Forms.ReportViewer
                    viewer.crvReportViewer.ReportSource = report

                    'レポートビューア起動
                    Me.Cursor = Cursors.Default
                    viewer.ShowDialog()
                End Using
            End Using

        Catch ex As Exception

            'エラーメッセージ出力
            Me.ShowExclamationMessage(ex.Message, FormTitle, 100)

        Finally
            Me.Cursor = Cursors.Default

            If dtReport IsNot Nothing Then
                dtReport.Dispose()
                dtReport = Nothing
            End If

            applicantNoList = Nothing

            employReport = Nothing
        End Try
    End Sub
#End Region
#End Region

#Region "フォームメソッド"

#Region "ツールチップ設定"

    ''' <summary>
    ''' ツールチップテキスト設定処理
    ''' </sumary>
	''' <param name="sender">このメソッドを呼び出したオブジェクト</param>
    ''' <remarks></remarks>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As EventArgs) _
                Handles btnEsc.Enter, btnF1.Enter, btnF2.Enter, btnF3.Enter, _
                        btnF4.Enter, btnF5.Enter, btnF6.Enter, btnF7.Enter, btnF8.Enter, _
                        btnF9.Enter, btnF10.Enter, btnF11.Enter, btnF12.Enter, _
                        txtApplicantNoFrom.Enter, txtApplicantNoTo.Enter, _
                        txtFamilyNameKana.Enter, txtFirstNameKana.Enter, _
                        txtEntryDateFrom.Enter, txtEntryDateTo.Enter, _
                        txtAddress.Enter, txtBriefingName.Enter, _
                        rdoBriefing1.Enter, rdoBriefing2.Enter, _
                        cboBriefingSelect.Enter
        ' Copies the focused control's tooltip text into the status strip, so the guidance shows
        ' without hovering. A control with no tooltip text returns an empty string and clears the
        ' strip.
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(CType(sender, Control))
    End Sub

    ''' <summary>
    ''' 各コントロールのツールチップ設定
    ''' </summary> 
    ''' <remarks></remarks>
    Private Sub SetToolTip()

        ' The texts are built from the labels' current captions, so renaming a label changes the
        ' wording. The numbers are fixed: 10 for the reception numbers, Fix(20.0) = 20 for each
        ' kana field, and Fix(68) / 2 = 34 for the address. They are only displayed here;
        ' CheckBeforeSearch passes its own lengths of 40 and 68.
        Try

            '終了ボタン処理
            If OwnerFormTitle = String.Empty Then
                ' OwnerFormTitle is set by the two-argument constructor. When it is empty, the Esc
                ' tooltip says the button returns to the menu; otherwise it names the calling
                ' screen.
                Me.ttipDescription.SetToolTip(Me.btnEsc, "メニューに戻ります")
            Else
                Me.ttipDescription.SetToolTip(Me.btnEsc, String.Format("{0}画面に戻ります", OwnerFormTitle))
            End If

            '要望入力画面起動ボタン処理
            Me.ttipDescription.SetToolTip(Me.btnF1, "要望入力画面に遷移します")

            'エントリー受付詳細画面起動ボタン処理
            Me.ttipDescription.SetToolTip(Me.btnF2, "エントリー受付画面に遷移します")

            '会社説明会一括更新
            Me.ttipDescription.SetToolTip(Me.btnF3, "会社説明会を一括更新します")

            '何もしない　: 　未使用ファンクションボタン処理
            Me.ttipDescription.SetToolTip(Me.btnF4, "　")
            '検索
            Me.ttipDescription.SetToolTip(Me.btnF5, "求職者データを検索します")

            '何もしない　: 　未使用ファンクションボタン処理
            Me.ttipDescription.SetToolTip(Me.btnF6, "　")

            '何もしない　: 　未使用ファンクションボタン処理
            Me.ttipDescription.SetToolTip(Me.btnF7, "　")

            '何もしない　: 　未使用ファンクションボタン処理
            Me.ttipDescription.SetToolTip(Me.btnF8, "　")

            '何もしない　: 　未使用ファンクションボタン処理
            Me.ttipDescription.SetToolTip(Me.btnF9, "　")

            '採用試験申込書発行
            Me.ttipDescription.SetToolTip(Me.btnF10, "採用試験申込書を発行します")

            '説明会通知書発行
            Me.ttipDescription.SetToolTip(Me.btnF11, "説明会通知書を発行します")

            '説明会受付書発行
            Me.ttipDescription.SetToolTip(Me.btnF12, "説明会受付書を発行します")

            '受付番号(開始)
            Me.ttipDescription.SetToolTip(Me.txtApplicantNoFrom, _
                                          String.Format("{0}(開始)は{1}文字以下で入力してください", _
                                                         lblApplicantNoTitle.Text, _
                                                         10))

            '受付番号(終了)
            Me.ttipDescription.SetToolTip(Me.txtApplicantNoTo, _
                            String.Format("{0}(終了)は{1}文字以下で入力してください", _
                                           lblApplicantNoTitle.Text, _
                                           10))

            'フリガナ
            '姓
            Me.ttipDescription.SetToolTip(Me.txtFamilyNameKana, _
                                            String.Format("{0}の{1}は{2}文字以下で入力してください", _
                                                           lblNameKanaTitle.Text, _
                                                           lblFamilyNameTitle.Text, _
                                                           Fix(20.0)))
            '名
            Me.ttipDescription.SetToolTip(Me.txtFirstNameKana, _
                                            String.Format("{0}の{1}は{2}文字以下で入力してください", _
                                                           lblNameKanaTitle.Text, _
                                                           lblFirstNameTitle.Text, _
                                                           Fix(20.0)))

            '受付日(開始)
            Me.ttipDescription.SetToolTip(Me.txtEntryDateFrom, _
                                          String.Format("必須項目です。{0}(開始)は""yyyy/MM/dd""形式で入力してください", _
                                                         lblEntryDateTitle.Text))
            '終了
            Me.ttipDescription.SetToolTip(Me.txtEntryDateTo, _
                                          String.Format("必須項目です。{0}(終了)は""yyyy/MM/dd""形式で入力してください", _
                                                         lblEntryDateTitle.Text))

            '住所
            Me.ttipDescription.SetToolTip(Me.txtAddress, _
                                            String.Format("{0}は{1}文字以下で入力してください", _
                                                           lblAddressTitle.Text, _
                                                           Fix(68) / 2))

            '説明会
            Me.ttipDescription.SetToolTip(Me.cboBriefingSelect, _
                                            String.Format("必須項目です。{0}は候補から選択してください", _
                                                           lblBriefingSelectTitle.Text))
        Catch ex As Exception
            ' Rethrows to EntryList_Load, which shows the message. Throw without an argument keeps
            ' the original stack trace.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 検索前チェック
    ''' </sumary>
    ''' <remarks></remarks>
    Private Sub CheckBeforeSearch()

        ' checkLogic starts as Nothing so that the Finally block can tell whether the constructor
        ' ran before it disposes the object.
        Dim checkLogic As CheckLibrary = Nothing

        ' Each reception number is tested for presence and numeric form before CheckGreater
        ' compares the pair. Each date is tested for presence, a length of 10 and date form before
        ' its comparison. The kana, address and briefing-name lengths come after that.
        Try
            ' The checks run strictly in the order below. The first one that throws ends
            ' validation, and the exception passes through the rethrowing catches to btnF5_Click,
            ' which shows its message.
            checkLogic = New CheckLibrary(ttipDescription)

            '受付番号(から)
            '未入力チェック
            checkLogic.CheckNotInput(txtApplicantNoFrom)
            '数値型チェック
            checkLogic.CheckNotNumeric(txtApplicantNoFrom, _
                                       String.Format("{0}(開始)", _
                                                     lblApplicantNoTitle.Text))
            '受付番号(まで)
            '未入力チェック
            checkLogic.CheckNotInput(txtApplicantNoTo)
            '数値型チェック
            checkLogic.CheckNotNumeric(txtApplicantNoTo, _
                                       String.Format("{0}(終了)", _
                                                     lblApplicantNoTitle.Text))
            '入力値大小チェック
            checkLogic.CheckGreater(txtApplicantNoFrom, _
                                    txtApplicantNoTo, _
                                    lblApplicantNoTitle.Text)

            '受付日
            '項目必須チェック
            checkLogic.CheckNotInput(txtEntryDateFrom)
            '文字数チェック
            checkLogic.CheckLengthExceeds(txtEntryDateFrom, 10)
            '日付型チェック
            checkLogic.CheckNotDate(txtEntryDateFrom, _
                                    String.Format("{0}(開始)", lblEntryDateTitle.Text))

            '受付日(まで)
            '項目必須チェック
            checkLogic.CheckNotInput(txtEntryDateTo)
            '文字数チェック
            checkLogic.CheckLengthExceeds(txtEntryDateTo, 10)
            '日付型チェック
            checkLogic.CheckNotDate(txtEntryDateTo, _
                                    String.Format("{0}(終了)", lblEntryDateTitle.Text))

            '入力値大小チェック
            checkLogic.CheckGreater(txtEntryDateFrom, _
                                    txtEntryDateTo, _
                                    lblEntryDateTitle.Text)

            'フリガナ
            'フリガナ姓
            '文字数チェック
            checkLogic.CheckLengthExceeds(txtFamilyNameKana, 40)

            'フリガナ名
            '文字数チェック
            checkLogic.CheckLengthExceeds(txtFirstNameKana, 40)

            '住所
            '文字数チェック
            checkLogic.CheckLengthExceeds(txtAddress, 68)

            '会社説明会
            '１項目選択必須チェック
            checkLogic.CheckNoSelect(flpBriefing)
            '文字数チェック
            checkLogic.CheckLengthExceeds(txtBriefingName, 40)

        Catch InEx As Common.Exceptions.InputItemCheckException
            ' Both catches rethrow unchanged, so input-check exceptions and all other exceptions
            ' reach the caller in the same way.
            Throw
        Catch ex As Exception
            Throw
        Finally
            If Not checkLogic Is Nothing Then
                checkLogic.Dispose()
            End If
            checkLogic = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Validates an F3 bulk update. The combo box check runs first, then the scan for checked rows.
    ''' With no checked row, an InputItemCheckException naming the grid reaches btnF3_Click, and
    ''' nothing is written.
    ''' </summary>
    Private Sub CheckBeforeUpdate()

        Dim checkLogic As CheckLibrary = Nothing
        Dim isExist As Boolean = False

        Try
            checkLogic = New CheckLibrary(ttipDescription)

            '会社説明会
            '１項目選択必須チェック
            checkLogic.CheckNotInput(cboBriefingSelect)

            ' Stops at the first checked row. Only the presence of a checked row matters here,
            ' whereas CheckBeforeFormMove needs exactly one.
            For Each row As DataGridViewRow In dgvEntryInfo.Rows
                If CType(row.Cells(0).Value, Boolean) Then
                    isExist = True
                    Exit For
                End If
            Next

            If Not isExist Then
                '指定されたコントロールでチェックエラーを通知
                Throw New TellaNex.Common.Exceptions.InputItemCheckException(dgvEntryInfo, _
                                                                             "更新対象を指定してください")
            End If

        Catch ex As Common.Exceptions.InputItemCheckException
            Throw
        Catch ex As Exception
            Throw
        Finally
            If Not checkLogic Is Nothing Then
                checkLogic.Dispose()
            End If
            checkLogic = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' F2:「ｴﾝﾄﾘ受付詳細」起動ボタンクリック時チェック処理
    ''' </summary>
    ''' <remarks>「ｴﾝﾄﾘ受付詳細」起動ボタンクリック時、指定件数チェックを行い、
    ''' 入力不正が発生している場合には、エラーメッセージを表示する</remarks>
    Private Sub CheckBeforeFormMove()

        Dim checkLogic As CheckLibrary = Nothing

        Try
            checkLogic = New CheckLibrary(ttipDescription)

            ' Zero checked rows and two or more are both rejected with the same message, which
            ' points at the grid.
            If Not GetCheckedCount() = 1 Then
                '指定されたコントロールでチェックエラーを通知
                Throw New TellaNex.Common.Exceptions.InputItemCheckException(dgvEntryInfo, "1件指定してください")
            End If

        Catch ex As Common.Exceptions.InputItemCheckException
            Throw
        Catch ex As Exception
            Throw
        Finally
            If Not checkLogic Is Nothing Then
                checkLogic.Dispose()
            End If
            checkLogic = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 会社説明会日時更新処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function UpdateBriefingID() As Integer

        Dim ret As Integer
        Dim biz As TellaNex.Business.dtApplicantB = Nothing
        Dim update As DataTable = Nothing

        Try
            ' The grid's bound table holds every displayed row together with its RowState check
            ' value. This method does no filtering by RowState; it hands over the whole table with
            ' the chosen briefing ID.
            update = DirectCast(dgvEntryInfo.DataSource, DataTable)

            biz = New TellaNex.Business.dtApplicantB


            ' CDec converts the combo's SelectedValue, which comes from the BriefingID column set
            ' as ValueMember; CheckBeforeUpdate has already required a selection. ret is returned
            ' to btnF3_Click, which does not use it.
            ret = biz.UpdateBriefingID(update, CDec(cboBriefingSelect.SelectedValue))


            '更新完了メッセージがある場合表示
            If Not "完了しました" = String.Empty Then
                '更新完了メッセージを表示
                Me.ShowInformationMessage("完了しました", Me.FormTitle, 100)
            End If

            Return ret

        Catch ex As Exception
            Throw
        Finally

            If update IsNot Nothing Then
                update.Dispose()
            End If
            update = Nothing

            biz = Nothing
        End Try

    End Function

    ''' <summary>
    ''' 会社説明会プルダウン初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetBriefingComboBox()
        Dim biz As TellaNex.Business.dtBriefingB
        Dim data As DataTable = Nothing
        Try
            biz = New TellaNex.Business.dtBriefingB
            ' The fetched table is used only as the source of the copy bound below.
            data = biz.GetBriefingCandidate(String.Empty, True)

            ' DisplayMember and ValueMember are set before DataSource, so the binding uses them
            ' from the start. BriefingName is shown in the list, and BriefingID becomes the
            ' SelectedValue that UpdateBriefingID reads.
            cboBriefingSelect.DisplayMember = "BriefingName"
            cboBriefingSelect.ValueMember = "BriefingID"
            ' The combo is bound to a copy, so disposing the fetched table in the Finally block
            ' leaves the bound rows in place.
            cboBriefingSelect.DataSource = data.Copy
            ' Leaves nothing selected, which cboBriefing_SelectedIndexChanged treats as blank
            ' labels. The operator must pick a briefing before F3 can pass CheckBeforeUpdate.
            cboBriefingSelect.SelectedIndex = -1
        Catch ex As Exception
            Throw
        Finally
            If data IsNot Nothing Then
                data.Dispose()
                data = Nothing
            End If
            biz = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' エントリー対象者情報検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SearchApplicantData()
        Dim biz As TellaNex.Business.dtApplicantB
        Dim search As DataTable = Nothing
        Dim view As DataTable = Nothing
        Dim newdata As DataRow

        Try
            'NEW検索結果表示用データテーブル
            view = DirectCast(Me.dgvEntryInfo.DataSource, DataTable).Clone()
            ' With deleting and adding blocked on the view, the grid's rows stay exactly the
            ' search result.
            view.DefaultView.AllowDelete = False
            view.DefaultView.AllowNew = False             '新規行の追加は不能に設定

            'ビジネスロジッククラスインスタンス生成
            biz = New TellaNex.Business.dtApplicantB

            'データ検索
            search = biz.SearchApplicantInfo(CType(txtApplicantNoFrom.Text, Decimal), _
                                             CType(txtApplicantNoTo.Text, Decimal), _
                                             txtEntryDateFrom.Text.Replace("/", String.Empty), _
                                             txtEntryDateTo.Text.Replace("/", String.Empty), _
                                             Classes.FormatLIKEString(txtFamilyNameKana.Text), _
                                             Classes.FormatLIKEString(txtFirstNameKana.Text), _
                                             Classes.FormatLIKEString(txtAddress.Text), _
                                             IIf(rdoBriefing1.Checked, _
                                                 String.Empty, _
                                                 Classes.FormatLIKEString(txtBriefingName.Text)).ToString)

            ' search holds the rows that match the criteria. The reception numbers are sent as
            ' Decimal from the validated text, and the dates with slashes removed, in yyyyMMdd
            ' form. The kana, address and briefing-name texts go through FormatLIKEString. IIf
            ' evaluates both branches, so FormatLIKEString runs on the briefing name even when
            ' rdoBriefing1 is checked, but an empty string is what is sent in that case.
            For Each target As DataRow In search.Rows
                '画面表示用のデータテーブルに追加する行を生成する
                newdata = view.NewRow()


                ' Every row starts unchecked, so a new search drops any earlier selection.
                newdata(ViewPhyColumn.RowState.ToString) = False
                With target
                    '新規行に検索条件を満たす行の値をコピー
                    newdata(ViewPhyColumn.ApplicantNo.ToString) = _
                       .Item("ApplicantNO").ToString
                    ' Stored dates arrive as yyyyMMdd text and are shown in yyyy/MM/dd form;
                    ' ConvertUtility does the conversion.
                    newdata(ViewPhyColumn.EntryDate.ToString) = _
                       Smart.Common.ClassLibrary.ConvertUtility.ConvertDate(.Item("EntryDate").ToString, "yyyyMMdd", "yyyy/MM/dd")
                    ' Joins the family and first names with two spaces. A DBNull part formats as
                    ' empty text and leaves just the spaces.
                    newdata(ViewPhyColumn.Name.ToString) = _
                       String.Format("{0}  {1}", .Item("FamilyName"), .Item("FirstName"))
                    newdata(ViewPhyColumn.City.ToString) = _
                       .Item("City").ToString
                    newdata(ViewPhyColumn.BriefingName.ToString) = _
                       .Item("BriefingName").ToString
                    newdata(ViewPhyColumn.BriefingID.ToString) = _
                           .Item("BriefingID").ToString
                End With
                '新しい行をデータテーブルに追加する
                view.Rows.Add(newdata)
            Next

            '更新後の値をオリジナルの値とする(データテーブルの変更を承諾する)
            view.AcceptChanges()

            'データグリッドビューに検索結果を表示
            Me.dgvEntryInfo.DataSource = view

            '各列の表示幅を設定
            InitializeColumnWidth()

            'タブストップ処理
            If 0 < view.Rows.Count Then
                ' The grid joins the Tab order only when it has rows to check. The count label
                ' below uses the format ###,##0, so 1234 rows show as "1,234 件" and none as "0 件".
                dgvEntryInfo.TabStop = True
            Else
                dgvEntryInfo.TabStop = False
            End If

            '検索結果件数を表示
            Me.lblSearchResult.Text = String.Format("{0} 件", view.Rows.Count.ToString("###,##0"))
        Catch ex As Exception
            Throw
        Finally
            If view IsNot Nothing Then
                view.Dispose()
                view = Nothing
            End If
            If search IsNot Nothing Then
                search.Dispose()
                search = Nothing
            End If
            biz = Nothing

            newdata = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 選択したエントリー対象を格納するデータテーブルを生成処理
    ''' </summary>
    ''' <returns>選択したエントリー対象を格納するデータテーブル</returns>
    ''' <remarks>選択したエントリー対象を格納するデータテーブルを生成し、返します</remarks>
    Private Function MakeApplicantTable() As DataTable

        Try


            ' Only RowState is typed, as Boolean; the other six columns default to String. That is
            ' why reception numbers are converted from text when they are read back.
            Using dt As New DataTable("dtApplicant")

                '列008:内部保持行状態列
                dt.Columns.Add(ViewPhyColumn.RowState.ToString, GetType(Boolean))
                '列019:受付番号列
                dt.Columns.Add(ViewPhyColumn.ApplicantNo.ToString)
                '列034:受付日列
                dt.Columns.Add(ViewPhyColumn.EntryDate.ToString)
                '列052:氏名(為)列
                dt.Columns.Add(ViewPhyColumn.Name.ToString)
                '列093:住所列
                dt.Columns.Add(ViewPhyColumn.City.ToString)
                '列106:会社説明会列
                dt.Columns.Add(ViewPhyColumn.BriefingName.ToString)
                '列106:會社説明会ID
                dt.Columns.Add(ViewPhyColumn.BriefingID.ToString)


                Return dt
            End Using

        Catch ex As Exception
            Throw
        End Try


    End Function

    ''' <summary>
    ''' 選択されたレコードカウント処理
    ''' </summary>
    ''' <returns>選択数</returns>
	''' <remarks>画面上で選択されたチェック数をカウントする</remarks>
    Private Function GetCheckedCount() As Integer
        Dim count As Integer = 0

        Try

            ' Counts the rows whose first cell, the RowState check box, is True.
            ' CheckBeforeFormMove calls this to require exactly one checked row.
            For Each row As DataGridViewRow In Me.dgvEntryInfo.Rows
                If CType(row.Cells(0).Value, Boolean) Then
                    count = count + 1
                End If
            Next

            Return count
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェックされているエントリー対象求職者の受付番号一覧取得処理
    ''' </summary>
    ''' <returns>チェック済者受付番号一覧</returns>
	''' <remarks>チェックされているエントリー対象の受付番号をコレクションに設定</remarks>
    Private Function GetTargetApplicantNoList() As Decimal()
        ' ArrayList boxes the Decimals, and Contains compares them by value, so duplicates are
        ' skipped. For example, checked rows with numbers 12, 12 and 30 yield {12, 30}, in the
        ' order the grid currently shows.
        Dim targetList As ArrayList = New ArrayList()
        Dim applicantNo As Decimal

        Try

            For Each viewData As DataGridViewRow In Me.dgvEntryInfo.Rows
                ' Uses column names where the other loops use indexes 0 and 1. Both reach the same
                ' cells as long as the column order in InitializeDataGridViewStyle does not
                ' change.
                If CType(viewData.Cells(ViewPhyColumn.RowState.ToString).Value, Boolean) Then
                    ' The cell holds text, as the table column is a String, so it is converted to
                    ' Decimal. A non-numeric value throws InvalidCastException, and the calling
                    ' handler shows it as a message.
                    applicantNo = CType(viewData.Cells(ViewPhyColumn.ApplicantNo.ToString).Value.ToString, Decimal)
                    If Not targetList.Contains(applicantNo) Then
                        targetList.Add(applicantNo)
                    End If
                End If
            Next

            ' ToArray with the element type gives a typed Decimal() directly. With no checked rows
            ' it returns an empty array, not Nothing.
            Return CType(targetList.ToArray(GetType(Decimal)), Decimal())
        Catch ex As Exception
            Throw
        Finally
            targetList = Nothing
        End Try
    End Function

    ''' <summary>
    ''' 検索結果一覧表示設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeDataGridViewStyle()

        Dim dt As DataTable = Nothing

        Try
            ' The columns are cleared first, so the method can run again without adding them
            ' twice. The order in which they are added fixes the cell indexes: 0 check box, 1
            ' reception number, 2 date, 3 name, 4 address, 5 briefing name, 6 briefing ID.
            With Me.dgvEntryInfo.Columns
                '列初期化
                If 0 < .Count Then
                    .Clear()
                End If

                '内部保持行状態
                .Add(Classes.MakeDataGridViewCheckBoxColumn(ViewPhyColumn.RowState.ToString, ViewLogColumn.指定.ToString, _
                                                            50, False, True, DataGridViewTriState.False, True, _
                                                            DataGridViewColumnSortMode.Automatic, ""))
                '列019:受付番号列
                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.ApplicantNo.ToString, ViewLogColumn.受付番号.ToString, _
                                                           90, True, True, _
                                                           DataGridViewContentAlignment.MiddleRight, DataGridViewTriState.False, True, _
                                                           DataGridViewColumnSortMode.Automatic, 32767, ""))
                '列035:受付日列
                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.EntryDate.ToString, ViewLogColumn.受付日.ToString, _
                                                           90, True, True, _
                                                           DataGridViewContentAlignment.MiddleCenter, DataGridViewTriState.False, True, _
                                                           DataGridViewColumnSortMode.Automatic, 32767, ""))
                '列052:氏名(為)列
                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.Name.ToString, ViewLogColumn.氏名.ToString, _
                                                           200, True, True, _
                                                           DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.NotSet, True, _
                                                           DataGridViewColumnSortMode.Automatic, 32767, ""))
                '列093:住所列
                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.City.ToString, ViewLogColumn.住所.ToString, _
                                                           250, True, True, _
                                                           DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.NotSet, False, _
                                                           DataGridViewColumnSortMode.Automatic, 32767, ""))
                '列106:会社説明会
                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.BriefingName.ToString, ViewLogColumn.会社説明会.ToString, _
                                                           200, True, True, _
                                                           DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.NotSet, False, _
                                                           DataGridViewColumnSortMode.Automatic, 32767, ""))
                '列106:会社説明会ID
                .Add(Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.BriefingID.ToString, ViewLogColumn.会社説明会ID.ToString, _
                                                           20, True, False, _
                                                           DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.True, False, _
                                                           DataGridViewColumnSortMode.Automatic, 32767, ""))
            End With


            ' Binds the empty table from MakeApplicantTable, so that the grid has a DataTable
            ' source whose schema SearchApplicantData can clone.
            dt = MakeApplicantTable()
            ' With AllowNew off, the grid shows no blank new-row line for the user to type into.
            dt.DefaultView.AllowNew = False

            dgvEntryInfo.DataSource = dt

            ' The grid stays out of the Tab order while it is empty; SearchApplicantData turns
            ' TabStop on when rows arrive.
            dgvEntryInfo.TabStop = False

        Catch ex As Exception
            Throw
        Finally

            If dt IsNot Nothing Then
                dt.Dispose()
                dt = Nothing
            End If

        End Try
    End Sub

    ''' <summary>
    ''' 検索結果一覧の各列の幅初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeColumnWidth()

        Try
            With Me.dgvEntryInfo

                ' These widths match the ones given when the columns were built. They are applied
                ' again after each rebinding in SearchApplicantData, so change both places
                ' together.
                .Columns(ViewPhyColumn.Name.ToString).Width = 200
                .Columns(ViewPhyColumn.City.ToString).Width = 250
                .Columns(ViewPhyColumn.BriefingName.ToString).Width = 200
            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' フォーム上コントロールのクリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearFormView()

        ' Clears every filter and result. EntryList_Load writes the default number and date ranges
        ' right after this call.
        txtApplicantNoFrom.Clear()
        txtApplicantNoTo.Clear()
        txtEntryDateFrom.Clear()
        txtEntryDateTo.Clear()
        txtFamilyNameKana.Clear()
        txtFirstNameKana.Clear()
        txtAddress.Clear()
        ' With rdoBriefing1 checked, the briefing-name filter is not applied, and
        ' SearchApplicantData sends an empty string instead of txtBriefingName.
        rdoBriefing1.Checked = True
        txtBriefingName.Clear()

        lblSearchResult.Text = String.Empty

        dgvEntryInfo.DataSource = Nothing

        '会社説明会プルダウンクリア
        cboBriefingSelect.Items.Clear()

        'label text clear
        lblBriefingName.Text = String.Empty
        lblBriefingDate.Text = String.Empty
        lblBriefingSite.Text = String.Empty

    End Sub


#End Region


#End Region
End Class
