' Runs the screen where employment test results are entered for each examinee. On load it fills
' the employment test list. Picking an employment test loads the tests held under it. F5 checks
' that both lists have a selection, then searches the examinees into a grid where score,
' evaluation and the attendance, late and early-leave flags can be edited. F11 and F12 check every
' score and send only the edited grid rows to dtExamineeTestB. F9 prints the result report for the
' selected pair, and F1 opens the request input screen while this form is hidden. The grid's bound
' table is shared state: it must be built on load before any search clones it, and its row states
' decide what gets saved.
Imports TellaNex.Common
Imports System.Windows.Forms
Imports TellaNex.Common.Classes
Imports TellaNex.Business

''' --------------------------------------------------------------------------------
''' クラス名 : EmployResultInput
''' 
''' <summary>
'''     採用試験結果入力画面を表すクラスです。</summary>
''' 
''' <remarks>
''' </remarks>
''' --------------------------------------------------------------------------------
Public Class EmployResultInput
    Inherits TellaNex.Common.Forms.InputLogBaseForm

#Region " 構造体 "

    ''' --------------------------------------------------------------------------------
    ''' 列挙型   : ViewLogColumn
    ''' 
    ''' <summary>
    '''        ログ表示列インデックスの定義</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Enum ViewLogColumn
        ''' <summary>受付番号</summary>
        受付番号 = 0
        ''' <summary>採用試験ID</summary>
        採用試験ID = 1
        ''' <summary>試験ID</summary>
        試験ID = 2
        ''' <summary>受験者</summary>
        受験者 = 3
        ''' <summary>性別</summary>
        性別 = 4
        ''' <summary>生年月日</summary>
        生年月日 = 5
        ''' <summary>点数</summary>
        点数 = 6
        ''' <summary>評価</summary>
        評価 = 7
        ''' <summary>出欠</summary>
        出欠 = 8
        ''' <summary>遅刻</summary>
        遅刻 = 9
        ''' <summary>早退</summary>
        早退 = 10

    End Enum

    ''' --------------------------------------------------------------------------------
    ''' 列挙型   : ViewPhyColumn
    ''' 
    ''' <summary>
    '''        物理的な行インデックス定義</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Enum ViewPhyColumn
        ''' <summary>受付番号</summary>
        ExamineeNo = 0
        ''' <summary>採用試験ID</summary>
        EmployTestID = 1
        ''' <summary>試験ID</summary>
        TestID = 2
        ''' <summary>受験者</summary>
        ExamineeName = 3
        ''' <summary>性別</summary>
        Sex = 4
        ''' <summary>生年月日</summary>
        Birthday = 5
        ''' <summary>点数</summary>
        Score = 6
        ''' <summary>評価</summary>
        Evaluation = 7
        ''' <summary>出欠</summary>
        AttendCheck = 8
        ''' <summary>遅刻</summary>
        LateCheck = 9
        ''' <summary>早退</summary>
        OutCheck = 10

    End Enum

#End Region

#Region " メンバー変数 "

    ''' <summary>
    ''' Set during Load to the table schema returned by mtMarkEvaluationB.GetTableSchema; no other
    ''' method in this form reads or changes it.
    ''' </summary>
    Private m_examineeDara As DataTable
#End Region

#Region " プロパティ "

#End Region

#Region " コンストラクタ "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     新しいインスタンスを生成します。</summary>
    ''' <param name="loginInfo">ログイン情報</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Public Sub New(ByVal loginInfo As String)

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() の呼び出しの後で初期化を追加します。
        Me.m_loginInfo = Common.Classes.DecryptLoginInfo(loginInfo)

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     新しいインスタンスを生成します。</summary>
    ''' <param name="loginInfo">ログイン情報</param>
    ''' <param name="ownerFormTitle">呼び出し元画面タイトル</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)

        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() の呼び出しの後で初期化を追加します。
        Me.m_loginInfo = Common.Classes.DecryptLoginInfo(loginInfo)
        ' SetToolTip reads this title during Load to word the Esc and F11 tips, so it has to be
        ' set here, before the form is shown.
        Me.OwnerFormTitle = ownerFormTitle

    End Sub

#End Region

#Region " フォームのイベント "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     Load イベントで実行する処理を実装します。</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub EmployResultInput_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Dim mtMarkEvalB As mtMarkEvaluationB
        Try
            ' Tool tips are set first because Control_Enter copies the focused control's tip into
            ' the status strip as soon as any control gets focus.
            SetToolTip()

            ' Clears both lists and unbinds the grid before anything is bound; the combo Items can
            ' only be cleared while no DataSource is set, so this has to come before the combo
            ' fill below.
            ClearFormView()

            ' Binds the employment test candidates and then leaves no selection. Any selection
            ' change this causes goes through cboEmployTest_SelectedIndexChanged, which also
            ' refreshes or clears cboTest.
            Call SetEmployTestComboBox()

            mtMarkEvalB = New mtMarkEvaluationB
            ' Only the schema is fetched here; the evaluation choices for the grid are loaded
            ' later, per search, from the selected test's MarkStandard.
            m_examineeDara = mtMarkEvalB.GetTableSchema

            ' Builds the grid columns and binds an empty table to the grid. SearchEmployResultData
            ' clones that bound table's structure, so a search before this step has run would
            ' fail.
            Call InitializeDataGridViewStyle()

        Catch ex As Exception
            '####エラーメッセージ#########
            ShowExclamationMessage(ex.Message, FormTitle, 100)
            '############################
            Exit Sub
        Finally
            mtMarkEvalB = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Keeps cboTest in step with cboEmployTest, so the test list only ever offers tests of the
    ''' currently selected employment test.
    ''' </summary>
    Private Sub cboEmployTest_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboEmployTest.SelectedIndexChanged
        Try
            ' Index -1 means nothing is selected, as after SetEmployTestComboBox clears the
            ' selection. Any other index carries an EmployTestID through ValueMember.
            If cboEmployTest.SelectedIndex > -1 Then
                ' Reloading cboTest also leaves it unselected, so the user must pick a test again
                ' after changing the employment test.
                Call SetTestComboBox(CDec(cboEmployTest.SelectedValue))
            Else
                'ListBoxの値が解除された場合は実施試験のコンボボックスをクリア
                cboTest.DataSource = Nothing

            End If
        Catch ex As Exception
            '####エラーメッセージ#########
            ShowExclamationMessage(ex.Message, FormTitle, 100)
            '############################
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Handles the same Enter events as Control_Enter (plus the grid's), so both handlers run on
    ''' focus. This one hides the input log list whenever focus moves to a key button, a list or the
    ''' grid.
    ''' </summary>
    Private Sub flp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnEsc.Enter, btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter _
              , btnF5.Enter, btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter _
              , btnF10.Enter, btnF11.Enter, btnF12.Enter _
              , dgvEmployResultInfo.Enter, cboTest.Enter, cboEmployTest.Enter
        ' The log list is hidden rather than cleared, so its contents stay available for the base
        ' form to show again.
        lstInputLog.Visible = False
    End Sub

#Region " キーイベント "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     [Esc] キー押下時のイベントで実行する処理を実装します。</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        ' Closing returns the user to the menu, or to the calling screen when OwnerFormTitle was
        ' given, as worded in the Esc tool tip.
        Try

            ' Edits that were not saved with F11 or F12 are discarded, because no save or
            ' confirmation step runs before closing.
            Me.Close()

        Catch ex As Exception
            '####エラーメッセージ#########
            ShowExclamationMessage(ex.Message, FormTitle, 100)
            '############################
            Exit Sub
        End Try
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     [F1] キー押下時のイベントで実行する処理を実装します。</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnF1.Click

        Try
            ' m_loginInfo holds the decrypted login data; it is encrypted again because
            ' RequestInput takes the same encrypted string form that this form's constructors
            ' accept.
            Dim loginInfo As String = EncryptLoginInfo(Me.m_loginInfo)

            'F1キーの判定処理の前に、現在のフォームを不可視とする
            Me.Hide()

            ' ShowDialog blocks until the request screen closes, and the Using block disposes it
            ' afterwards. This form's title is passed as the caller title shown on that screen.
            Using frmRI As New TellaNex.Common.Forms.RequestInput(loginInfo, Me.FormTitle)
                frmRI.ShowDialog()

            End Using

        Catch ex As Exception
            '####エラーメッセージ#########
            ShowExclamationMessage(ex.Message, FormTitle, 100)
            '############################
            Exit Sub

        Finally

            ' Runs on both the success and the error path, so this form is shown again even when
            ' opening the request screen throws.
            Me.Visible = True

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     [F5] キー押下時のイベントで実行する処理を実装します。</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnF5.Click

        ' CheckBeforeSearch throws an InputItemCheckException when either list has no selection.
        ' The search is then skipped and the Catch shows the message.
        Try
            'チェック処理
            Call CheckBeforeSearch()
            ' Each search replaces the grid contents, so unsaved edits in the grid are lost when
            ' F5 is pressed again.
            Call SearchEmployResultData()

        Catch ex As Exception
            '####エラーメッセージ#########
            ShowExclamationMessage(ex.Message, FormTitle, 100)
            '############################
            Exit Sub
        End Try

    End Sub


    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     [F9] キー押下時のイベントで実行する処理を実装します。</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub btnF9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnF9.Click

        ' dt is declared outside the Try so that the Finally block can dispose it on every path.
        Dim dt As DataTable = Nothing
        Dim employTestID As Decimal
        Dim testID As Decimal
        Dim rtER As rtEmployReportB
        Try
            'チェック処理
            Call CheckBeforeSearch()

            ' The wait cursor covers the data fetch and the report setup; it is reset before the
            ' viewer opens and again in the Finally block.
            Me.Cursor = Cursors.WaitCursor

            ' Both conversions rely on CheckBeforeSearch having confirmed that each list has a
            ' selection, so neither SelectedValue is empty here.
            employTestID = CDec(cboEmployTest.SelectedValue)
            testID = CDec(cboTest.SelectedValue)

            ' The report business object is created with the operator ID of the current login.
            rtER = New rtEmployReportB(Me.m_loginInfo.OperatorID)

            '今回表示しているデータ通りにレポートを出力したい
            dt = rtER.GetEmployTestResultData(employTestID, testID)

            ' The report is filled from data that rtEmployReportB reads again for the two selected
            ' IDs, not from the grid, so unsaved grid edits do not appear in it.
            Using rpt As New TellaNex.Personal.Employ.Reports.EmployTestResult

                rpt.SetDataSource(dt)

                'レポートビューワー画面オープン
                Using rptViwer As New TellaNex.Common.Forms.ReportViewer

                    ' Binds the report to the viewer's report control before the viewer is shown.
                    rptViwer.crvReportViewer.ReportSource = rpt

                    ' Resets the cursor before the modal viewer opens, so the busy cursor does not
                    ' stay up while the user reads the report.
                    Me.Cursor = Cursors.Default
                    'レポートビューワーを表示
                    rptViwer.ShowDialog()

                End Using
            End Using

        Catch ex As Exception
            '####エラーメッセージ#########
            ShowExclamationMessage(ex.Message, FormTitle, 100)
            '############################
            Exit Sub
        Finally

            ' Also covers the error path, where the exception can skip the reset before the viewer
            ' is shown.
            Me.Cursor = Cursors.Default
            ' The data table is disposed only after the viewer has closed, because the report used
            ' it for as long as it was open.
            If dt IsNot Nothing Then
                dt.Dispose()
                dt = Nothing
            End If

            rtER = Nothing

        End Try
    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     [F11] キー押下時のイベントで実行する処理を実装します。</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnF11.Click

        ' Starts as OK so that the save goes ahead unless a confirmation prompt returns another
        ' result.
        Dim questionResult As DialogResult = System.Windows.Forms.DialogResult.OK
        Try

            If String.Empty <> String.Empty Then
                '処理実行確認メッセージを表示する
                questionResult = ShowQuestionMessage(String.Empty, FormTitle, MessageBoxButtons.OKCancel, 100)
            End If

            If questionResult = System.Windows.Forms.DialogResult.OK Then

                'チェック処理
                Call CheckBeforeEntry()

                ' CheckBeforeEntry and UpdateEmployResult both throw on failure. The Catch then
                ' shows the message and skips the Close, so the form stays open with its edits
                ' intact.
                Call UpdateEmployResult()

                ' F11 saves and then closes; F12 runs the same steps but keeps the form open.
                Me.Close()

            End If

        Catch ex As Exception
            '####エラーメッセージ#########
            ShowExclamationMessage(ex.Message, FormTitle, 100)
            '############################
            Exit Sub
        Finally
            ' Resets the local value after every path; nothing outside this method reads it.
            questionResult = DialogResult.None
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     [F12] キー押下時のイベントで実行する処理を実装します。</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnF12.Click

        ' Starts as OK so that the save goes ahead unless a confirmation prompt returns another
        ' result.
        Dim questionResult As DialogResult = System.Windows.Forms.DialogResult.OK
        Try

            If String.Empty <> String.Empty Then
                '処理実行確認メッセージを表示する
                questionResult = ShowQuestionMessage(String.Empty, FormTitle, MessageBoxButtons.OKCancel, 100)
            End If

            If questionResult = System.Windows.Forms.DialogResult.OK Then

                'チェック処理
                Call CheckBeforeEntry()

                ' Unlike F11, the form stays open after saving, so the user can go on editing or
                ' run another search.
                Call UpdateEmployResult()

            End If

        Catch ex As Exception
            '####エラーメッセージ#########
            ShowExclamationMessage(ex.Message, FormTitle, 100)
            '############################
            Exit Sub
        Finally
            ' Resets the local value after every path; nothing outside this method reads it.
            questionResult = DialogResult.None
        End Try
    End Sub

#End Region

#End Region

#Region " コントロールのイベント "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''     コントロールがフォーカスを取得した際のイベントで実行する処理を記述します。</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベント データ</param>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub Control_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                            Handles btnEsc.Enter _
                                                 , btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter _
                                                 , btnF5.Enter, btnF6.Enter, btnF7.Enter, btnF8.Enter _
                                                 , btnF9.Enter, btnF10.Enter _
                                                 , btnF11.Enter, btnF12.Enter, cboTest.Enter _
                                                 , cboEmployTest.Enter

        ' Copies the focused control's tool tip into the status strip. Unused keys carry a
        ' full-width space as their tip, so focusing one of them shows a blank description.
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(DirectCast(sender, Control))

    End Sub


#End Region

#Region " メソッド "

#Region " 画面初期化 "
    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''   各コントロールにツールチップを設定します｡</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub SetToolTip()

        ' Tips are text only; Control_Enter is what shows them in the status strip on focus.
        Try
            'ツールチップ設定
            If Me.OwnerFormTitle = String.Empty Then
                ' No caller title means the form was opened from the menu, so Esc is described as
                ' returning there.
                Me.ttipDescription.SetToolTip(Me.btnEsc, "メニューに戻ります")
            Else
                ' With a caller title, for example "X", the tip reads "X画面に戻ります".
                Me.ttipDescription.SetToolTip(Me.btnEsc, String.Format("{0}画面に戻ります", Me.OwnerFormTitle))
            End If

            ' F1 opens the request input screen, as handled in btnF1_Click.
            Me.ttipDescription.SetToolTip(Me.btnF1, "要望入力画面に遷移します")
            ' Keys with no action get a full-width space rather than an empty tip, so the status
            ' strip is overwritten with a blank instead of keeping the previous text.
            Me.ttipDescription.SetToolTip(Me.btnF2, "　")
            Me.ttipDescription.SetToolTip(Me.btnF3, "　")
            Me.ttipDescription.SetToolTip(Me.btnF4, "　")
            ' F5 is the only key that fills the grid.
            Me.ttipDescription.SetToolTip(Me.btnF5, "採用試験データを検索します")
            Me.ttipDescription.SetToolTip(Me.btnF6, "　")
            Me.ttipDescription.SetToolTip(Me.btnF7, "　")
            Me.ttipDescription.SetToolTip(Me.btnF8, "　")
            ' F9 prints the result entry sheet through the report viewer.
            Me.ttipDescription.SetToolTip(Me.btnF9, "採用試験結果記入書を発行します")
            Me.ttipDescription.SetToolTip(Me.btnF10, "　")

            If Me.OwnerFormTitle = String.Empty Then
                ' Same menu-or-caller wording rule as the Esc tip, because F11 closes the form
                ' after saving.
                Me.ttipDescription.SetToolTip(Me.btnF11, "採用試験結果データを登録し、メニューに戻ります")
            Else
                Me.ttipDescription.SetToolTip(Me.btnF11, String.Format("採用試験結果データを登録し、{0}画面に戻ります", Me.OwnerFormTitle))
            End If
            ' F12 saves without closing the form.
            Me.ttipDescription.SetToolTip(Me.btnF12, "採用試験結果データを登録します")

            ' The label captions are put into the tips, so renaming a label in the designer also
            ' changes its tip.
            Me.ttipDescription.SetToolTip(Me.cboEmployTest, String.Format("必須項目です。{0}は候補から選択してください", Me.lblEmployTestTitle.Text))
            ' cboTest is the second required selection that CheckBeforeSearch verifies.
            Me.ttipDescription.SetToolTip(Me.cboTest, String.Format("必須項目です。{0}は候補から選択してください", Me.lblTestTitle.Text))


        Catch ex As Exception
            '####エラーメッセージ#########
            Throw
            '############################
        End Try
    End Sub

#End Region

#Region " チェック処理 "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''   検索するためのチェック処理を行う｡</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub CheckBeforeSearch()

        ' cl is declared outside the Try so the Finally block can dispose it even when a check
        ' throws.
        Dim cl As TellaNex.Common.CheckLibrary = Nothing
        Try

            ' The check helper is given this form's tool tip component.
            cl = New TellaNex.Common.CheckLibrary(Me.ttipDescription)

            '採用試験
            cl.CheckNoSelect(cboEmployTest)

            '実施試験
            cl.CheckNoSelect(cboTest)


        Catch cicex As Common.Exceptions.InputItemCheckException

            ' Validation failures are passed up unchanged, so the calling key handler's Catch
            ' shows their message.
            Throw

        Catch ex As Exception

            ' Any other error is also rethrown as is; this method never shows messages itself.
            Throw

        Finally

            ' Disposes the check helper on every path, including after a failed check.
            If cl IsNot Nothing Then
                cl.Dispose()
            End If

            ' Clears the local reference once the helper has been disposed.
            cl = Nothing

        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''   入力項目のチェック処理を行う｡</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub CheckBeforeEntry()

        ' cl is declared outside the Try so the Finally block can dispose it even when a check
        ' throws.
        Dim cl As CheckLibrary = Nothing
        Dim gridViewRow As DataGridViewRow
        Dim i As Integer
        Try

            ' The check helper is given this form's tool tip component.
            cl = New CheckLibrary(Me.ttipDescription)

            ' Fails first when the grid has no rows, so saving before any search is rejected with
            ' "受験者" as the item name.
            cl.CheckNotExistsRow(dgvEmployResultInfo, "受験者")

            ' Every row is checked, not just the edited ones, so one blank score in any row blocks
            ' the whole save.
            For i = 0 To Me.dgvEmployResultInfo.Rows.Count - 1
                ' Takes each grid row in display order for the score check below.
                gridViewRow = Me.dgvEmployResultInfo.Rows(i)

                '点数
                If Not IsNumeric(gridViewRow.Cells(ViewPhyColumn.Score.ToString).Value) Then
                    ' For example, a score of "85" passes, while an empty cell fails IsNumeric and
                    ' stops the save here with the grid named as the failing control.
                    Throw New Common.Exceptions.InputItemCheckException(Me.dgvEmployResultInfo, "点数は数値で入力してください")
                End If
            Next

        Catch cicex As Common.Exceptions.InputItemCheckException

            ' Validation failures are passed up unchanged, so the key handler's Catch shows their
            ' message.
            Throw

        Catch ex As Exception

            ' Any other error is also rethrown as is; this method never shows messages itself.
            Throw

        Finally

            ' Disposes the check helper on every path, including after a failed check.
            If cl IsNot Nothing Then
                cl.Dispose()
            End If
            ' Clears the local reference once the helper has been disposed.
            cl = Nothing

        End Try

    End Sub

#End Region

#Region " 採用試験結果更新 "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''   採用試験結果を更新する</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub UpdateEmployResult()
        ' dr and drv hold the data row behind each grid row while its state and values are read.
        Dim dr As DataRow
        Dim drv As DataRowView
        Dim dtEB As dtExamineeTestB
        Dim dt As DataTable
        Dim drt As DataRow
        Dim gridViewRow As DataGridViewRow
        ' The business object that receives the changes is created inside the Try, so its errors
        ' go to the same rethrow.
        Try
            '採用試験結果テーブル作成
            dtEB = New dtExamineeTestB
            ' The outgoing table takes its schema from dtExamineeTestB, so its column names must
            ' match those assigned below.
            dt = dtEB.GetTableSchema
            ' An extra text column tells Excute what kind of change each row carries; only
            ' "Modified" is ever written here.
            dt.Columns.Add("RowState")


            ' Walks the grid rows, each backed by a DataRowView because the grid is bound to a
            ' DataTable.
            For Each gridViewRow In dgvEmployResultInfo.Rows
                ' The bound row view is the link back to the data row whose state and values are
                ' copied.
                drv = DirectCast(gridViewRow.DataBoundItem, DataRowView)
                ' Takes the underlying DataRow, because RowState is kept on the row and not on the
                ' view.
                dr = drv.Row
                ' SearchEmployResultData accepts all changes after loading, so only rows the user
                ' has edited since the search are Modified. For example, with ten rows shown and
                ' two edited, two rows are sent.
                If dr.RowState = DataRowState.Modified Then
                    ' Each edited row gets a new row in the outgoing table rather than being sent
                    ' directly.
                    drt = dt.NewRow
                    ' The three key columns are copied as shown in the grid; the target column is
                    ' spelled "ExamineeNO" in the dtExamineeTestB schema.
                    drt("ExamineeNO") = dr(ViewPhyColumn.ExamineeNo.ToString)
                    drt("EmployTestID") = dr(ViewPhyColumn.EmployTestID.ToString)
                    drt("TestID") = dr(ViewPhyColumn.TestID.ToString)
                    ' Score and evaluation go out as the grid holds them; CheckBeforeEntry has
                    ' already required a numeric score in every row.
                    drt("Score") = dr(ViewPhyColumn.Score.ToString)
                    drt("Evaluation") = dr(ViewPhyColumn.Evaluation.ToString)
                    ' Boolean flags are stored as 1 or 0, so a ticked attendance box is sent as 1
                    ' and a cleared one as 0.
                    drt("AttendCheck") = IIf(CBool(dr(ViewPhyColumn.AttendCheck.ToString)), 1, 0)
                    drt("LateCheck") = IIf(CBool(dr(ViewPhyColumn.LateCheck.ToString)), 1, 0)
                    drt("OutCheck") = IIf(CBool(dr(ViewPhyColumn.OutCheck.ToString)), 1, 0)
                    ' The "Modified" label matches the only row state this loop collects.
                    drt("RowState") = DataRowState.Modified.ToString
                    ' Only after this Add is the row part of what Excute receives.
                    dt.Rows.Add(drt)
                End If
            Next

            ' Excute is called only when at least one row changed, so saving an untouched grid
            ' sends nothing.
            If 0 < dt.Rows.Count Then
                dtEB.Excute(dt)
            End If

            If String.Empty <> "完了しました" Then
                '処理完了メッセージ
                ShowInformationMessage("完了しました", Me.FormTitle, 100)
            End If
        Catch ex As Exception
            '####エラーメッセージ#########
            Throw
            '############################
        Finally
        End Try

    End Sub
#End Region

#Region " コンボボックス設定 "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''   採用試験コンボボックスの内容を設定します｡</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub SetEmployTestComboBox()

        ' dr is never assigned in this method; it is only set to Nothing in the Finally block.
        Dim dr As DataRow
        Dim dt As DataTable = Nothing
        Dim dtETB As dtEmployTestB
        Try

            ' The employment test business object is created fresh on each call.
            dtETB = New dtEmployTestB
            ' Candidates are looked up against today's date as an eight-digit yyyyMMdd string,
            ' with False as the second argument.
            dt = dtETB.GetEmployTestCandidate(Now.ToString("yyyyMMdd"), False)

            ' DisplayMember and ValueMember are set before DataSource so the binding uses these
            ' columns from the start; SelectedValue then yields EmployTestID.
            Me.cboEmployTest.DisplayMember = "EmployTestName"
            Me.cboEmployTest.ValueMember = "EmployTestID"

            ' A copy is bound because the fetched table is disposed in the Finally block below.
            Me.cboEmployTest.DataSource = dt.Copy

            ' No item is preselected, which makes the user choose one; CheckBeforeSearch rejects
            ' an empty selection.
            Me.cboEmployTest.SelectedIndex = -1

        Catch ex As Exception
            '####エラーメッセージ#########
            Throw
            '############################
        Finally

            ' Disposes the fetched table whether or not binding succeeded; the combo keeps its own
            ' copy.
            If dt IsNot Nothing Then
                dt.Dispose()
                dt = Nothing
            End If

            ' Clears the local references on every path.
            dr = Nothing
            dtETB = Nothing
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''    実施試験コンボボックスの内容を設定します｡</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub SetTestComboBox(ByVal employTestID As Decimal)

        ' dr is never assigned in this method; it is only set to Nothing in the Finally block.
        Dim dr As DataRow
        Dim dt As DataTable
        ' Starts as Nothing so the Finally block can clear it on every path.
        Dim dtETB As dtEnforcementTestB = Nothing
        dt = Nothing
        Try

            ' The conducted test business object is created fresh on each call.
            dtETB = New dtEnforcementTestB
            ' Loads only the tests that belong to the given employment test ID.
            dt = dtETB.GetEnforcementTestCandidate(employTestID)

            ' Rows in this table must also carry a MarkStandard column, because
            ' SearchEmployResultData reads it from the selected item to choose the evaluation
            ' scale.
            Me.cboTest.DisplayMember = "TestName"
            ' ValueMember gives TestID as SelectedValue, which F5 and F9 read back.
            Me.cboTest.ValueMember = "TestID"

            ' A copy is bound because the fetched table is disposed in the Finally block below.
            Me.cboTest.DataSource = dt.Copy

            ' No test is preselected after a reload, so F5 stays blocked until the user picks one.
            Me.cboTest.SelectedIndex = -1

        Catch ex As Exception
            '####エラーメッセージ#########
            Throw
            '############################
        Finally

            ' Disposes the fetched table whether or not binding succeeded; the combo keeps its own
            ' copy.
            If dt IsNot Nothing Then
                dt.Dispose()
                dt = Nothing
            End If

            ' Clears the local references on every path.
            dr = Nothing
            dtETB = Nothing
        End Try

    End Sub

#End Region

#Region " 採用試験結果データ検索 "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''   採用試験結果データを検索します｡</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub SearchEmployResultData()
        ' emptyRow is reused twice: first for the blank evaluation choice, then for each examinee
        ' row built in the loop.
        Dim emptyRow As DataRow
        Dim dtView As DataTable = Nothing
        Dim employTestID As Decimal
        Dim dtV As DataTable
        Dim dtEB As dtExamineeB
        Dim examineeNo As Decimal
        Dim mtMarkEvalB As mtMarkEvaluationB
        Dim evaluationCode As String
        Dim dtEva As DataTable = Nothing
        Dim testID As Decimal
        Dim dr As DataRow
        ' dtV starts as Nothing before the Try.
        dtV = Nothing

        Try
            ' Both IDs are read straight from the lists; btnF5_Click runs CheckBeforeSearch first,
            ' so both lists have a selection.
            employTestID = CDec(Me.cboEmployTest.SelectedValue)
            testID = CDec(Me.cboTest.SelectedValue)
            ' The selected test row's MarkStandard picks which set of evaluation marks the grid's
            ' dropdown offers.
            evaluationCode = CType(cboTest.SelectedItem, DataRowView).Row("MarkStandard").ToString
            mtMarkEvalB = New mtMarkEvaluationB()
            ' Loads the evaluation choices that belong to that marking standard.
            dtV = mtMarkEvalB.GetMarkEvaluationCandidate(evaluationCode)
            '先頭追加
            emptyRow = dtV.NewRow
            ' The blank choice has an empty Evaluation value, which lets the dropdown show
            ' examinees whose stored evaluation is empty.
            emptyRow("Evaluation") = String.Empty
            ' Inserted at index 0 so the blank choice is listed first.
            dtV.Rows.InsertAt(emptyRow, 0)

            'フィルタの適用
            dtView = DirectCast(dgvEmployResultInfo.DataSource, DataTable).Clone
            ' The grid cannot delete rows from this view.
            dtView.DefaultView.AllowDelete = False
            ' The grid cannot add rows to this view, so its rows stay exactly the examinees
            ' returned by the search.
            dtView.DefaultView.AllowNew = False

            '採用試験データの検索
            dtEB = New dtExamineeB
            ' Reads the examinees of the selected employment test and test together with their
            ' current results.
            dtEva = dtEB.SearchExamineeInfo(employTestID, testID)

            ' One grid row is built for each examinee returned.
            For Each dr In dtEva.Rows
                With dr
                    ' The examinee number is read as Decimal and written below as text, because
                    ' the grid table's columns are untyped strings.
                    examineeNo = CDec(.Item("ExamineeNO"))

                    '先頭行追加
                    emptyRow = dtView.NewRow

                    ' ExamineeNo is the primary key of the cloned table, so two returned rows with
                    ' the same number would make the Add below throw.
                    emptyRow(ViewPhyColumn.ExamineeNo.ToString) = examineeNo.ToString
                    '採用試験ID
                    emptyRow(ViewPhyColumn.EmployTestID.ToString) = cboEmployTest.SelectedValue
                    '試験ID
                    emptyRow(ViewPhyColumn.TestID.ToString) = cboTest.SelectedValue
                    '氏名
                    emptyRow(ViewPhyColumn.ExamineeName.ToString) = String.Format("{0}  {1}", .Item("FamilyName"), .Item("FirstName"))
                    '性別
                    emptyRow(ViewPhyColumn.Sex.ToString) = CType(.Item("Sex"), TellaNex.Define.EnumDefine.SexClass).ToString
                    '生年月日
                    emptyRow(ViewPhyColumn.Birthday.ToString) = DateTime.ParseExact(.Item("Birthday").ToString, "yyyyMMdd", Nothing).ToString("yyyy/MM/dd")
                    '点数
                    emptyRow(ViewPhyColumn.Score.ToString) = .Item("Score").ToString
                    '評価
                    emptyRow(ViewPhyColumn.Evaluation.ToString) = .Item("Evaluation").ToString
                    ''出欠
                    emptyRow(ViewPhyColumn.AttendCheck.ToString) = CBool(.Item("AttendCheck"))


                    ''遅刻
                    emptyRow(ViewPhyColumn.LateCheck.ToString) = CBool(.Item("LateCheck"))

                    ''早退
                    emptyRow(ViewPhyColumn.OutCheck.ToString) = CBool(.Item("OutCheck"))

                    ' Rows are added as new rows here; AcceptChanges below then resets them to
                    ' Unchanged.
                    dtView.Rows.Add(emptyRow)
                End With
            Next

            ' Marks every loaded row Unchanged, so UpdateEmployResult sends only the rows the user
            ' edits afterwards.
            dtView.AcceptChanges()
            ' The choices are attached to the column named "Evaluation", the name
            ' InitializeDataGridViewStyle gives it, before the rows are bound.
            DirectCast(Me.dgvEmployResultInfo.Columns("Evaluation"), DataGridViewComboBoxColumn).DataSource = dtV
            ' Binding the new table replaces the previous search's rows and any unsaved edits in
            ' them.
            Me.dgvEmployResultInfo.DataSource = dtView
            ' Reapplies the name column width after the table is rebound.
            Call InitializeColumnWidth()

            ' The grid can be reached with Tab only when the search found at least one examinee.
            If dtView.Rows.Count > 0 Then
                '検索データがある場合
                dgvEmployResultInfo.TabStop = True
            Else
                ' With no rows the grid is skipped when tabbing, matching its initial state.
                dgvEmployResultInfo.TabStop = False
            End If

            'レコード件数表示
            Me.lblSearchResult.Text = String.Format("{0} 件", dtView.Rows.Count.ToString("###,##0"))

        Catch ex As Exception
            '####エラーメッセージ#########
            Throw
            '############################
        Finally
            ' The search result is disposed on every path.
            If dtView IsNot Nothing Then
                dtView.Dispose()
                dtView = Nothing
            End If

            ' The examinee data has already been copied into the grid rows, so it is disposed on
            ' every path.
            If dtEva IsNot Nothing Then
                dtEva.Dispose()
                dtEva = Nothing
            End If

            ' Clears the remaining local references on every path.
            dtEB = Nothing
            emptyRow = Nothing
        End Try

    End Sub

#End Region

#Region " テーブル作成 "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''   採用試験結果データテーブルを作成して返します｡</summary>
    ''' 
    ''' <returns>採用試験結果データテーブル</returns>
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Function MakeEmployResultTable() As DataTable

        ' Builds the table layout that the grid is bound to before any search.
        Try

            ' The table is named "dtExaminee", and its column names are the ViewPhyColumn member
            ' names.
            Using dtEmployResult As New DataTable("dtExaminee")

                ' All columns are added through the table's column collection, in ViewPhyColumn
                ' order.
                With dtEmployResult.Columns

                    ' Columns added without a type are strings, so IDs, score and evaluation are
                    ' held as text.
                    .Add(ViewPhyColumn.ExamineeNo.ToString)
                    .Add(ViewPhyColumn.EmployTestID.ToString)
                    .Add(ViewPhyColumn.TestID.ToString)
                    .Add(ViewPhyColumn.ExamineeName.ToString)
                    .Add(ViewPhyColumn.Sex.ToString)
                    .Add(ViewPhyColumn.Birthday.ToString)
                    .Add(ViewPhyColumn.Score.ToString)
                    .Add(ViewPhyColumn.Evaluation.ToString)
                    ' The three flags are Boolean so they bind to the checkbox columns, and
                    ' UpdateEmployResult can read them with CBool.
                    .Add(ViewPhyColumn.AttendCheck.ToString, GetType(Boolean))
                    .Add(ViewPhyColumn.LateCheck.ToString, GetType(Boolean))
                    .Add(ViewPhyColumn.OutCheck.ToString, GetType(Boolean))

                End With

                ' The same enum names are passed as the first argument when the grid columns are
                ' built, which ties each grid column to its table column.
                Return dtEmployResult

            End Using

        Catch ex As Exception
            '####エラーメッセージ#########
            Throw
            '############################
        End Try
    End Function

#End Region

#Region " DataGridView設定 "

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''   DataGridViewに列を追加します｡</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub InitializeDataGridViewStyle()

        ' dt is declared outside the Try so the Finally block can clear it on every path.
        Dim dt As DataTable = Nothing
        Try



            ' Columns are added in display order: name, sex, birthday, score, evaluation, the
            ' three checkboxes, and then receipt number, employment test ID and test ID.
            With Me.dgvEmployResultInfo.Columns

                ' Removes any existing columns, so calling this again rebuilds the grid instead of
                ' adding duplicates.
                If 0 < .Count Then
                    ' Clearing is skipped when the grid has no columns yet.
                    .Clear()
                End If

                'Cell(3,1)：氏名
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeName.ToString, _
                                                   ViewLogColumn.受験者.ToString, _
                                                   300, _
                                                   True, _
                                                   True, _
                                                   DataGridViewContentAlignment.MiddleLeft, _
                                                   DataGridViewTriState.NotSet, _
                                                   True, _
                                                   DataGridViewColumnSortMode.Automatic, _
                                                   32767, _
                                                   ""))
                'Cell(4,1)：性別
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.Sex.ToString, _
                                                   ViewLogColumn.性別.ToString, _
                                                   45, _
                                                   True, _
                                                   True, _
                                                   DataGridViewContentAlignment.MiddleCenter, _
                                                   DataGridViewTriState.False, _
                                                   False, _
                                                   DataGridViewColumnSortMode.Automatic, _
                                                   32767, _
                                                   ""))
                'Cell(5,1)：生年月日
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.Birthday.ToString, _
                                                   ViewLogColumn.生年月日.ToString, _
                                                   90, _
                                                   True, _
                                                   True, _
                                                   DataGridViewContentAlignment.MiddleCenter, _
                                                   DataGridViewTriState.False, _
                                                   False, _
                                                   DataGridViewColumnSortMode.Automatic, _
                                                   32767, _
                                                   ""))

                '点数
                .Add(Common.Classes.MakeDataGridViewMaskedTextBoxColumn(ViewPhyColumn.Score.ToString, _
                                                                 ViewLogColumn.点数.ToString, _
                                                                 45, _
                                                                 False, _
                                                                 True, _
                                                                 "9999", _
                                                                 DataGridViewContentAlignment.MiddleRight, _
                                                                 DataGridViewTriState.False, _
                                                                 False, _
                                                                 DataGridViewColumnSortMode.Automatic, _
                                                                 ""))

                '評価
                .Add(MakeDataGridViewDataGridViewComboBoxColumn("Evaluation", "Evaluation", Nothing, _
                                                                ViewLogColumn.評価.ToString, _
                                                                45, _
                                                                False, True, _
                                                                1, 8, _
                                                                 DataGridViewContentAlignment.MiddleCenter, _
                                                                 DataGridViewTriState.False, _
                                                                 False, _
                                                                 DataGridViewComboBoxDisplayStyle.DropDownButton, _
                                                                 DataGridViewColumnSortMode.Automatic, _
                                                                 ""))

                '出欠
                .Add(Common.Classes.MakeDataGridViewCheckBoxColumn(ViewPhyColumn.AttendCheck.ToString, _
                                                                   ViewLogColumn.出欠.ToString, _
                                                                   45, _
                                                                   False, _
                                                                   True, _
                                                                   DataGridViewTriState.False, _
                                                                   False, _
                                                                   DataGridViewColumnSortMode.Automatic, _
                                                                   ""))

                '遅刻
                .Add(Common.Classes.MakeDataGridViewCheckBoxColumn(ViewPhyColumn.LateCheck.ToString, _
                                                                   ViewLogColumn.遅刻.ToString, _
                                                                   45, _
                                                                   False, _
                                                                   True, _
                                                                   DataGridViewTriState.False, _
                                                                   False, _
                                                                   DataGridViewColumnSortMode.Automatic, _
                                                                   ""))

                '早退
                .Add(Common.Classes.MakeDataGridViewCheckBoxColumn(ViewPhyColumn.OutCheck.ToString, _
                                                                   ViewLogColumn.早退.ToString, _
                                                                   45, _
                                                                   False, _
                                                                   True, _
                                                                   DataGridViewTriState.False, _
                                                                   False, _
                                                                   DataGridViewColumnSortMode.Automatic, _
                                                                   ""))

                'Cell(1,1)：受付番号
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeNo.ToString, _
                                                   ViewLogColumn.受付番号.ToString, _
                                                   90, _
                                                   True, _
                                                   False, _
                                                   DataGridViewContentAlignment.MiddleLeft, _
                                                   DataGridViewTriState.True, _
                                                   False, _
                                                   DataGridViewColumnSortMode.Automatic, _
                                                   32767, _
                                                   ""))
                '採用試験ID
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.EmployTestID.ToString, _
                                                   ViewLogColumn.採用試験ID.ToString, _
                                                   90, _
                                                   True, _
                                                   False, _
                                                   DataGridViewContentAlignment.MiddleLeft, _
                                                   DataGridViewTriState.True, _
                                                   False, _
                                                   DataGridViewColumnSortMode.Automatic, _
                                                   32767, _
                                                   ""))
                '試験ID
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.TestID.ToString, _
                                                   ViewLogColumn.試験ID.ToString, _
                                                   90, _
                                                   True, _
                                                   False, _
                                                   DataGridViewContentAlignment.MiddleLeft, _
                                                   DataGridViewTriState.True, _
                                                   False, _
                                                   DataGridViewColumnSortMode.Automatic, _
                                                   32767, _
                                                   ""))
            End With

            '採用試験結果データテーブル作成
            dt = MakeEmployResultTable()
            ' New-row entry is turned off on the first bound table as well as on each search
            ' result.
            dt.DefaultView.AllowNew = False
            ' The primary key on ExamineeNo is copied by Clone into each search table, so each
            ' examinee number can appear only once per search.
            dt.PrimaryKey = New DataColumn() {dt.Columns(ViewPhyColumn.ExamineeNo.ToString)}

            ' The grid must be bound here, because SearchEmployResultData clones the grid's
            ' DataSource to get its structure.
            Me.dgvEmployResultInfo.DataSource = dt
            ' Until a search returns rows, Tab skips the empty grid.
            Me.dgvEmployResultInfo.TabStop = False
        Catch ex As Exception
            '####エラーメッセージ#########
            Throw
            '############################
        Finally
            ' Clears the local reference on every path.
            If dt IsNot Nothing Then
                dt.Dispose()
                dt = Nothing
            End If
        End Try

    End Sub

#End Region

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''   DataGridViewのカラム幅を設定します｡</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub InitializeColumnWidth()

        ' Called after each rebind in SearchEmployResultData.
        Try
            ' Only the name column is resized, to the same 300 used when the column was built.
            With Me.dgvEmployResultInfo
                '氏名
                .Columns(ViewPhyColumn.ExamineeName.ToString).Width = 300

            End With

        Catch ex As Exception
            '####エラーメッセージ#########
            Throw
            '############################
        End Try

    End Sub

    ''' --------------------------------------------------------------------------------
    ''' <summary>
    '''   画面上の項目をクリアします｡</summary>
    ''' 
    ''' <remarks>
    ''' </remarks>
    ''' --------------------------------------------------------------------------------
    Private Sub ClearFormView()

        ' Items can be cleared only while a ComboBox has no DataSource, since WinForms throws
        ' otherwise; Load calls this before the lists are bound.
        Me.cboEmployTest.Items.Clear()
        Me.cboTest.Items.Clear()
        ' Unbinding the grid clears any rows left from an earlier binding.
        Me.dgvEmployResultInfo.DataSource = Nothing
        ' Clears the result count until the first search sets it.
        Me.lblSearchResult.Text = String.Empty

    End Sub

#End Region

End Class
