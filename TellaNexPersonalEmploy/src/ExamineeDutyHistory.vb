' Edits one examinee's work-history records in a grid and writes the whole set back when F11 or
' F12 is pressed. On load the form clears itself and shows the examinee's details and
' company-history list. It then binds the duty-history table from dtDutyHistoryB to the grid,
' showing dates as yyyy/MM/dd. The text boxes act as a detail editor: a double-click copies a grid
' row into them and sets m_editMode to Modified, F3 clears them and sets Added, and the register
' button writes them into a new row or the matching row of the bound DataTable. Nothing reaches
' the database until F11 or F12, which copy the bound table, drop deleted rows, strip slashes from
' dates, delete the examinee's stored history and pass the copy to Excute.
Imports TellaNex.Common
Imports TellaNex.Common.Classes
Imports TellaNex.Common.Utility
Imports TellaNex.Common.Forms
Imports Smart.Common.InheritFormLibrary
Imports Smart.Common.ClassLibrary
Imports Smart.Common.ClassLibrary.ConvertUtility
Imports TellaNex.Define
Imports TellaNex.Business


Public Class ExamineeDutyHistory
    Inherits InputLogBaseForm

    ''' <summary>
    ''' Receipt number passed in by the caller and used only to load data; saving and registering
    ''' read the number back from lblExamineeNo instead.
    ''' </summary>
    Private m_examineeNo As Decimal = 0
    ''' <summary>
    ''' Highest duty-history ID seen so far. SetdgvDutyHistory raises it to the largest loaded ID,
    ''' and each row added here takes the next value, e.g. loaded IDs 1 and 3 give new rows 4 then
    ''' 5. It only grows, so IDs of rows deleted in this session are not handed out again.
    ''' </summary>
    Private m_newDutyHistoryID As Decimal = 0
    ''' <summary>
    ''' Only Added and Modified are used: Added makes the register button append a new row, Modified
    ''' makes it overwrite the row whose ID sits in txtDutyHistoryID.
    ''' </summary>
    Private m_editMode As DataRowState = DataRowState.Added
    ''' <summary>
    ''' Backspace control character placed before the year-month and before the history class in
    ''' each company-history list entry.
    ''' </summary>
    Private Const separator As Char = Chr(8)

#Region "[コンストラクタ]"
    Public Sub New(ByVal loginInfo As String, ByVal examineeNo As Decimal, ByVal ownerFormTitle As String)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' The login string arrives encrypted and is kept decrypted; btnF1 encrypts it again before
        ' handing it to the next form.
        m_loginInfo = DecryptLoginInfo(loginInfo)
        m_examineeNo = examineeNo
        Me.OwnerFormTitle = ownerFormTitle
    End Sub
#End Region

#Region "[フォームイベント]"
    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ExamineeDutyHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failure in clearing, tooltip setup or loading is shown as a message, and the form
        ' stays open with whatever was filled before the failure.
        Try
            '画面クリア
            ClearFormView()
            'フォームツールチップの設定
            SetToolTip()
            '受験データの移動（画面に表示）
            MoveExamineeData(m_examineeNo)
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub
#End Region

#Region "[ボタンイベント]"

    ''' <summary>
    ''' 戻るボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnEsc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEsc.Click
        Try
            Me.Close()
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub
    ''' <summary>
    ''' 要望ファンクションボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF1.Click
        Try
            ' RequestInput receives the login in encrypted form, the same way this form received
            ' it.
            Dim loginInfo As String = EncryptLoginInfo(Me.m_loginInfo)
            '自画面を隠す
            Me.Hide()

            ' Shown modally while this form is hidden; the Finally below makes this form visible
            ' again even when the dialog throws.
            Using RequestInputForm As New RequestInput(loginInfo, Me.FormTitle)
                RequestInputForm.ShowDialog()
            End Using

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            '自画面を表示
            Me.Visible = True

        End Try
    End Sub
    ''' <summary>
    ''' 新規ファンクションボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click
        Try
            ' F9 only clears the boxes; setting the mode afterwards is what returns the editor to
            ' Added, so pressing F9 alone after a double-click leaves it in Modified.
            btnF9.PerformClick()
            m_editMode = DataRowState.Added
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub
    ''' <summary>
    ''' 一括削除ボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF8.Click
        Dim msgResult As DialogResult = DialogResult.OK
        Try
            ' The question text is a nonempty literal, so the OK/Cancel question is always asked;
            ' with an empty literal, as in F11 and F12, the question is skipped and msgResult
            ' stays OK.
            If "削除しますか？" <> String.Empty Then
                msgResult = ShowQuestionMessage("削除しますか？", Me.FormTitle, MessageBoxButtons.OKCancel, 100)
            End If
            If msgResult = Windows.Forms.DialogResult.OK Then
                ' Rows.Clear removes the rows outright instead of marking them Deleted, so the
                ' grid empties at once. The stored records change only when F11 or F12 later
                ' deletes the examinee's history and writes this now-empty table.
                Dim dt As DataTable = DirectCast(dgvDutyHistory.DataSource, DataTable)
                dt.Rows.Clear()
                ' The literal is empty, so this branch never runs and no message follows the
                ' clear.
                If "" <> String.Empty Then
                    ShowInformationMessage("", Me.FormTitle, 100)
                End If
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            msgResult = DialogResult.None
        End Try
    End Sub
    ''' <summary>
    ''' クリアファンクションボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF9.Click
        ' Clears only the detail boxes; the grid, m_editMode and m_newDutyHistoryID keep their
        ' values.
        Try
            'クリア
            txtDutyName.Clear()
            txtDutyDetails.Clear()
            txtStartDate.Clear()
            txtEndDate.Clear()
            txtPeriod.Clear()
            txtCompanyName.Clear()
            txtSectionName.Clear()
            txtResults.Clear()
            txtSelfAdvertisement.Clear()
            txtDutyHistoryID.Clear()

        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub
    ''' <summary>
    ''' 登録終了ファンクションボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.Click
        Dim msgResult As DialogResult = DialogResult.OK
        Try
            ' The question literal is empty, so no confirmation appears and msgResult stays OK;
            ' saving goes ahead on every press.
            If "" <> String.Empty Then
                msgResult = ShowQuestionMessage("", Me.FormTitle, MessageBoxButtons.OKCancel, 100)
            End If
            If msgResult = Windows.Forms.DialogResult.OK Then
                '職務経歴データ登録
                UpdateDutyHistoryData()
                If "完了しました" <> String.Empty Then
                    ShowInformationMessage("完了しました", Me.FormTitle, 100)
                End If
                ' Reached only when saving did not throw; on failure the Catch shows the message
                ' and the form stays open.
                Me.Close()
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            msgResult = DialogResult.None
        End Try
    End Sub
    ''' <summary>
    ''' 登録ファンクションボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnF12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF12.Click
        Dim msgResult As DialogResult = DialogResult.OK
        Try
            ' Same path as F11 except the form stays open. The save works on a copy, so the bound
            ' table keeps its slash dates and deleted rows, and saving again writes the same set.
            If "" <> String.Empty Then
                msgResult = ShowQuestionMessage("", Me.FormTitle, MessageBoxButtons.OKCancel, 100)
            End If
            If msgResult = Windows.Forms.DialogResult.OK Then
                '職務経歴データ登録
                UpdateDutyHistoryData()
                If "完了しました" <> String.Empty Then
                    ShowInformationMessage("完了しました", Me.FormTitle, 100)
                End If
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            msgResult = DialogResult.None
        End Try
    End Sub

    ''' <summary>
    ''' データグリット表示エリアダブルクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dgvDutyHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDutyHistory.DoubleClick
        Try
            ' Only the first selected row is used; with no selection the double-click does
            ' nothing.
            If 0 < dgvDutyHistory.SelectedRows.Count Then
                Dim dgvr As DataGridViewRow = dgvDutyHistory.SelectedRows(0)
                'TextBox設定
                txtDutyName.Text = dgvr.Cells("DutyName").Value.ToString
                txtDutyDetails.Text = dgvr.Cells("DutyDetails").Value.ToString
                txtStartDate.Text = dgvr.Cells("StartDate").Value.ToString
                txtEndDate.Text = dgvr.Cells("EndDate").Value.ToString
                txtPeriod.Text = dgvr.Cells("Period").Value.ToString
                txtCompanyName.Text = dgvr.Cells("CompanyName").Value.ToString
                txtSectionName.Text = dgvr.Cells("SectionName").Value.ToString
                txtResults.Text = dgvr.Cells("Results").Value.ToString
                txtSelfAdvertisement.Text = dgvr.Cells("SelfAdvertisement").Value.ToString
                ' The hidden ID copied here is what the register button uses later to find this
                ' row in the bound table.
                txtDutyHistoryID.Text = dgvr.Cells("DutyHistoryID").Value.ToString
                ' From now on the register button overwrites instead of appending, until F3 or
                ' ClearFormView resets the mode.
                m_editMode = DataRowState.Modified
                dgvr = Nothing
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub
    ''' <summary>
    ''' 登録ボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnUpdateDutyHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateDutyHistory.Click
        Dim dutyHistoryRow As DataRow = Nothing
        Dim l_dutyHistoryID As Decimal
        Try
            ' If CheckInputItem throws, the Catch below shows the message and no row is created or
            ' changed.
            CheckInputItem()
            If m_editMode = DataRowState.Added Then
                ' Incremented before use, so with a highest loaded ID of 7 the first new row gets
                ' 8.
                m_newDutyHistoryID += 1
                Dim dt As DataTable = DirectCast(dgvDutyHistory.DataSource, DataTable)
                ' NewRow creates a detached row; it joins the table and appears in the grid only
                ' when Rows.Add runs after the fields are filled.
                dutyHistoryRow = dt.NewRow
                l_dutyHistoryID = m_newDutyHistoryID
            ElseIf m_editMode = DataRowState.Modified Then
                ' Modified mode writes into the row whose ID the double-click loaded, whichever
                ' grid row is selected now.
                ' An empty or non-numeric hidden ID makes this conversion throw.
                l_dutyHistoryID = CType(txtDutyHistoryID.Text, Decimal)
                Dim dt As DataTable = DirectCast(dgvDutyHistory.DataSource, DataTable)
                ' DataTable.Select skips rows marked Deleted, so if the loaded row was deleted
                ' after the double-click the result is empty and indexing it throws into the
                ' Catch.
                dutyHistoryRow = dt.Select("DutyHistoryID = " & l_dutyHistoryID.ToString(System.Globalization.CultureInfo.InvariantCulture))(0)
            End If
            With dutyHistoryRow
                ' The examinee number comes from the label filled at load, not from m_examineeNo;
                ' an empty label makes this conversion throw.
                .Item("ExamineeNO") = CType(lblExamineeNo.Text, Decimal)
                .Item("DutyName") = txtDutyName.Text
                .Item("DutyDetails") = txtDutyDetails.Text
                .Item("StartDate") = txtStartDate.Text
                .Item("EndDate") = txtEndDate.Text
                .Item("Period") = txtPeriod.Text
                .Item("CompanyName") = txtCompanyName.Text
                .Item("SectionName") = txtSectionName.Text
                .Item("Results") = txtResults.Text
                .Item("SelfAdvertisement") = txtSelfAdvertisement.Text
                .Item("DutyHistoryID") = l_dutyHistoryID
                ' Both new and edited rows get the Added value in the RowState column, as loaded
                ' rows do in SetdgvDutyHistory.
                .Item("RowState") = DataRowState.Added
            End With
            If m_editMode = DataRowState.Added Then
                Dim dt As DataTable = DirectCast(dgvDutyHistory.DataSource, DataTable)
                ' Adding only after all fields are set means the grid shows the new row already
                ' complete.
                dt.Rows.Add(dutyHistoryRow)
            End If
            ' F3 clears the boxes and returns to Added, so the next entry starts as a new row.
            btnF3.PerformClick()
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        Finally
            dutyHistoryRow = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 削除ボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDeleteDutyHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteDutyHistory.Click
        Try
            If 0 < dgvDutyHistory.SelectedRows.Count Then
                ' The bound item is a DataRowView of the bound table. Delete either removes the
                ' row or marks it Deleted, and either way it leaves the grid. AcceptChanges on the
                ' copy in UpdateDutyHistoryData then leaves it out of the saved set.
                Dim drv As DataRowView = dgvDutyHistory.SelectedRows.Item(0).DataBoundItem
                drv.Delete()
            End If
        Catch ex As Exception
            ShowExclamationMessage(ex.Message, Me.FormTitle, 100)
        End Try
    End Sub
#End Region
#Region "[ 職務経歴データ登録 ]"
    ''' <summary>
    ''' 職務経歴データ登録処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateDutyHistoryData()

        '職務経歴ビジネスクラス
        Dim db As dtDutyHistoryB = Nothing
        '職務経歴テーブル
        Dim dt As DataTable
        '職務経歴データロウ
        Dim dr As DataRow = Nothing

        Try
            '更新データのコピー作成
            dt = DirectCast(dgvDutyHistory.DataSource, DataTable).Copy
            ' Working on a copy keeps the grid's slash dates and row states as they are.
            ' AcceptChanges on the copy discards rows marked Deleted, so rows deleted in the grid
            ' are not passed on.
            dt.AcceptChanges()
            '日付フォーマット整形
            For Each dr In dt.Rows
                ' Turns the display format back into eight digits, e.g. 2021/04/01 becomes
                ' 20210401; any other text only loses its slashes.
                dr("StartDate") = dr("StartDate").ToString.Replace("/", String.Empty)
                dr("EndDate") = dr("EndDate").ToString.Replace("/", String.Empty)
            Next
            db = New dtDutyHistoryB
            '職務経歴データ登録処理
            db.DeleteDutyHistoryInfo(CType(lblExamineeNo.Text, Decimal))
            db.Excute(dt)

        Catch ex As Exception
            ' Rethrown to the F11 or F12 handler, which reports it; by then DeleteDutyHistoryInfo
            ' may already have run.
            Throw

        End Try
    End Sub
#End Region
#Region "[ 受験者データ移動]"
    ''' <summary>
    ''' 受験データを移動メソッド（画面に表示）
    ''' </summary>
    ''' <param name="examineeNo">[IN]受付番号</param>
    ''' <remarks></remarks>
    Private Sub MoveExamineeData(ByVal examineeNo As Decimal)

        Dim dsExaminee As DataSet
        Dim dt As dtExamineeB = Nothing
        Dim dth As dtDutyHistoryB = Nothing

        Try
            '受験者・職歴情報データ検索
            dt = New dtExamineeB
            ' Examinee data is loaded and shown first, which fills lblExamineeNo, the value the
            ' register and save paths read later.
            dsExaminee = dt.GetExamineeData(examineeNo)
            '受験者データセット（画面に表示）
            SetInfo(dsExaminee)

            '職務経歴情報データ取得
            dth = New dtDutyHistoryB
            '職務経歴データセット（画面に表示）
            SetdgvDutyHistory(dth.GetDutyHistoryList(examineeNo))

        Catch ex As Exception
            Throw

        Finally
            dt = Nothing
            dth = Nothing
        End Try

    End Sub
#End Region
#Region "[ 職務経歴データ画面表示 ]"
    ''' <summary>
    ''' 職務経歴データ画面表示
    ''' </summary>
    ''' <param name="dt">[IN]職務経歴データテーブル</param>
    ''' <remarks></remarks>
    Private Sub SetdgvDutyHistory(ByVal dt As DataTable)

        Dim dc As DataColumn = Nothing
        Dim dr As DataRow = Nothing

        Try
            '職務ID
            For Each dr In dt.Rows
                ' Keeps the largest loaded ID so new rows continue after it; an empty table leaves
                ' the counter unchanged.
                If m_newDutyHistoryID < CType(dr("DutyHistoryID"), Decimal) Then
                    m_newDutyHistoryID = CType(dr("DutyHistoryID"), Decimal)
                End If
                ' Stored dates are eight-digit yyyyMMdd and are shown as yyyy/MM/dd;
                ' UpdateDutyHistoryData strips the slashes again before saving.
                dr("StartDate") = ConvertDate(dr("StartDate").ToString, "yyyyMMdd", "yyyy/MM/dd")
                dr("EndDate") = ConvertDate(dr("EndDate").ToString, "yyyyMMdd", "yyyy/MM/dd")
                ' Loaded rows get the text Added in the hidden RowState column, the same state the
                ' register button writes for new and edited rows.
                dr("RowState") = DataRowState.Added.ToString
            Next
            'ビューを更新不可にする
            dt.DefaultView.AllowNew = False
            ' With AllowNew and AllowEdit off, the grid cannot add or edit rows itself. Changes go
            ' through the detail boxes, which write to the DataRow directly, and AllowDelete keeps
            ' its value so the delete button still works.
            dt.DefaultView.AllowEdit = False

            With dgvDutyHistory
                ' Binding generates one grid column per table column, so the column names used
                ' below must match the names in the table.
                .DataSource = dt
                .Columns("ExamineeNO").HeaderText = "受験者受付番号"
                .Columns("DutyHistoryID").HeaderText = "職務経歴ＩＤ"
                .Columns("DutyName").HeaderText = "業務内容"
                .Columns("DutyDetails").HeaderText = "業務詳細"
                .Columns("StartDate").HeaderText = "開始日"
                .Columns("EndDate").HeaderText = "終了日"
                .Columns("Period").HeaderText = "期間"
                .Columns("CompanyName").HeaderText = "会社名"
                .Columns("SectionName").HeaderText = "部署名"
                .Columns("Results").HeaderText = "実績"
                .Columns("SelfAdvertisement").HeaderText = "自己ＰＲ"
                .Columns("RowState").HeaderText = "行状態"

                .Columns("ExamineeNO").Visible = False
                .Columns("DutyHistoryID").Visible = False
                .Columns("DutyDetails").Visible = False
                .Columns("Results").Visible = False
                .Columns("SelfAdvertisement").Visible = False
                .Columns("RowState").Visible = False
                .Columns("DutyName").Width = txtDutyName.Width
                .Columns("StartDate").Width = txtStartDate.Width
                .Columns("EndDate").Width = txtEndDate.Width
                .Columns("Period").Width = txtPeriod.Width
                ' Half the text box width, rounded by CInt to the nearest even integer on a tie,
                ' e.g. a width of 301 gives 150.5, which becomes 150.
                .Columns("CompanyName").Width = CInt(txtCompanyName.Width / 2)
                .Columns("SectionName").Width = CInt(txtSectionName.Width / 2)

            End With

        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
#Region "[ 受験者データ画面表示 ]"
    ''' <summary>
    ''' 受験者データ画面表示
    ''' </summary>
    ''' <param name="ds">[IN]受験者データセット</param>
    ''' <remarks></remarks>
    Private Sub SetInfo(ByVal ds As DataSet)

        Dim dt As dtExamineeB = Nothing
        Dim dtTmp As DataTable
        Try
            dt = New dtExamineeB
            ' Tables are matched by name and any other table is ignored; only the first examinee
            ' row is shown, and with no rows the examinee labels stay as ClearFormView left them.
            For Each dtTmp In ds.Tables
                Select Case dtTmp.TableName
                    Case "dtExaminee"       '受験者データテーブル
                        If 0 < dtTmp.Rows.Count Then
                            Call SetExamineeInfo(dtTmp.Rows(0))
                        End If
                    Case "dtExamineeCompanyHistory"     '受験者データ会社データ職歴テーブル
                        Call SetExamineeCompanyHistoryInfo(dtTmp)
                    Case Else
                End Select
            Next
        Catch ex As Exception
            Throw
        Finally
            dt = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' 受験者・職歴
    ''' </summary>
    ''' <param name="dr">[IN]受験者情報テーブル行データ</param>
    ''' <remarks></remarks>
    Private Sub SetExamineeInfo(ByVal dr As DataRow)


        ' Family and given name are joined by a full-width space (ChrW 12288). Sex is cast to
        ' EnumDefine.SexClass and shown by its member name, or by its number when no member
        ' matches.
        Try
            '受験者データ
            '------------------------------------------------
            '■ 受付番号
            Me.lblExamineeNo.Text = dr("ExamineeNO").ToString
            '■ 氏名
            Me.lblName.Text = String.Format("{0}" & ChrW(12288) & "{1}", _
                                            dr("FamilyName").ToString.Trim, _
                                            dr("FirstName").ToString.Trim)
            '■ 性別
            Me.lblSex.Text = CType(CType(dr("Sex"), Integer), EnumDefine.SexClass).ToString
            '■ 生年月日
            Me.lblBirthday.Text = ConvertDate(dr("Birthday").ToString, "yyyyMMdd", "yyyy/MM/dd")
            ' Must run after lblBirthday is set, because it reads the birthday from that label.
            SetJStyleBirthdayAndAge()

        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 受験者データ　会社データ職歴情報
    ''' </summary>
    ''' <param name="dt">[IN]受験者データ　会社データ職歴情報テーブル</param>
    ''' <remarks></remarks>
    Private Sub SetExamineeCompanyHistoryInfo(ByVal dt As DataTable)

        Dim dr As DataRow
        Dim buf As String = String.Empty
        Dim buftmp As String = String.Empty
        Dim bufYearMonth As String = String.Empty
        Dim bufDate As String = String.Empty

        Try
            ' Cleared first so that loading again does not add to old entries.
            Me.lstExamineeCompanyHistory.Items.Clear()

            For Each dr In dt.Rows
                buftmp = dr("CompanyName").ToString
                ' Pads the company name to 40 with spaces so that the fields after it line up in
                ' the list.
                buftmp = StringUtility.PadRight(buftmp, 40, " "c)
                bufYearMonth = dr("Timing").ToString

                ' Each entry reads name, space, backspace, year/month, space, backspace, class
                ' name. Timing 201504 becomes 2015/04, and a Timing shorter than four characters
                ' makes Insert throw.
                Me.lstExamineeCompanyHistory.Items.Add( _
                    String.Format("{0} {1}{2} {1}{3}", _
                                  buftmp, _
                                  separator, _
                                  bufYearMonth.Insert(4, "/"), _
                                  CType(CType(dr("CompanyHistoryClass"), Integer), EnumDefine.CampanyHistoryClass)))

            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' 和暦誕生日と年齢を画面に表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetJStyleBirthdayAndAge()
        '誕生日を日付型に変換用
        Dim date_BirthDay As Date
        '誕生日
        Dim bufYYYYMMDD As String = String.Empty
        '和暦変換用
        Dim Str_JP_BirthDay As String = String.Empty

        Try
            '誕生日取得
            bufYYYYMMDD = Me.lblBirthday.Text

            '和暦変換
            Try
                ' Converts the displayed birthday to a Japanese-era string; any failure here is
                ' swallowed and treated like an empty result.
                Str_JP_BirthDay = ConvertDate(bufYYYYMMDD, "yyyy/MM/dd", "ggyy年MM月dd日")
            Catch ex As Exception
                Str_JP_BirthDay = String.Empty
            End Try

            ' 和暦変換の結果は必ず格納する
            If Str_JP_BirthDay <> String.Empty Then
                ' Parsed with the current culture through CType, for the age calculation below.
                date_BirthDay = CType(bufYYYYMMDD, DateTime)
                ' 元号が変わるとき、誕生日と変換後日付の名前が異なるのでその処理
                If bufYYYYMMDD.Equals(Str_JP_BirthDay) = False Then
                    Me.lblBirthdayJpn.Text = Str_JP_BirthDay
                Else
                    Me.lblBirthdayJpn.Text = String.Empty
                    Me.lblAge.Text = String.Empty
                End If
                ' Runs after both branches above, so lblAge holds the age even when the Else
                ' branch has just cleared it.
                Me.lblAge.Text = ConvertAge(date_BirthDay, Now).ToString
            Else
                ' With no era text the birthday itself is blanked too, so an unconvertible date
                ' leaves all three labels empty.
                Me.lblBirthday.Text = String.Empty
                Me.lblBirthdayJpn.Text = String.Empty
                Me.lblAge.Text = String.Empty
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
#Region "[ コントロールフォーカス取得イベント]"
    ''' <summary>
    ''' コントロールフォーカス取得イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Control_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                    txtDutyName.Enter, txtDutyDetails.Enter, _
                    txtStartDate.Enter, txtEndDate.Enter, txtPeriod.Enter, txtCompanyName.Enter, txtSectionName.Enter, _
                    txtResults.Enter, txtSelfAdvertisement.Enter, btnUpdateDutyHistory.Enter, btnDeleteDutyHistory.Enter, _
                     btnEsc.Enter, btnF1.Enter, btnF2.Enter, btnF3.Enter, btnF4.Enter, btnF5.Enter, _
                    btnF6.Enter, btnF7.Enter, btnF8.Enter, btnF9.Enter, btnF10.Enter, _
                    btnF11.Enter, btnF12.Enter

        ' Copies the focused control's tooltip into the status strip; a control with no tooltip
        ' gives an empty string.
        Me.tsslDescription.Text = Me.ttipDescription.GetToolTip(DirectCast(sender, System.Windows.Forms.Control))
    End Sub
#End Region
#Region "[ツールチップ設定処理]"
    Private Sub SetToolTip()
        ' The unused function keys get a lone full-width space as their tooltip, so the status
        ' strip looks blank when they take focus.
        Try
            ''''''''''''''''''''''''''''''''''''''''''''''''
            ''ツールチップ設定
            '戻る
            Me.ttipDescription.SetToolTip(btnEsc, String.Format("{0}画面に戻ります", _
                                                                Me.OwnerFormTitle))
            '要望
            Me.ttipDescription.SetToolTip(btnF1, "要望入力画面に遷移します")
            'すべてOFF
            Me.ttipDescription.SetToolTip(btnF2, "" & ChrW(12288) & "")
            '新規
            Me.ttipDescription.SetToolTip(btnF3, "入力データをクリアして新規作成します")
            '職歴ボタン
            Me.ttipDescription.SetToolTip(btnF4, "" & ChrW(12288) & "")
            Me.ttipDescription.SetToolTip(btnF5, "" & ChrW(12288) & "")
            Me.ttipDescription.SetToolTip(btnF6, "" & ChrW(12288) & "")
            Me.ttipDescription.SetToolTip(btnF7, "" & ChrW(12288) & "")
            '一括削除
            Me.ttipDescription.SetToolTip(btnF8, "職務経歴情報を一括削除します")
            'クリア
            Me.ttipDescription.SetToolTip(btnF9, "入力データをクリアします")
            ' Each length limit shown in the text-box tooltips below is half the value
            ' CheckInputItem passes to CheckLengthExceeds, cut down by Fix, e.g. 255 gives
            ' Fix(127.5) = 127 and 40 gives 20.
            Me.ttipDescription.SetToolTip(btnF10, "" & ChrW(12288) & "")
            '登録終了
            Me.ttipDescription.SetToolTip(btnF11, String.Format("職務経歴情報を登録し、{0}画面に戻ります", _
                                                                Me.OwnerFormTitle))
            '登録
            Me.ttipDescription.SetToolTip(btnF12, "職務経歴情報を登録します")

            'ダイアログ登録ボタン
            Me.ttipDescription.SetToolTip(btnUpdateDutyHistory, "入力データを職務経歴情報として登録します")
            'ダイアログ削除ボタン
            Me.ttipDescription.SetToolTip(btnDeleteDutyHistory, "職務経歴情報を削除します")
            '業務内容
            Me.ttipDescription.SetToolTip(txtDutyName, _
                    String.Format("必須項目です。{0}は{1}文字以下で入力してください", Me.lblDutyNameTitle.Text, 40 / 2))
            '業務詳細
            Me.ttipDescription.SetToolTip(txtDutyDetails, _
                    String.Format("{0}は{1}文字以下で入力してください", Me.lblDutyDetailsTitle.Text, Fix(255 / 2)))
            '業務期間
            Me.ttipDescription.SetToolTip(txtStartDate, _
                    String.Format("必須項目です。{0}(開始)は""yyyy/MM/dd""形式で入力してください", Me.lblDutyPeriodTitle.Text))
            '業務期間終了
            Me.ttipDescription.SetToolTip(txtEndDate, _
                    String.Format("必須項目です。{0}(終了)は""yyyy/MM/dd""形式で入力してください", Me.lblDutyPeriodTitle.Text))
            '期間
            Me.ttipDescription.SetToolTip(txtPeriod, _
                    String.Format("{0}は{1}文字以下で入力してください", Me.lblPeriodTitle.Text, Fix(10 / 2)))
            '会社名
            Me.ttipDescription.SetToolTip(txtCompanyName, _
                 String.Format("{0}は{1}文字以下で入力してください", Me.lblCompanyNameTitle.Text, Fix(40 / 2)))
            '部署名
            Me.ttipDescription.SetToolTip(txtSectionName, _
                 String.Format("{0}は{1}文字以下で入力してください", Me.lblSectionNameTitle.Text, Fix(40 / 2)))
            '実績
            Me.ttipDescription.SetToolTip(txtResults, _
                  String.Format("{0}は{1}文字以下で入力してください", Me.lblResultsTitle.Text, Fix(255 / 2)))
            '自己ＰＲ
            Me.ttipDescription.SetToolTip(txtSelfAdvertisement, _
                  String.Format("{0}は{1}文字以下で入力してください", Me.lblSelfAdvertisementTitle.Text, Fix(255 / 2)))

            ''''''''''''''''''''''''''''''''''''''''''''''''
        Catch ex As Exception
            Throw
        End Try
    End Sub
#End Region
#Region "[ フォーム項目チェック]"
    ''' <summary>
    ''' フォーム項目チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckInputItem()
        Dim fc As CheckLibrary = Nothing
        Try
            fc = New CheckLibrary(Me.ttipDescription)

            '業務内容
            fc.CheckNotInput(txtDutyName)
            ' Checks run in this order, and the first one that throws ends validation; the
            ' exception passes on to the register button's handler.
            fc.CheckLengthExceeds(txtDutyName, 40)
            '業務詳細
            fc.CheckLengthExceeds(txtDutyDetails, 255)
            '開始日
            fc.CheckNotInput(txtStartDate)
            fc.CheckLengthExceeds(txtStartDate, 10)
            fc.CheckNotDate(txtStartDate, String.Format("{0}(開始)", Me.lblDutyPeriodTitle.Text))
            '終了日
            fc.CheckNotInput(txtEndDate)
            fc.CheckLengthExceeds(txtEndDate, 10)
            ' The start-before-end check runs only after both dates have passed their own input,
            ' length and date checks.
            fc.CheckNotDate(txtEndDate, String.Format("{0}(終了)", Me.lblDutyPeriodTitle.Text))

            '日付前後チェック
            fc.CheckGreater(txtStartDate, txtEndDate, Me.lblDutyPeriodTitle.Text)

            '期間
            fc.CheckLengthExceeds(txtPeriod, 10)
            '会社名
            fc.CheckLengthExceeds(txtCompanyName, 40)
            '部署名
            fc.CheckLengthExceeds(txtSectionName, 40)
            '実績
            fc.CheckLengthExceeds(txtResults, 255)
            '自己ＰＲ
            fc.CheckLengthExceeds(txtSelfAdvertisement, 255)

        Catch ex As Common.Exceptions.InputItemCheckException
            Throw
        Catch ex As Exception
            Throw
        Finally
            fc = Nothing
        End Try
    End Sub
#End Region
#Region "[クリア処理]"
    ''' <summary>
    ''' クリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearFormView()

        '******受験者データ
        '------------------------------------------------
        ' 受付番号
        Me.lblExamineeNo.Text = String.Empty
        ' 氏名
        Me.lblName.Text = String.Empty
        ' 性別
        Me.lblSex.Text = String.Empty
        ' 生年月日
        Me.lblBirthday.Text = String.Empty
        ' The era birthday and age are cleared with the rest because SetJStyleBirthdayAndAge fills
        ' them only for a birthday it can convert.
        Me.lblBirthdayJpn.Text = String.Empty
        Me.lblAge.Text = String.Empty
        'DataListを空にする
        Me.lstExamineeCompanyHistory.Items.Clear()


        '******職務経歴データ
        '------------------------------------------------
        '一覧クリア
        Me.dgvDutyHistory.DataSource = Nothing

        '******職務経歴
        '------------------------------------------------
        '入力項目クリア
        txtDutyName.Clear()             '業務内容
        txtDutyDetails.Clear()          '業務詳細
        txtStartDate.Clear()            '開始日（開始日付）
        txtEndDate.Clear()              '終了日
        txtPeriod.Clear()               '期間
        txtCompanyName.Clear()          '会社名
        txtSectionName.Clear()          '部署名
        txtResults.Clear()              '実績
        txtSelfAdvertisement.Clear()    '自己ＰＲ

        ' Clearing the hidden ID and resetting the mode together return the editor to adding a new
        ' row; m_newDutyHistoryID is left unchanged here.
        txtDutyHistoryID.Clear()   '職務経歴ID

        '編集モードクリア
        m_editMode = DataRowState.Added
    End Sub
#End Region
End Class
