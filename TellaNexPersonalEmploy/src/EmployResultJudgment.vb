' Lets an operator pick an employment test and one of its tests, list each examinee's results in a
' grid, and save changes to the pass and employ flags. On load the form fills the employment-test
' combo and binds an empty, typed table to the grid. Choosing an employment test refills the test
' combo. F5 validates both selections and replaces the grid's table with a fresh copy filled from
' dtExamineeB.SearchExamineeInfo, with all changes accepted. F12 and F11 send only the rows edited
' since that search to ExcuteExamineeData, and F11 then closes the form. F9 prints the pass/fail
' list for the same selection, and F1 opens the request screen.
Imports TellaNex.Common
Imports TellaNex.Common.Classes
Imports TellaNex.Common.Exceptions
Imports TellaNex.Common.Forms
Imports TellaNex.Common.Utility
Imports TellaNex.Business
Imports TellaNex.Define
Imports TellaNex.Define.EnumDefine
Imports TellaNex.Personal.Employ.Reports

Public Class EmployResultJudgment
    Inherits TellaNex.Common.Forms.InputLogBaseForm

#Region "列挙体"

    ''' <summary>
    ''' ログ欄に表示される列
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum ViewLogColumn
        受験者
        性別
        生年月日
        点数
        評価
        出欠
        遅刻
        早退
        合否
        採用
        受付番号
        採用試験ID
        試験ID
    End Enum

    ''' <summary>
    ''' データビューの物理的な列名定義
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum ViewPhyColumn
        ''' <summary>
        ''' Member order matches the column order built in MakeEmployResultTable.
        ''' SearchEmployResultData indexes the Sex column by this enum's integer value (1), so
        ''' reordering members or table columns would write the sex text into the wrong column.
        ''' </summary>
        ExamineeName
        Sex
        Birthday
        Score
        Evaluation
        AttendCheck
        LateCheck
        OutCheck
        PassCheck
        EmployCheck
        ExamineeNo
        EmployTestID
        TestID
    End Enum

#End Region

#Region "変数"

    ''' <summary>受験者情報データ</summary>
    Private m_examineeDara As DataTable

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="loginInfo">暗号化済みログイン情報</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal loginInfo As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_loginInfo = DecryptLoginInfo(loginInfo)
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="loginInfo">暗号化済みログイン情報</param>
    ''' <param name="ownerFormTitle">呼び元フォームのタイトル</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal loginInfo As String, ByVal ownerFormTitle As String)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_loginInfo = DecryptLoginInfo(loginInfo)
        ' SetToolTip reads this title to name the screen that the Esc and F11 buttons return to.
        Me.OwnerFormTitle = ownerFormTitle
    End Sub

#End Region

#Region "イベント"

    ''' <summary>        
    ''' フォーム初期表示       
    ''' </summary>        
    ''' <param name="sender">呼び出し元オブジェクト</param>    
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub EmployResultJudgment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Order matters: the grid must be bound to its empty schema table here, because
        ' SearchEmployResultData later clones the grid's DataSource to get its columns and key.
        ' Any failure is shown as a message rather than stopping the form from opening.
        Try
            ' フォーム項目にツールチップを貼る
            SetToolTip()

            ' フォームを初期化する
            ClearFormView()

            ' 採用試験コンボボックスにデータをセットする
            SetEmployTestComboBox()

            ' 受験者検索データグリッドのスタイルを初期化
            InitializeDataGridViewStyle()
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try

    End Sub

    ''' <summary>        
    ''' 採用試験SelectedIndexChanged       
    ''' </summary>        
    ''' <param name="sender">呼び出し元オブジェクト</param>    
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub cboEmployTest_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboEmployTest.SelectedIndexChanged

        Try
            ' SetEmployTestComboBox ends by setting SelectedIndex to -1, which raises this handler
            ' and clears the test combo. A test list is only shown once the user picks a real
            ' employment test.
            If -1 < cboEmployTest.SelectedIndex Then
                ' SelectedValue is the EmployTestID column, because ValueMember is set to it. It
                ' is converted to Decimal to match the ID parameter of SetTestComboBox.
                SetTestComboBox(CDec(cboEmployTest.SelectedValue))
            Else
                cboTest.DataSource = Nothing
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        End Try

    End Sub

    ''' <summary>
    ''' フォームPanel_Enterイベント
    ''' (フォームにPanelコントローラを置き、すべてのコントローラをその上に配置する。)
    ''' </summary>
    ''' <param name="sender">呼び出し元オブジェクト</param>
    ''' <param name="e">イベントパラメータ</param>      
    ''' <remarks></remarks>
    Private Sub flp_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnEsc.Enter, btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, _
        btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, btnF10.Enter, btnF11.Enter, btnF12.Enter, _
        dgvEmployResultInfo.Enter, cboTest.Enter, cboEmployTest.Enter

        ' Hides the input log list whenever focus moves to a button, either combo or the grid.
        ' These are the same Enter events that Control_Enter also handles, apart from the grid.
        lstInputLog.Visible = False

    End Sub

    ''' <summary>        
    ''' 終了ボタンクリック       
    ''' </summary>        
    ''' <param name="sender">呼び出し元オブジェクト</param>    
    ''' <param name="e">イベントパラメータ</param>

    ''' <remarks></remarks>
    Private Sub btnEsc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEsc.Click

        Try
            ' Closing runs inside Try so that any error raised during closing is shown as a
            ' message instead of escaping the event.
            Me.Close()
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try

    End Sub

    ''' <summary>        
    ''' 要望入力ボタンクリック      
    ''' </summary>        
    ''' <param name="sender">呼び出し元オブジェクト</param>    
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click

        Try
            ' m_loginInfo is held decrypted, but the RequestInput constructor takes the encrypted
            ' form, as this form's own constructors do. So it is re-encrypted before being passed
            ' on.
            Dim encryptLoginInfo As String = TellaNex.Common.Classes.EncryptLoginInfo(m_loginInfo)
            ' 呼出元フォーム非表示
            Me.Hide()
            ' The form is hidden for the life of the modal dialog. The Finally block makes it
            ' visible again even if the dialog fails to open or throws.
            Using requestInputForm As New RequestInput(encryptLoginInfo, Me.FormTitle)
                requestInputForm.ShowDialog()
            End Using
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            ' 呼出元フォーム表示
            Me.Visible = True
        End Try

    End Sub

    ''' <summary>        
    ''' 検索実行ボタンクリック      
    ''' </summary>        
    ''' <param name="sender">呼び出し元オブジェクト</param>    
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click

        ' CheckBeforeSearch throws when either combo has no selection. The search therefore only
        ' runs with both IDs available for CDec.
        Try
            '検索前チェック
            CheckBeforeSearch()

            '検索処理
            SearchEmployResultData()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try

    End Sub

    ''' <summary>        
    ''' 合否一覧ボタンクリック      
    ''' </summary>        
    ''' <param name="sender">呼び出し元オブジェクト</param>    
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btnF9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF9.Click

        Dim reportData As DataTable = Nothing
        Dim employTestID As Decimal
        Dim rtEmployReportB As rtEmployReportB = Nothing

        Try
            ' The same selection check as the search runs first. A missing selection raises an
            ' exception before CDec is applied to an empty SelectedValue.
            CheckBeforeSearch()

            Me.Cursor = Cursors.WaitCursor

            employTestID = CDec(cboEmployTest.SelectedValue)
            Dim testID As Decimal = CDec(cboTest.SelectedValue)

            ' The report business object is created with the operator ID from the decrypted login
            ' info.
            rtEmployReportB = New rtEmployReportB(m_loginInfo.OperatorID)

            ' Fetches the report rows for the selected employment-test and test pair, then binds
            ' them to the EmployTestResultList report.
            reportData = rtEmployReportB.GetEmployTestResultListData(employTestID, testID)

            Using reportform As New EmployTestResultList
                reportform.SetDataSource(reportData)

                Using viewer As New ReportViewer
                    viewer.crvReportViewer.ReportSource = reportform
                    ' The cursor is reset before the modal viewer opens, so the viewer is not
                    ' shown under a wait cursor. The Finally block resets it again for paths that
                    ' fail before this point.
                    Me.Cursor = Cursors.Default
                    viewer.ShowDialog()
                End Using

            End Using
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            Me.Cursor = Cursors.Default
            ' The report data is disposed only after the viewer and the report have been closed
            ' and disposed by their Using blocks.
            If reportData IsNot Nothing Then
                reportData.Dispose()
                reportData = Nothing
            End If
            rtEmployReportB = Nothing
        End Try

    End Sub

    ''' <summary>        
    ''' 登録終了ボタンクリック      
    ''' </summary>        
    ''' <param name="sender">呼び出し元オブジェクト</param>    
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.Click

        Dim resultDialog As DialogResult = DialogResult.OK

        Try
            If Not "" = String.Empty Then
                resultDialog = ShowQuestionMessage("", FormTitle, MessageBoxButtons.OKCancel, 100)
            End If

            ' resultDialog starts as OK, so registration goes ahead unless a question was shown
            ' and the user chose Cancel.
            If resultDialog = DialogResult.OK Then
                'データ登録前入力チェック
                CheckBeforeEntry()

                ' 合否登録
                UpdateEmployResult()

                ' The literal is non-empty, so the completion message is shown after every
                ' successful registration.
                If Not "完了しました" = String.Empty Then
                    ShowInformationMessage("完了しました", FormTitle, 100)
                End If

                '終了
                Me.Close()
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            resultDialog = DialogResult.None
        End Try

    End Sub

    ''' <summary>        
    ''' 登録ボタンクリック      
    ''' </summary>        
    ''' <param name="sender">呼び出し元オブジェクト</param>    
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click

        Dim resultDialog As DialogResult = DialogResult.OK

        Try
            If Not "" = String.Empty Then
                resultDialog = ShowQuestionMessage("", FormTitle, MessageBoxButtons.OKCancel, 100)
            End If

            ' Same flow as F11 except that the form stays open afterwards, so the user can keep
            ' editing. Rows saved here stay in the Modified state because nothing accepts the
            ' grid's changes after the save.
            If resultDialog = DialogResult.OK Then
                'データ更新前入力チェック
                CheckBeforeEntry()

                ' 合否登録
                UpdateEmployResult()

                If Not "完了しました" = String.Empty Then
                    ShowInformationMessage("完了しました", FormTitle, 100)
                End If
            End If

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, FormTitle, 100)
        Finally
            resultDialog = DialogResult.None
        End Try

    End Sub

    ''' <summary>        
    ''' ツールチップ表示要コントロール・フォーカス取得処理       
    ''' </summary>        
    ''' <param name="sender">呼び出し元オブジェクト</param>    
    ''' <param name="e">イベントパラメータ</param>
    ''' <remarks></remarks>
    Private Sub Control_Enter(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles btnEsc.Enter, btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, _
        btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, btnF10.Enter, btnF11.Enter, btnF12.Enter, _
        cboTest.Enter, cboEmployTest.Enter

        ' Copies the entered control's tooltip into the status strip. The grid is not in this
        ' Handles list, so entering it leaves the previous description in place.
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(CType(sender, Control))

    End Sub

#End Region

#Region "メソッド"

    ''' <summary>
    ''' 各コントロールに対してツールチップを設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetToolTip()

        Try
            ' 終了ボタンの説明文
            If Me.OwnerFormTitle = String.Empty Then
                ttipDescription.SetToolTip(Me.btnEsc, "メニューに戻ります")
            Else
                ttipDescription.SetToolTip(Me.btnEsc, String.Format("{0}画面に戻ります", Me.OwnerFormTitle))
            End If

            '要求入力
            ttipDescription.SetToolTip(Me.btnF1, "要望入力画面に遷移します")

            ' Unused function keys get a full-width space as their tip. When focus enters them,
            ' Control_Enter then replaces the status text with a blank-looking string rather than
            ' leaving the last description.
            ttipDescription.SetToolTip(Me.btnF2, "　")
            ttipDescription.SetToolTip(Me.btnF3, "　")
            ttipDescription.SetToolTip(Me.btnF4, "　")

            ' 検索実行ボタンの説明文
            ttipDescription.SetToolTip(Me.btnF5, "採用試験データを検索します")

            ttipDescription.SetToolTip(Me.btnF6, "　")
            ttipDescription.SetToolTip(Me.btnF7, "　")
            ttipDescription.SetToolTip(Me.btnF8, "　")

            ' 合否一覧ボタンの説明文
            ttipDescription.SetToolTip(Me.btnF9, "合否一覧表を出力します")

            ttipDescription.SetToolTip(Me.btnF10, "　")

            ' 終了ボタンの説明文
            If Me.OwnerFormTitle = String.Empty Then
                ttipDescription.SetToolTip(Me.btnF11, "合否データを登録し、メニューに戻ります")
            Else
                ' The F11 tip follows the same owner-title rule as the Esc tip above, since both
                ' buttons leave the form.
                ttipDescription.SetToolTip(Me.btnF11, String.Format("合否データを登録し、{0}画面に戻ります", Me.OwnerFormTitle))
            End If

            ' 登録ボタンの説明文
            ttipDescription.SetToolTip(Me.btnF12, "合否データを登録します")

            '採用試験コンボボックスの説明文
            ttipDescription.SetToolTip(Me.cboEmployTest, String.Format("{0}は候補から選択してください", Me.lblEmployTestTitle.Text))

            '試験コンボボックスの説明文
            ttipDescription.SetToolTip(Me.cboTest, String.Format("{0}は候補から選択してください", Me.lblTestTitle.Text))

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' 検索実行前チェック
    ''' </summary>
    ''' <exception cref="InputItemCheckException">入力チェック例外</exception>
    ''' <remarks></remarks>
    Private Sub CheckBeforeSearch()

        Dim checkLib As CheckLibrary = Nothing

        Try
            ' チェックライブラリー生成　説明表記
            checkLib = New CheckLibrary(ttipDescription)

            ' 採用試験
            checkLib.CheckNoSelect(cboEmployTest)

            ' 試験
            checkLib.CheckNoSelect(cboTest)

        Catch itemEx As InputItemCheckException
            ' Both catch clauses rethrow unchanged. The input-check exception reaches the button
            ' handler, which shows its message.
            Throw
        Catch ex As Exception
            Throw
        Finally
            If Not (checkLib Is Nothing) Then
                checkLib.Dispose()
            End If
            checkLib = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 合否データ登録前入力チェック
    ''' </summary>
    ''' <exception cref="InputItemCheckException">入力チェック例外</exception>
    ''' <remarks></remarks>
    Private Sub CheckBeforeEntry()

        Dim checkLib As CheckLibrary = Nothing

        Try
            ' チェックライブラリー生成　説明表記
            checkLib = New CheckLibrary(ttipDescription)

            ' データグリッド上に存在しないカラム
            checkLib.CheckNotExistsRow(dgvEmployResultInfo, "採用試験")

        Catch itemEx As InputItemCheckException
            Throw
        Catch ex As Exception
            Throw
        Finally
            If Not (checkLib Is Nothing) Then
                checkLib.Dispose()
            End If
            checkLib = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 合否登録
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateEmployResult()

        Dim resultTable As DataTable = Nothing
        Dim resultRow As DataRow = Nothing
        Dim examineeB As dtExamineeB
        Dim resultRecord As DataRow = Nothing
        Dim examineeTestB As dtExamineeTestB
        Dim resultExamineeData As New DataSet

        Try
            examineeB = New dtExamineeB
            resultTable = examineeB.GetTableSchema()
            ' Each schema table gets an extra RowState column. It is filled with the text
            ' "Modified" for every row sent, so the DataSet carries the intended operation per
            ' row.
            resultTable.Columns.Add("RowState")

            ' Merge adds the schema as a table of the DataSet. The lookups by the names dtExaminee
            ' and dtExamineeTest below rely on the two schema tables carrying those names.
            resultExamineeData.Merge(resultTable)

            ' 評価更新情報　セット
            examineeTestB = New dtExamineeTestB
            resultTable = examineeTestB.GetTableSchema()
            resultTable.Columns.Add("RowState")

            resultExamineeData.Merge(resultTable)

            ' データグリッドビューの行数分処理を行う
            For Each row As DataGridViewRow In dgvEmployResultInfo.Rows
                ' Every grid row is bound to a DataRowView, so its underlying DataRow carries the
                ' change state of the search table.
                resultRecord = CType(row.DataBoundItem, DataRowView).Row

                ' SearchEmployResultData calls AcceptChanges, so rows start Unchanged and only
                ' rows whose cells were edited since then become Modified. A checkbox ticked and
                ' then unticked still counts as Modified and is sent again with its current value.
                If resultRecord.RowState = DataRowState.Modified Then

                    '受験者　セット
                    resultRow = resultExamineeData.Tables("dtExaminee").NewRow()
                    resultRow("ExamineeNO") = resultRecord(ViewPhyColumn.ExamineeNo.ToString())
                    ' The grid keeps the flags as Boolean, and the save table stores them as 1 or
                    ' 0. For example, a ticked 採用 box is written as 1.
                    resultRow("EmployCheck") = IIf(CBool(resultRecord(ViewPhyColumn.EmployCheck.ToString())), 1, 0)
                    resultRow("RowState") = DataRowState.Modified.ToString()

                    resultExamineeData.Tables("dtExaminee").Rows.Add(resultRow)


                    'データセット
                    resultRow = resultExamineeData.Tables("dtExamineeTest").NewRow()
                    ' The dtExamineeTest row is keyed by examinee, employment test and test, all
                    ' copied from the hidden ID columns of the grid row. Only PassCheck is taken
                    ' from the user's edits.
                    resultRow("ExamineeNO") = resultRecord(ViewPhyColumn.ExamineeNo.ToString())
                    resultRow("EmployTestID") = resultRecord(ViewPhyColumn.EmployTestID.ToString())
                    resultRow("TestID") = resultRecord(ViewPhyColumn.TestID.ToString())
                    resultRow("PassCheck") = IIf(CBool(resultRecord(ViewPhyColumn.PassCheck.ToString())), 1, 0)
                    resultRow("RowState") = DataRowState.Modified.ToString()

                    resultExamineeData.Tables("dtExamineeTest").Rows.Add(resultRow)
                End If
            Next

            ' Both tables gain one row per modified grid row, so checking dtExaminee alone is
            ' enough. When nothing was edited, no update call is made.
            If 0 < resultExamineeData.Tables("dtExaminee").Rows.Count Then
                '受験者・受験者試験の合否登録処理　実行
                examineeB.ExcuteExamineeData(resultExamineeData)
            End If

        Catch ex As Exception
            Throw
        Finally
            If resultExamineeData IsNot Nothing Then
                resultExamineeData.Dispose()
                resultExamineeData = Nothing
            End If
            If resultTable IsNot Nothing Then
                resultTable.Dispose()
                resultTable = Nothing
            End If
            resultRow = Nothing
            resultRecord = Nothing
            examineeB = Nothing
            examineeTestB = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 採用試験コンボボックスのデータソースのセット処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEmployTestComboBox()
        Dim dr As DataRow
        Dim dtbEmployTest As DataTable = Nothing
        Dim dtEmployTestB As dtEmployTestB

        Try
            dtEmployTestB = New dtEmployTestB

            'データソース作成
            dtbEmployTest = dtEmployTestB.GetEmployTestCandidate(Now.ToString("yyyyMMdd"), False)

            'データソース設定
            cboEmployTest.DisplayMember = "EmployTestName"
            ' Display and value members are set before the DataSource, so binding immediately uses
            ' EmployTestName as text and EmployTestID as SelectedValue.
            cboEmployTest.ValueMember = "EmployTestID"

            ' DBからデータを取得しDataTableを作成
            cboEmployTest.DataSource = dtbEmployTest.Copy()
            ' Binding selects the first item and raises SelectedIndexChanged. Resetting to -1
            ' leaves nothing selected and, through that handler, clears the test combo.
            cboEmployTest.SelectedIndex = -1

        Catch ex As Exception
            Throw
        Finally
            If dtbEmployTest IsNot Nothing Then
                dtbEmployTest.Dispose()
                dtbEmployTest = Nothing
            End If
            dr = Nothing
            dtEmployTestB = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 試験コンボボックスのデータソースのセット処理
    ''' </summary>
    ''' <param name="employTestID">採用試験ID</param>
    ''' <remarks></remarks>
    Private Sub SetTestComboBox(ByVal employTestID As Decimal)

        Dim dr As DataRow = Nothing
        Dim dtEnforcementTestB As dtEnforcementTestB = Nothing
        Dim dtbTest As DataTable = Nothing

        Try

            dtEnforcementTestB = New dtEnforcementTestB
            '実施試験データソース作成
            dtbTest = dtEnforcementTestB.GetEnforcementTestCandidate(employTestID)

            '実施試験データソース設定
            cboTest.DisplayMember = "TestName"
            cboTest.ValueMember = "TestID"

            ' DBからデータを取得しDataTableを作成
            cboTest.DataSource = dtbTest.Copy()
            ' Starts with no test selected, so the user must pick one before CheckBeforeSearch
            ' lets a search or report run.
            cboTest.SelectedIndex = -1

        Catch ex As Exception
            Throw
        Finally
            If dtbTest IsNot Nothing Then
                dtbTest.Dispose()
                dtbTest = Nothing
            End If
            dr = Nothing
            dtEnforcementTestB = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' 合否情報検索処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SearchEmployResultData()

        Dim resultDataTable As DataTable = Nothing
        Dim employTestID As Decimal
        Dim resultRecord As DataRow
        Dim dtExamineeB As dtExamineeB
        Dim examineeNo As Decimal
        Dim employTestDataTable As DataTable = Nothing
        Dim testID As Decimal

        Dim resultRow As DataRow

        Try

            '採用試験ID取得
            employTestID = CDec(cboEmployTest.SelectedValue)
            '試験ID 取得
            testID = CDec(cboTest.SelectedValue)

            ' Clone copies the columns, the Boolean types and the ExamineeNo primary key, but no
            ' rows. Each search therefore replaces the grid's contents rather than adding to them.
            ' If the search returns the same ExamineeNO twice, the key makes Rows.Add throw.
            resultDataTable = CType(Me.dgvEmployResultInfo.DataSource, DataTable).Clone
            ' The view forbids delete and add, so the grid can only edit existing cells and never
            ' creates rows for the save to find.
            resultDataTable.DefaultView.AllowDelete = False
            resultDataTable.DefaultView.AllowNew = False

            '検索処理
            dtExamineeB = New dtExamineeB()

            employTestDataTable = dtExamineeB.SearchExamineeInfo(employTestID, testID)

            For Each resultRecord In employTestDataTable.Rows

                With resultRecord
                    examineeNo = CDec(.Item("ExamineeNO"))

                    resultRow = resultDataTable.NewRow()

                    ' The examinee number goes through Decimal and is stored as text, for example
                    ' 1023 becomes "1023".
                    resultRow.Item(ViewPhyColumn.ExamineeNo.ToString()) = examineeNo.ToString()
                    ' Both IDs are taken from the combos rather than from the result row. Every
                    ' row of one search shares the same pair.
                    resultRow.Item(ViewPhyColumn.EmployTestID.ToString()) = cboEmployTest.SelectedValue
                    resultRow.Item(ViewPhyColumn.TestID.ToString()) = cboTest.SelectedValue

                    ' The family and given names are joined with two spaces into one display
                    ' string.
                    resultRow.Item(ViewPhyColumn.ExamineeName.ToString()) = String.Format("{0}  {1}", .Item("FamilyName"), .Item("FirstName"))
                    ' The numeric sex code is cast to SexClass, and the enum member name becomes
                    ' the displayed text.
                    resultRow.Item(ViewPhyColumn.Sex) = CType(CInt(.Item("Sex")), SexClass).ToString()
                    ' Birthday arrives as yyyyMMdd text and is reformatted, for example "19850412"
                    ' becomes 1985/04/12. The slash is output as the current culture's date
                    ' separator, and text that does not fit the pattern throws.
                    resultRow.Item(ViewPhyColumn.Birthday.ToString()) = Date.ParseExact(.Item("Birthday").ToString(), "yyyyMMdd", Nothing).ToString("yyyy/MM/dd")
                    resultRow.Item(ViewPhyColumn.Score.ToString()) = .Item("Score").ToString()
                    resultRow.Item(ViewPhyColumn.Evaluation.ToString()) = .Item("Evaluation").ToString()
                    resultRow.Item(ViewPhyColumn.AttendCheck.ToString()) = CBool(.Item("AttendCheck"))
                    ' CBool on a string accepts True/False or a number, so "0" gives False and "1"
                    ' gives True.
                    resultRow.Item(ViewPhyColumn.LateCheck.ToString()) = CBool(.Item("LateCheck").ToString())
                    resultRow.Item(ViewPhyColumn.OutCheck.ToString()) = CBool(.Item("OutCheck").ToString())
                    resultRow.Item(ViewPhyColumn.PassCheck.ToString()) = CBool(.Item("PassCheck").ToString())
                    resultRow.Item(ViewPhyColumn.EmployCheck.ToString()) = CBool(.Item("EmployCheck").ToString())


                    resultDataTable.Rows.Add(resultRow)

                End With
            Next

            ' テーブルの内容をコミット
            resultDataTable.AcceptChanges()

            '受験者検索データグリッド　復元
            dgvEmployResultInfo.DataSource = resultDataTable

            ' Rebinding the table can change column widths, so the name column is set back to its
            ' fixed width.
            InitializeColumnWidth()

            ' 行有無によりタブストップを設定
            If 0 < resultDataTable.Rows.Count Then
                Me.dgvEmployResultInfo.TabStop = True
            Else
                Me.dgvEmployResultInfo.TabStop = False
            End If

            ' 検索結果件数表示
            Me.lblSearchResult.Text = String.Format("{0} 件", resultDataTable.Rows.Count.ToString("###,##0"))

        Catch ex As Exception
            Throw
        Finally
            If resultDataTable IsNot Nothing Then
                resultDataTable.Dispose()
                resultDataTable = Nothing
            End If
            If employTestDataTable IsNot Nothing Then
                employTestDataTable.Dispose()
                employTestDataTable = Nothing
            End If
            dtExamineeB = Nothing
            resultRow = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' DataTableSchema作成処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Function MakeEmployResultTable() As DataTable

        Try
            Using returnTable As New DataTable("dtExaminee")

                ' Columns without a type are strings. The five check columns are Boolean, so they
                ' bind to the checkbox columns and CBool can read them back when saving.
                returnTable.Columns.Add(ViewPhyColumn.ExamineeName.ToString())
                returnTable.Columns.Add(ViewPhyColumn.Sex.ToString())
                returnTable.Columns.Add(ViewPhyColumn.Birthday.ToString())
                returnTable.Columns.Add(ViewPhyColumn.Score.ToString())
                returnTable.Columns.Add(ViewPhyColumn.Evaluation.ToString())
                returnTable.Columns.Add(ViewPhyColumn.AttendCheck.ToString(), GetType(Boolean))
                returnTable.Columns.Add(ViewPhyColumn.LateCheck.ToString(), GetType(Boolean))
                returnTable.Columns.Add(ViewPhyColumn.OutCheck.ToString(), GetType(Boolean))
                returnTable.Columns.Add(ViewPhyColumn.PassCheck.ToString(), GetType(Boolean))
                returnTable.Columns.Add(ViewPhyColumn.EmployCheck.ToString(), GetType(Boolean))
                returnTable.Columns.Add(ViewPhyColumn.ExamineeNo.ToString())
                returnTable.Columns.Add(ViewPhyColumn.EmployTestID.ToString())
                returnTable.Columns.Add(ViewPhyColumn.TestID.ToString())

                Return returnTable
            End Using
        Catch ex As Exception
            Throw
        End Try

    End Function

    ''' <summary>
    ''' DataGridViewのカラム割り当て、および初期スタイルの設定を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeDataGridViewStyle()
        Dim employResultTable As DataTable = Nothing


        Try

            ' GridViewのカラムスタイル設定
            With Me.dgvEmployResultInfo.Columns
                ' Existing columns are removed first, so calling this again does not add a second
                ' set.
                If 0 < .Count Then
                    .Clear()
                End If

                ' Create ColumnHeaderText
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeName.ToString(), ViewLogColumn.受験者.ToString(), 270, True, True, DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.NotSet, True, DataGridViewColumnSortMode.Automatic, 32767, ""))
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.Sex.ToString(), ViewLogColumn.性別.ToString(), 45, True, True, DataGridViewContentAlignment.MiddleCenter, DataGridViewTriState.[False], False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.Birthday.ToString(), ViewLogColumn.生年月日.ToString(), 90, True, True, DataGridViewContentAlignment.MiddleCenter, DataGridViewTriState.[False], False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.Score.ToString(), ViewLogColumn.点数.ToString(), 45, True, True, DataGridViewContentAlignment.MiddleRight, DataGridViewTriState.[False], False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.Evaluation.ToString(), ViewLogColumn.評価.ToString(), 45, True, True, DataGridViewContentAlignment.MiddleCenter, DataGridViewTriState.[False], False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                .Add(MakeDataGridViewCheckBoxColumn(ViewPhyColumn.AttendCheck.ToString(), ViewLogColumn.出欠.ToString, 45, True, True, DataGridViewTriState.[False], False, DataGridViewColumnSortMode.Automatic, ""))
                .Add(MakeDataGridViewCheckBoxColumn(ViewPhyColumn.LateCheck.ToString(), ViewLogColumn.遅刻.ToString, 45, True, True, DataGridViewTriState.[False], False, DataGridViewColumnSortMode.Automatic, ""))
                .Add(MakeDataGridViewCheckBoxColumn(ViewPhyColumn.OutCheck.ToString(), ViewLogColumn.早退.ToString, 45, True, True, DataGridViewTriState.[False], False, DataGridViewColumnSortMode.Automatic, ""))
                ' The pass and employ columns differ from the other check columns only in the
                ' fourth argument, and they are the two flags UpdateEmployResult saves.
                .Add(MakeDataGridViewCheckBoxColumn(ViewPhyColumn.PassCheck.ToString(), ViewLogColumn.合否.ToString, 45, False, True, DataGridViewTriState.[False], False, DataGridViewColumnSortMode.Automatic, ""))
                .Add(MakeDataGridViewCheckBoxColumn(ViewPhyColumn.EmployCheck.ToString(), ViewLogColumn.採用.ToString, 45, False, True, DataGridViewTriState.[False], False, DataGridViewColumnSortMode.Automatic, ""))

                ' The three ID columns differ from the visible columns in their fifth argument and
                ' pass DataGridViewTriState.True. They hold the keys that UpdateEmployResult reads
                ' from each row.
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.ExamineeNo.ToString(), ViewLogColumn.受付番号.ToString(), 90, True, False, DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.[True], False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.EmployTestID.ToString(), ViewLogColumn.採用試験ID.ToString(), 90, True, False, DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.[True], False, DataGridViewColumnSortMode.Automatic, 32767, ""))
                .Add(MakeDataGridViewTextBoxColumn(ViewPhyColumn.TestID.ToString(), ViewLogColumn.試験ID.ToString(), 90, True, False, DataGridViewContentAlignment.MiddleLeft, DataGridViewTriState.[True], False, DataGridViewColumnSortMode.Automatic, 32767, ""))
            End With

            ' データソース設定
            employResultTable = MakeEmployResultTable()

            ' 行追加禁止設定
            employResultTable.DefaultView.AllowNew = False

            'プライマリーキー設定
            employResultTable.PrimaryKey = New DataColumn() _
            {employResultTable.Columns(ViewPhyColumn.ExamineeNo.ToString())}

            ' DBからデータを取得しDataTableへCopy()
            Me.dgvEmployResultInfo.DataSource = employResultTable
            Me.dgvEmployResultInfo.TabStop = False

        Catch ex As Exception
            Throw
        Finally
            If employResultTable IsNot Nothing Then
                employResultTable.Dispose()
                employResultTable = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 列幅の初期化をおこないます。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InitializeColumnWidth()

        Try

            ' 長文データ表示(DBはVarChar(80) のため、1行分で表示)
            With Me.dgvEmployResultInfo
                ' Applies the same 270 width used when the column was created in
                ' InitializeDataGridViewStyle.
                .Columns(ViewPhyColumn.ExamineeName.ToString()).Width = 270     ' 受験者
            End With

        Catch ex As Exception
            Throw
        End Try

    End Sub

    ''' <summary>
    ''' フォームの表示状態を初期化します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearFormView()

        ' コンボボックスを空にする
        Me.cboEmployTest.Items.Clear()
        Me.cboTest.Items.Clear()

        ''検索データグリッドのデータを削除
        Me.dgvEmployResultInfo.DataSource = Nothing

        ' 検索結果ラベルを空にする
        Me.lblSearchResult.Text = String.Empty

    End Sub

#End Region

End Class
