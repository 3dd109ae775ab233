' Searches the examinees of one chosen recruitment test, shows one grid row per examinee with a
' pass mark per test, and prints notices for the ticked rows. Load fills the tooltips, the test
' combo box and the test master table, and the master's rows then set the per-test columns of both
' the grid and its backing DataTable. F5 validates the criteria, then SearchEmployResultData
' merges consecutive result rows of the same examinee into one grid row and records which test was
' searched. F9 to F12 take that recorded test and the ticked examinee numbers, fetch report data
' and show it in a modal report viewer.
Imports TellaNex.Common
Imports TellaNex.Business
Imports TellaNex.Define

Public Class EmployResultNotice

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="loginInfo">ログイン情報(暗号化)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal loginInfo As String)
        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.m_loginInfo = Common.Classes.DecryptLoginInfo(loginInfo)
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="loginInfo">ログイン情報(暗号化)</param>
    ''' <param name="ownerFormTitle">遷移元画面のText</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)
        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.m_loginInfo = Common.Classes.DecryptLoginInfo(loginInfo)
        ' Kept for SetToolTip, which names this screen in the Esc button's tooltip; the
        ' one-argument constructor leaves it unset.
        Me.OwnerFormTitle = ownerFormTitle
    End Sub
#End Region

#Region "ファイルスコープ定数"
    ''' <summary>
    ''' 画面表示用の列（物理名称）
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum ViewPhyColumn
        ''' <summary>
        ''' Each member's ToString is a column name shared by the display DataTable and the grid
        ''' columns. Test is only a prefix: every TestID from the test master is appended to it, so
        ''' TestID 3 gives the column "Test3".
        ''' </summary>
        RowState
        ExamineeNo
        ExamineeName
        Sex
        Birthday
        Test
        EmployCheck
    End Enum

    ''' <summary>
    ''' 画面表示用の列（表示）
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum ViewLogColumn
        指定
        受付番号
        受験者
        性別
        生年月日
        試験
        採用
    End Enum
#End Region

#Region "ファイルスコープ変数"
    ''' <summary>試験名称テーブル</summary>
    Private m_testShortName As DataTable
    ''' <summary>The test the grid was last searched with.</summary>
    Private m_searchedEmployTestID As Decimal
#End Region

#Region "フォームロードイベント"
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub EmployResultNotice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Order matters: ClearFormView empties the combo box before SetEmployTestComboBox binds
        ' it, and SetTestShortNameList must fill m_testShortName before
        ' InitializeDataGridViewStyle builds one column per test from it.
        Try
            'ツールチップメッセージの設定
            SetToolTip()

            '画面の初期化
            ClearFormView()

            '採用試験コンボボックス
            SetEmployTestComboBox()

            '試験マスタ
            SetTestShortNameList()

            ' The default examinee-number range is 1 to 9999999999, the widest value that fits the
            ' ten characters stated in the tooltip.
            Me.txtExamineeNoFrom.Text = CStr(1L)
            Me.txtExamineeNoTo.Text = CStr(9999999999L)

            ' The earliest and latest DateTime values, formatted the same way as user input, so an
            ' untouched date range filters nothing out.
            Me.txtEntryDateFrom.Text = DateTime.MinValue.ToString("yyyy/MM/dd")
            Me.txtEntryDateTo.Text = DateTime.MaxValue.ToString("yyyy/MM/dd")

            'DataGridViewの一覧表示
            InitializeDataGridViewStyle()

        Catch ex As Exception
            ' A failing step skips the remaining setup, but the message is only shown and the form
            ' still opens.
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub
#End Region

#Region "ファイルスコープフォームイベント"
    ''' <summary>
    ''' Validated：「Katakana」スタイルに文字変換と文字列の前後の空白を除去
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub txtKanaWide_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirstNameKana.Validated, txtFamilyNameKana.Validated
        Dim control As Smart.Common.ControlLibrary.TextBox = Nothing
        Try
            control = CType(sender, Smart.Common.ControlLibrary.TextBox)
            ' Trims first, turns hiragana into katakana, then widens half-width characters. Both
            ' "たなか" and half-width "ﾀﾅｶ" therefore become full-width "タナカ" before the search uses
            ' them.
            control.Text = StrConv(StrConv(control.Text.Trim(), VbStrConv.Katakana), VbStrConv.Wide)

        Catch ex As Exception
            ' The error is shown here instead of being rethrown, because no caller of a Validated
            ' handler could catch it.
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            control = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Validated：「Wide」スタイルに文字変換と文字列の前後の空白を除去
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub txtWide_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress.Validated
        Dim control As Smart.Common.ControlLibrary.TextBox = Nothing
        Try
            control = CType(sender, Smart.Common.ControlLibrary.TextBox)
            ' Only widens and trims. Hiragana in the address is kept as entered.
            control.Text = StrConv(control.Text.Trim(), VbStrConv.Wide)

        Catch ex As Exception
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            control = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' フレームレイアウトパネル Enter 
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub flp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF9.Enter, btnF5.Enter, btnF4.Enter, btnF3.Enter, btnF2.Enter, btnF11.Enter, btnF12.Enter, btnF10.Enter, _
                                                                                      btnF1.Enter, btnEsc.Enter, btnF8.Enter, btnF7.Enter, btnF6.Enter, dgvEmployResultInfo.Enter, cboEmployTest.Enter
        ' The input log list is hidden whenever focus moves to a function button, the grid or the
        ' combo box.
        lstInputLog.Visible = False
    End Sub
#End Region

#Region "ファイルスコープボタンイベント"
    ''' <summary>
    ''' ESCキー押下時の処理、閉じるボタンクリック
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベン情報</param>
    ''' <remarks>ESCキー押下時の処理、または閉じるボタンクリック時に呼ばれる</remarks>
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        Try
            Me.Close()

        Catch ex As Exception
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' 要望入力ボタンクリック
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Dim loginInfo As String = Nothing
        Try
            'ログイン情報を暗号化する 
            loginInfo = Common.Classes.EncryptLoginInfo(Me.m_loginInfo)

            ' This screen is hidden while the request form is open modally. The Finally makes it
            ' visible again, whether the dialog closed normally or failed to open.
            Me.Hide()
            Using RequestInputForm As New Common.Forms.RequestInput(loginInfo, Me.FormTitle)
                RequestInputForm.ShowDialog()
            End Using

        Catch ex As Exception
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            Me.Visible = True
        End Try
    End Sub

    ''' <summary>
    ''' F5：検索実行ボタンクリック
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click
        Try
            '入力チェック
            Me.CheckBeforeSearch()

            '検索開始
            Me.SearchEmployResultData()

        Catch ex As Exception
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub

    ''' <summary>
    ''' F9：不採用通知ボタンクリック
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub btnF9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF9.Click
        Dim printTarget As DataTable = Nothing
        Dim employTestID As Decimal
        Dim targetExamineeNos() As Decimal
        Dim rtEmployReportB As rtEmployReportB = Nothing

        Try
            '採用試験の存在チェック
            If Me.cboEmployTest.SelectedValue Is Nothing Then
                ' An unselected test is refused here, before the wait cursor is set.
                Throw New ArgumentException("有効な採用試験が設定されていません")
            End If

            ' The wait cursor is set only after the selection check, so a refused click never
            ' changes the cursor.
            Me.Cursor = Cursors.WaitCursor

            '採用試験IDを取得
            employTestID = Me.m_searchedEmployTestID

            '発行対象の受付番号を取得する
            targetExamineeNos = Me.GetTargetExamineeNoList()

            '帳票データを取得する
            rtEmployReportB = New rtEmployReportB(Me.m_loginInfo.OperatorID)
            ' The test is the one the grid was last searched with. The examinee numbers come from
            ' the ticked rows.
            printTarget = rtEmployReportB.GetEmployTestNoPassData(employTestID, targetExamineeNos)

            '帳票を表示する
            Using report As New TellaNex.Personal.Employ.Reports.EmployTestNoPass
                ' The report object is bound to the fetched table and then handed to the viewer.
                ' Both are disposed by their Using blocks when the viewer closes.
                report.SetDataSource(printTarget)
                Using viewer As New TellaNex.Common.Forms.ReportViewer
                    viewer.crvReportViewer.ReportSource = report
                    ' The cursor is reset before the modal viewer opens, so the user doesn't read
                    ' the report under a wait cursor. The Finally resets it again for every error
                    ' path.
                    Me.Cursor = Cursors.Default
                    viewer.ShowDialog()
                End Using
            End Using
        Catch ex As Exception
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            ' Runs whether or not the report was shown. The fetched table is disposed here because
            ' it is only needed while the viewer is open.
            Me.Cursor = Cursors.Default
            If printTarget IsNot Nothing Then
                printTarget.Dispose()
                printTarget = Nothing
            End If
            targetExamineeNos = Nothing

            rtEmployReportB = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' F10：合格通知ボタンクリック
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub btnF10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF10.Click
        Dim printTarget As DataTable = Nothing
        Dim employTestID As Decimal
        Dim targetExamineeNos() As Decimal
        Dim rtEmployReportB As rtEmployReportB = Nothing

        Try
            '採用試験の存在チェック
            If Me.cboEmployTest.SelectedValue Is Nothing Then
                ' The same guard as F9. It checks the combo box for a selection, while the ID sent
                ' to the business layer is m_searchedEmployTestID, which holds Decimal's default 0
                ' until a search completes.
                Throw New ArgumentException("有効な採用試験が設定されていません")
            End If

            Me.Cursor = Cursors.WaitCursor

            '採用試験IDを取得
            employTestID = Me.m_searchedEmployTestID

            '発行対象の受付番号を取得する
            targetExamineeNos = Me.GetTargetExamineeNoList()

            '帳票データを取得する
            rtEmployReportB = New rtEmployReportB(Me.m_loginInfo.OperatorID)
            ' The flow is the same as F9. Only the data call, GetEmployTestPassData, and the
            ' report class, EmployTestPass, differ.
            printTarget = rtEmployReportB.GetEmployTestPassData(employTestID, targetExamineeNos)

            '帳票を表示する
            Using report As New TellaNex.Personal.Employ.Reports.EmployTestPass
                report.SetDataSource(printTarget)
                Using viewer As New TellaNex.Common.Forms.ReportViewer
                    viewer.crvReportViewer.ReportSource = report
                    Me.Cursor = Cursors.Default
                    viewer.ShowDialog()
                End Using
            End Using
        Catch ex As Exception
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            Me.Cursor = Cursors.Default
            If printTarget IsNot Nothing Then
                printTarget.Dispose()
                printTarget = Nothing
            End If
            rtEmployReportB = Nothing
            targetExamineeNos = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' F11：採用通知ボタンクリック
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.Click
        Dim printTarget As DataTable = Nothing
        Dim employTestID As Decimal
        Dim targetExamineeNos() As Decimal
        Dim rtEmployReportB As rtEmployReportB = Nothing

        Try
            '採用試験の存在チェック
            If Me.cboEmployTest.SelectedValue Is Nothing Then
                Throw New ArgumentException("有効な採用試験が設定されていません")
            End If

            Me.Cursor = Cursors.WaitCursor

            '採用試験IDを取得
            employTestID = Me.m_searchedEmployTestID

            '発行対象の受付番号を取得する
            targetExamineeNos = Me.GetTargetExamineeNoList()

            '帳票データを取得する
            rtEmployReportB = New rtEmployReportB(Me.m_loginInfo.OperatorID)
            ' Gets the employ data for the searched test and the ticked examinees, and binds it to
            ' the EmployTestEmploy report.
            printTarget = rtEmployReportB.GetEmployTestEmployData(employTestID, targetExamineeNos)

            '帳票を表示する
            Using report As New TellaNex.Personal.Employ.Reports.EmployTestEmploy
                report.SetDataSource(printTarget)
                Using viewer As New TellaNex.Common.Forms.ReportViewer
                    viewer.crvReportViewer.ReportSource = report
                    Me.Cursor = Cursors.Default
                    viewer.ShowDialog()
                End Using
            End Using
        Catch ex As Exception
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            Me.Cursor = Cursors.Default
            If printTarget IsNot Nothing Then
                printTarget.Dispose()
                printTarget = Nothing
            End If
            rtEmployReportB = Nothing
            targetExamineeNos = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' F12：内定受託書ボタンクリック
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
        Dim printTarget As DataTable = Nothing
        Dim employTestID As Decimal
        Dim targetExamineeNos() As Decimal
        Dim rtEmployReportB As rtEmployReportB = Nothing

        Try
            '採用試験の存在チェック
            If Me.cboEmployTest.SelectedValue Is Nothing Then
                Throw New ArgumentException("有効な採用試験が設定されていません")
            End If

            Me.Cursor = Cursors.WaitCursor

            '採用試験IDを取得
            employTestID = Me.m_searchedEmployTestID

            '発行対象の受付番号を取得する
            targetExamineeNos = Me.GetTargetExamineeNoList()

            '帳票データを取得する
            rtEmployReportB = New rtEmployReportB(Me.m_loginInfo.OperatorID)
            ' Makes the same data call as F11. Only the report class, EmployTestTrust, differs, so
            ' both documents print from rows fetched the same way.
            printTarget = rtEmployReportB.GetEmployTestEmployData(employTestID, targetExamineeNos)

            '帳票を表示する
            Using report As New TellaNex.Personal.Employ.Reports.EmployTestTrust
                report.SetDataSource(printTarget)
                Using viewer As New TellaNex.Common.Forms.ReportViewer
                    viewer.crvReportViewer.ReportSource = report
                    Me.Cursor = Cursors.Default
                    viewer.ShowDialog()
                End Using
            End Using
        Catch ex As Exception
            Me.ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            Me.Cursor = Cursors.Default
            If printTarget IsNot Nothing Then
                printTarget.Dispose()
                printTarget = Nothing
            End If
            rtEmployReportB = Nothing
            targetExamineeNos = Nothing
        End Try
    End Sub

#End Region
 
#Region "ファイルスコープコントロールイベント"
    ''' <summary>
    '''  コントロール Enter
    ''' </summary>
    ''' <param name="sender">コントロールが格納されているオブジェクト</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEntryDateFrom.Enter, txtEntryDateTo.Enter, cboEmployTest.Enter, _
                                                                                           txtExamineeNoFrom.Enter, txtExamineeNoTo.Enter, txtFamilyNameKana.Enter, txtFirstNameKana.Enter, txtAddress.Enter, _
                                                                                           btnEsc.Enter, btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, btnF6.Enter, btnF7.Enter, btnF8.Enter, _
                                                                                           btnF9.Enter, btnF10.Enter, btnF11.Enter, btnF12.Enter
        ' The status strip shows the tooltip text of whichever listed control gets focus. The
        ' placeholder tooltips registered for F2 to F4, F6 and F8 therefore show as blank text.
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(CType(sender, Control))
    End Sub
#End Region

#Region "ファイルスコープメソッド"
    ''' <summary>
    ''' 各種コントロールに tool tip を登録する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetToolTip()
        Try

            ' VB's string = treats Nothing as equal to String.Empty, so a title that was never set
            ' also gets the "back to menu" text.
            If Me.OwnerFormTitle = String.Empty Then
                Me.ttipDescription.SetToolTip(btnEsc, "メニューに戻ります")
            Else
                Me.ttipDescription.SetToolTip(btnEsc, String.Format("{0}画面に戻ります", Me.OwnerFormTitle))
            End If

            ' Each function button gets a tooltip here, including the unused keys, and
            ' Control_Enter reads these texts back for the status strip.
            Me.ttipDescription.SetToolTip(btnF1, "要望入力画面に遷移します")               '要望入力
            Me.ttipDescription.SetToolTip(btnF2, "　")    'F2は空文字で登録
            Me.ttipDescription.SetToolTip(btnF3, "　")    'F3は空文字で登録
            Me.ttipDescription.SetToolTip(btnF4, "　")    'F4は空文字で登録
            Me.ttipDescription.SetToolTip(btnF5, "受験者試験データを検索します")           '検索実行
            Me.ttipDescription.SetToolTip(btnF6, "　")    'F6は空文字で登録
            Me.ttipDescription.SetToolTip(btnF7, "合否一覧を発行します")
            Me.ttipDescription.SetToolTip(btnF8, " ")                   '以下の空文字はF7とF8でツールチップが一緒に表示されないため。
            Me.ttipDescription.SetToolTip(btnF9, "不採用通知を発行します")
            Me.ttipDescription.SetToolTip(btnF10, "合否通知を発行します")
            Me.ttipDescription.SetToolTip(btnF11, "採用通知を発行します")
            Me.ttipDescription.SetToolTip(btnF12, "内定受託書を発行します")

            '受付番号(開始)
            Me.ttipDescription.SetToolTip(Me.txtExamineeNoFrom, String.Format("{0}(開始)は{1}文字以下で入力してください", Me.lblApplicantNoTitle.Text, 10))

            '受付番号(終了)
            Me.ttipDescription.SetToolTip(Me.txtExamineeNoTo, String.Format("{0}(終了)は{1}文字以下で入力してください", Me.lblApplicantNoTitle.Text, 10))

            '受付日(開始)
            Me.ttipDescription.SetToolTip(Me.txtEntryDateFrom, String.Format("必須項目です。{0}(開始)は""yyyy/MM/dd""形式で入力してください", Me.lblEntryDateTitle.Text))

            '受付日(終了)
            Me.ttipDescription.SetToolTip(Me.txtEntryDateTo, String.Format("必須項目です。{0}(終了)は""yyyy/MM/dd""形式で入力してください", Me.lblEntryDateTitle.Text))

            '姓(フリガナ)
            Me.ttipDescription.SetToolTip(Me.txtFamilyNameKana, String.Format("{0}の{1}は{2}文字以下で入力してください", Me.lblNameKanaTitle.Text, Me.lblFamilyNameTitle.Text, Fix(40 / 2)))
            '名(フリガナ)
            Me.ttipDescription.SetToolTip(Me.txtFirstNameKana, String.Format("{0}の{1}は{2}文字以下で入力してください", Me.lblNameKanaTitle.Text, Me.lblFirstNameTitle.Text, Fix(40 / 2)))

            '住所
            Me.ttipDescription.SetToolTip(txtAddress, String.Format("{0}は{1}文字以下で入力してください", Me.lblAddressTitle.Text, Fix(68) / 2))

            ' The combo box starts with no selection, and CheckBeforeSearch refuses a search until
            ' the user picks a test.
            Me.ttipDescription.SetToolTip(cboEmployTest, String.Format("必須項目です。{0}は必ず候補から選択してください", Me.lblEmployTestTitle.Text, "名称"))

        Catch ex As Exception
            ' Rethrows so the failure reaches the handler in EmployResultNotice_Load.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' 検索前チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckBeforeSearch()
        Dim checkLib As CheckLibrary = Nothing
        Try
            ' The checks run top to bottom. The first one that throws skips the rest and ends the
            ' method, so SearchEmployResultData runs only when every check passes.
            checkLib = New CheckLibrary(Me.ttipDescription)

            '受付番号 
            '(開始)
            checkLib.CheckNotInput(Me.txtExamineeNoFrom)
            ' For each examinee-number field, the empty check runs before the numeric check and is
            ' followed by CheckGreater on the start and end pair.
            checkLib.CheckNotNumeric(Me.txtExamineeNoFrom, String.Format("{0}(開始)", Me.lblApplicantNoTitle.Text))
            '(終了)
            checkLib.CheckNotInput(Me.txtExamineeNoTo)
            checkLib.CheckNotNumeric(Me.txtExamineeNoTo, String.Format("{0}(終了)", Me.lblApplicantNoTitle.Text))
            '(開始＜終了)
            checkLib.CheckGreater(Me.txtExamineeNoFrom, Me.txtExamineeNoTo, Me.lblApplicantNoTitle.Text)

            '受付年月日 
            '(開始)
            checkLib.CheckNotInput(Me.txtEntryDateFrom)
            ' Ten characters is the length of a yyyy/MM/dd value. The length check runs before
            ' CheckNotDate parses the text.
            checkLib.CheckLengthExceeds(Me.txtEntryDateFrom, 10)
            checkLib.CheckNotDate(Me.txtEntryDateFrom, String.Format("{0}(開始)", Me.lblEntryDateTitle.Text))
            '(終了)
            checkLib.CheckNotInput(Me.txtEntryDateTo)
            checkLib.CheckLengthExceeds(Me.txtEntryDateTo, 10)
            checkLib.CheckNotDate(Me.txtEntryDateTo, String.Format("{0}(終了)", Me.lblEntryDateTitle.Text))
            '(開始＜終了)
            checkLib.CheckGreater(Me.txtEntryDateFrom, Me.txtEntryDateTo, Me.lblEntryDateTitle.Text)

            '受験者検索 
            '    姓(フリガナ)
            checkLib.CheckLengthExceeds(Me.txtFamilyNameKana, 40)
            '    名(フリガナ)
            checkLib.CheckLengthExceeds(Me.txtFirstNameKana, 40)
            '  住所
            checkLib.CheckLengthExceeds(Me.txtAddress, 68)

            '試験検索 
            '  採用試験 
            checkLib.CheckNoSelect(Me.cboEmployTest)

        Catch ex As TellaNex.Common.Exceptions.InputItemCheckException
            ' Both Catch clauses rethrow unchanged, so an InputItemCheckException reaches
            ' btnF5_Click and its message is shown there.
            Throw
        Catch ex As Exception
            Throw
        Finally
            If Not checkLib Is Nothing Then
                ' Disposed in the Finally, so the check library is released after a failed check
                ' as well as after a successful one.
                checkLib.Dispose()
            End If
            checkLib = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 印刷前チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckBeforePrint()
        Dim checkLib As CheckLibrary = Nothing
        Try
            checkLib = New CheckLibrary(Me.ttipDescription)

            '指定 
            If Me.GetCheckedCount() <> 1 Then
                ' Passes only when exactly one row is ticked. Zero rows and two or more rows both
                ' raise the exception, tied to the grid control.
                Throw New TellaNex.Common.Exceptions.InputItemCheckException(Me.dgvEmployResultInfo, "1件指定してください")
            End If

        Catch ex As TellaNex.Common.Exceptions.InputItemCheckException
            Throw
        Catch ex As Exception
            Throw
        Finally
            If Not checkLib Is Nothing Then
                checkLib.Dispose()
            End If
            checkLib = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 試験マスタを取得
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTestShortNameList()
        Dim mtTestB As mtTestB = Nothing

        Try
            mtTestB = New mtTestB
            ' Loads TestID and TestShortName for every test. The row order of this table sets the
            ' left-to-right order of the test columns everywhere on this screen.
            Me.m_testShortName = mtTestB.Select("TestID", "TestShortName")
            ' Making TestID the primary key also requires it to be unique, so a duplicate TestID
            ' in the master makes this assignment throw.
            Me.m_testShortName.PrimaryKey = New DataColumn() {Me.m_testShortName.Columns("TestID")}

        Catch ex As Exception
            Throw
        Finally
            mtTestB = Nothing
        End Try
    End Sub

    ''' <summary>
    '''採用試験コンボボックス
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEmployTestComboBox()
        Dim dtResult As DataTable = Nothing
        Dim dtEmployTestB As dtEmployTestB = Nothing
        Try
            dtEmployTestB = New dtEmployTestB

            dtResult = dtEmployTestB.GetEmployTestCandidate(String.Empty, False)

            ' The display and value members are set before the DataSource, so the bound items show
            ' test names and SelectedValue returns the EmployTestID.
            Me.cboEmployTest.DisplayMember = "EmployTestName"
            Me.cboEmployTest.ValueMember = "EmployTestID"

            ' The combo box is bound to a copy, which lets the Finally dispose the table returned
            ' by the business layer.
            Me.cboEmployTest.DataSource = dtResult.Copy
            ' Starting at index -1 leaves SelectedValue as Nothing. Both CheckNoSelect and the
            ' report buttons' guard rely on that.
            Me.cboEmployTest.SelectedIndex = -1

        Catch ex As Exception
            Throw
        Finally
            If dtResult IsNot Nothing Then
                dtResult.Dispose()
                dtResult = Nothing
            End If
            dtEmployTestB = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 検索実行
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SearchEmployResultData()
        Dim drView As DataRow = Nothing
        Dim dtView As DataTable = Nothing

        Dim selectedEmployTestID As Decimal
        Dim dtbExaminessBusiness As dtExamineeB
        Dim comparisonExamineesNo As Decimal
        Dim searchingExamineesNo As Decimal

        Dim dtExaminees As DataTable = Nothing
        Dim testID As Decimal
        Dim referIndex As Integer
        Dim nextIndex As Integer
        Dim resultIndex As Integer
        Dim passMark As String
        Dim employTestIDList As New Hashtable

        Try
            '試験名称
            selectedEmployTestID = CDec(Me.cboEmployTest.SelectedValue)

            '画面表示用テーブル生成
            dtView = CType(Me.dgvEmployResultInfo.DataSource, DataTable).Clone
            ' Clone gives the grid's current source schema, the columns built by
            ' MakeEmployResultTable, with no rows. The view also refuses deletes and new rows.
            dtView.DefaultView.AllowDelete = False
            dtView.DefaultView.AllowNew = False

            '受験者試験情報マスタ読込
            dtbExaminessBusiness = New dtExamineeB
            ' Dates are passed with slashes removed, so yyyy/MM/dd becomes yyyyMMdd. The kana and
            ' address texts go through FormatLIKEString, and the selected test narrows the rows.
            dtExaminees = dtbExaminessBusiness.SearchExamineeInfo(Me.txtExamineeNoFrom.Text, Me.txtExamineeNoTo.Text, _
                                                                  Me.txtEntryDateFrom.Text.Replace("/", String.Empty), Me.txtEntryDateTo.Text.Replace("/", String.Empty), _
                                                                  Common.Classes.FormatLIKEString(Me.txtFamilyNameKana.Text), Common.Classes.FormatLIKEString(Me.txtFirstNameKana.Text), _
                                                                  Common.Classes.FormatLIKEString(Me.txtAddress.Text), selectedEmployTestID)
            ' resultIndex is also advanced inside the body after grouping. VB honours that change,
            ' so the Next continues from the row after the current examinee's last merged row.
            For resultIndex = 0 To (dtExaminees.Rows.Count - 1)

                ' Reset for each examinee. The table maps TestID to PassCheck for all of that
                ' examinee's result rows.
                employTestIDList.Clear()
                With dtExaminees.Rows(resultIndex)

                    ' 試験行を作成する
                    drView = dtView.NewRow

                    ' This examinee number is the grouping key compared with the following rows.
                    comparisonExamineesNo = CDec(.Item("ExamineeNO"))
                    ' Every row starts unticked. RowState is the tick column that GetCheckedCount
                    ' and GetTargetExamineeNoList read.
                    drView(ViewPhyColumn.RowState.ToString) = False
                    drView(ViewPhyColumn.ExamineeNo.ToString) = comparisonExamineesNo.ToString
                    ' Family and first name are joined with two spaces.
                    drView(ViewPhyColumn.ExamineeName.ToString) = String.Format("{0}  {1}", .Item("FamilyName"), .Item("FirstName"))
                    ' The stored integer is cast to EnumDefine.SexClass, and the grid shows the
                    ' enum member's name.
                    drView(ViewPhyColumn.Sex.ToString) = CType(CInt(.Item("Sex")), EnumDefine.SexClass).ToString
                    ' The birthday is stored as yyyyMMdd text and shown as yyyy/MM/dd.
                    drView(ViewPhyColumn.Birthday.ToString) = Smart.Common.ClassLibrary.ConvertUtility.ConvertDate(.Item("Birthday").ToString, "yyyyMMdd", "yyyy/MM/dd")
                    drView(ViewPhyColumn.EmployCheck.ToString) = CBool(.Item("EmployCheck").ToString)

                    'First
                    employTestIDList.Add(.Item("TestID"), .Item("PassCheck"))

                    ' Looks ahead at most one row per test in the master, so an examinee's results
                    ' are merged only while the rows stay consecutive.
                    For referIndex = 0 To (Me.m_testShortName.Rows.Count - 1)

                        ' nextIndex is the row after the current one plus referIndex. For example,
                        ' resultIndex 0 with referIndex 0 looks at row 1.
                        nextIndex = resultIndex + referIndex + 1
                        If dtExaminees.Rows.Count <= nextIndex Then
                            Exit For
                        End If

                        searchingExamineesNo = CDec(dtExaminees.Rows(nextIndex).Item("ExamineeNO"))
                        ' A different examinee number ends the group, and referIndex then equals
                        ' the number of extra rows merged.
                        If searchingExamineesNo <> comparisonExamineesNo Then
                            Exit For
                        End If
                        ' A repeated TestID for the same examinee makes Hashtable.Add throw
                        ' ArgumentException, which ends the whole search with a message.
                        employTestIDList.Add(dtExaminees.Rows(nextIndex).Item("TestID"), dtExaminees.Rows(nextIndex).Item("PassCheck"))
                    Next

                    ' Worked example with rows numbered 5, 5, 5, 7: rows 1 and 2 are merged, the
                    ' loop exits at referIndex 2 on row 3, resultIndex becomes 2, and Next moves
                    ' on to row 3.
                    resultIndex = resultIndex + referIndex

                    '指定試験を検証
                    For referIndex = 0 To (Me.m_testShortName.Rows.Count - 1)
                        ' Test columns are filled in master order, so every row gets a value for
                        ' each Test column created by MakeEmployResultTable.
                        testID = CDec(Me.m_testShortName.Rows(referIndex).Item("TestID"))
                        If employTestIDList.ContainsKey(testID) = True Then

                            ' PassCheck 0 shows "×", 1 shows "○", and any other value shows "‐".
                            Select Case CInt(employTestIDList.Item(testID))
                                Case 0  '不合格
                                    passMark = "×"
                                Case 1  '合格
                                    passMark = "○"
                                Case Else
                                    passMark = "‐"
                            End Select

                        Else
                            ' A test with no result row for this examinee also shows "‐".
                            passMark = "‐"
                        End If
                        ' The column name is the Test prefix plus the TestID, matching the names
                        ' built by MakeEmployResultTable and InitializeDataGridViewStyle.
                        drView(String.Format("{0}{1}", ViewPhyColumn.Test.ToString, Me.m_testShortName.Rows(referIndex).Item("TestID"))) = passMark

                    Next
                    dtView.Rows.Add(drView)

                End With
            Next
            ' AcceptChanges marks the new rows as unchanged before the table is bound.
            dtView.AcceptChanges()

            'テーブルのデータを元にグリッドを表示する
            Me.dgvEmployResultInfo.DataSource = dtView
            ' The searched test is recorded only after the grid is rebound. If the search throws,
            ' the previous value remains and the report buttons keep using it.
            Me.m_searchedEmployTestID = selectedEmployTestID
            ' Reapplies the name column's width after each rebinding of the grid.
            Me.InitializeColumnWidth()

            ' The grid is a tab stop only when it holds rows.
            If 0 < dtView.Rows.Count Then
                Me.dgvEmployResultInfo.TabStop = True
            Else
                Me.dgvEmployResultInfo.TabStop = False
            End If

            ' The "###,##0" format adds thousands separators, so 1234 rows show "1,234 件" and no
            ' rows show "0 件".
            Me.lblSearchResult.Text = String.Format("{0} 件", dtView.Rows.Count.ToString("###,##0"))

        Catch ex As Exception
            Throw
        Finally
            If dtView IsNot Nothing Then
                dtView.Dispose()
                dtView = Nothing
            End If
            If dtExaminees IsNot Nothing Then
                dtExaminees.Dispose()
                dtExaminees = Nothing
            End If
            dtbExaminessBusiness = Nothing
            drView = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' 画面表示用の採用試験情報テーブルを作成する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function MakeEmployResultTable() As DataTable
        Try
            Using dt As New DataTable("dtExamineeTest")
                ' Only RowState and EmployCheck are typed (Boolean); the other columns default to String, which is
                ' why SearchEmployResultData puts values in as text. The column order follows the
                ' grid's.
                dt.Columns.Add(ViewPhyColumn.RowState.ToString, GetType(Boolean))
                dt.Columns.Add(ViewPhyColumn.ExamineeNo.ToString)
                dt.Columns.Add(ViewPhyColumn.ExamineeName.ToString)
                dt.Columns.Add(ViewPhyColumn.Sex.ToString)
                dt.Columns.Add(ViewPhyColumn.Birthday.ToString)
                ' One text column per test, in test master order, placed between Birthday and
                ' EmployCheck to match the grid's column order.
                For referIndex As Integer = 0 To (Me.m_testShortName.Rows.Count - 1)
                    dt.Columns.Add(String.Format("{0}{1}", ViewPhyColumn.Test.ToString, Me.m_testShortName.Rows(referIndex).Item("TestID")))
                Next
                ' EmployCheck is Boolean, like RowState, so SearchEmployResultData can store CBool
                ' values in it and the grid shows it as a check box.
                dt.Columns.Add(ViewPhyColumn.EmployCheck.ToString, GetType(Boolean))
                Return dt
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' チェックボックスの状態を取得する
    ''' </summary>
    ''' <returns>チェックの数</returns>
    ''' <remarks></remarks>
    Private Function GetCheckedCount() As Integer
        Dim checkedCount As Integer = 0
        Try

            For Each dr As DataGridViewRow In Me.dgvEmployResultInfo.Rows
                ' Column 0 is the RowState tick column, the first column added in
                ' InitializeDataGridViewStyle. CType turns a Nothing value into False, so an unset
                ' cell is not counted.
                If CType(dr.Cells(0).Value, Boolean) Then
                    checkedCount += 1
                End If
            Next

            Return checkedCount

        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' 発行対象の受付番号を取得する
    ''' </summary>
    ''' <remarks>発行対象を取得する</remarks>
    Private Function GetTargetExamineeNoList() As Decimal()
        Dim tmpTarget As New ArrayList
        Dim tmpNo As Decimal
        Try
            For Each dr As DataGridViewRow In Me.dgvEmployResultInfo.Rows
                ' The ticked cell and the examinee number are read by column name, so this doesn't
                ' depend on the column order.
                If CType(dr.Cells(ViewPhyColumn.RowState.ToString).Value, Boolean) Then
                    ' The examinee number is stored as text in the view table and converted back
                    ' to Decimal here.
                    tmpNo = CDec(dr.Cells(ViewPhyColumn.ExamineeNo.ToString).Value.ToString)
                    ' ArrayList.Contains compares boxed Decimals by value, so a number ticked on
                    ' two rows is sent only once. The first occurrence keeps its grid position.
                    If Not tmpTarget.Contains(tmpNo) Then
                        tmpTarget.Add(tmpNo)
                    End If
                End If
            Next
            ' Returns a typed Decimal array, which is zero-length when no row is ticked.
            Return CType(tmpTarget.ToArray(GetType(Decimal)), Decimal())

        Catch ex As Exception
            Throw
        Finally
            tmpTarget = Nothing
        End Try
    End Function

    ''' <summary>
    ''' グリッドのスタイル設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeDataGridViewStyle()
        Dim dt As DataTable = Nothing
        Try
            '現在のDatagridViewのオブジェクトを破棄
            With Me.dgvEmployResultInfo.Columns

                '再描画
                If 0 < .Count Then
                    ' Existing columns are removed first, so the column set always matches the
                    ' current test master.
                    .Clear()
                End If

                ' The first column is the RowState tick column, which GetCheckedCount reads by
                ' index 0.
                .Add(Common.Classes.MakeDataGridViewCheckBoxColumn(ViewPhyColumn.RowState.ToString, ViewLogColumn.指定.ToString, 45, False, True, System.Windows.Forms.DataGridViewTriState.False, True, System.Windows.Forms.DataGridViewColumnSortMode.Automatic, ""))
                .Add(Common.Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeNo.ToString, ViewLogColumn.受付番号.ToString, 88, True, False, DataGridViewContentAlignment.MiddleRight, DataGridViewTriState.False, True, DataGridViewColumnSortMode.Automatic, 32767, ""))
                .Add(Common.Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeName.ToString, ViewLogColumn.受験者.ToString, 200, True, True, DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.NotSet, True, DataGridViewColumnSortMode.Automatic, 32767, ""))
                .Add(Common.Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.Sex.ToString, ViewLogColumn.性別.ToString, 45, True, True, DataGridViewContentAlignment.MiddleCenter, DataGridViewTriState.False, False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                .Add(Common.Classes.MakeDataGridViewTextBoxColumn(ViewPhyColumn.Birthday.ToString, ViewLogColumn.生年月日.ToString, 90, True, True, DataGridViewContentAlignment.MiddleCenter, DataGridViewTriState.False, False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                ' Each test column's name is the Test prefix plus the TestID, and its header is
                ' the test's short name.
                For referIndex As Integer = 0 To (Me.m_testShortName.Rows.Count - 1)
                    .Add(Common.Classes.MakeDataGridViewTextBoxColumn(String.Format("{0}{1}", ViewPhyColumn.Test.ToString, Me.m_testShortName.Rows(referIndex).Item("TestID").ToString), _
                                                                      Me.m_testShortName.Rows(referIndex).Item("TestShortName").ToString, 45, True, True, DataGridViewContentAlignment.MiddleCenter, DataGridViewTriState.False, False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                Next
                ' The EmployCheck column is added last, matching its position in
                ' MakeEmployResultTable.
                .Add(Common.Classes.MakeDataGridViewCheckBoxColumn(ViewPhyColumn.EmployCheck.ToString, ViewLogColumn.採用.ToString, 45, True, True, System.Windows.Forms.DataGridViewTriState.False, False, System.Windows.Forms.DataGridViewColumnSortMode.Automatic, ""))
            End With

            ' The empty table from MakeEmployResultTable is bound so that SearchEmployResultData
            ' can later Clone the grid's DataSource to get the same schema.
            dt = MakeEmployResultTable()
            ' With AllowNew off, the grid offers no blank row for adding records.
            dt.DefaultView.AllowNew = False
            Me.dgvEmployResultInfo.DataSource = dt
            ' The grid is not a tab stop while it is empty. SearchEmployResultData turns this on
            ' when a search returns rows.
            Me.dgvEmployResultInfo.TabStop = False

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
    ''' グリッドの列幅を制御する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeColumnWidth()
        Try
            ' The name column is set back to 200, the same width used when the column was created.
            With Me.dgvEmployResultInfo

                '氏名
                .Columns(ViewPhyColumn.ExamineeName.ToString).Width = 200

            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' フォームの各項目をクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearFormView()

        '検索条件
        Me.txtExamineeNoFrom.Clear()
        ' Load calls this before SetEmployTestComboBox binds the combo box, so the combo box Items
        ' are cleared while it is still unbound.
        Me.txtExamineeNoTo.Clear()
        Me.txtEntryDateFrom.Clear()
        Me.txtEntryDateTo.Clear()

        '受験者検索
        Me.txtFamilyNameKana.Clear()
        Me.txtFirstNameKana.Clear()
        Me.txtAddress.Clear()

        '試験検索 
        Me.cboEmployTest.Items.Clear()

        '検索結果 
        Me.lblSearchResult.Text = String.Empty

        '画面左下:グリッド
        Me.dgvEmployResultInfo.DataSource = Nothing

    End Sub
#End Region

End Class
